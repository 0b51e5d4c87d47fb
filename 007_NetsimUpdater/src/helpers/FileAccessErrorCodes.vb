' Lists the seven outcome codes for a file-access request, with fixed values 0 to 6; XML
' serialization writes each member by name under the declared namespace.
Namespace helpers
    <System.Serializable(), _
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "2.0.50727.3082"), _
     System.Xml.Serialization.XmlType([Namespace]:="http://services.example/StandAloneTestEngineServices/Helpers")> _
    Public Enum FileAccessErrorCodes
        INVALID_USERNAME_PASSWORD = 0
        NO_LICENSE_FOR_PRODUCT = 1
        MACHINE_NOT_AUTHORIZED_FOR_PRODUCT = 2
        PROGRAM_UPDATE_NEEDED = 3
        FILE_NOT_FOUND = 4
        NO_UPDATE_NEEDED = 5
        UNSPECIFIED_ERROR = 6
    End Enum
End Namespace
