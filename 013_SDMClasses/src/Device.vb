''' <summary>
''' The base of Router: the identity and global settings of a managed device.
''' </summary>
<System.Serializable()> _
Public Class Device

    Public Property Hostname() As String = ""
    Public Property DomainName() As String = ""
    Public Property EnableLevel() As Integer
    Public Property EnablePassword() As String = ""
    Public Property EnableSecret() As String = ""
    Public Property IOSVersion() As String = ""
    Public Property ModelType() As String = ""
    Public Property SDMVersion() As String = ""
    Public Property TotalFlashCapacity() As String = ""
    Public Property TotalMem() As String = ""

    ''' <summary>
    ''' A bare device holds no interfaces, so the list is empty. Router shadows this.
    ''' </summary>
    Public Function GetAllInterfacesNames() As ArrayList
        Return New ArrayList
    End Function

End Class
