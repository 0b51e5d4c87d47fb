''' <summary>
''' A process joined with one of its netstat rows by PID, as ApplicationPorts fills it.
''' </summary>
Public Class ApplicationPort
    Public Property PID As Integer
    Public Property ProcName As String
    Public Property Proto As String
    Public Property LocalAddress As String
    Public Property ForeignAddress As String
    Public Property State As String
End Class
