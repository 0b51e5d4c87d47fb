Namespace helpers
    ''' <summary>
    ''' An entry of the service's "what's new" list. No caller reads its fields, so it holds none.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlType([Namespace]:="http://services.updater.example/StandAloneTestEngineServices/Helpers")> _
    Public Class WhatsNewItem
    End Class
End Namespace
