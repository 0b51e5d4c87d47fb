''' <summary>
''' One TCP row of "netstat -p TCP -oan", as NetworkProcesses fills it.
''' </summary>
Public Class NetStatResult
    Public Property Proto As String
    Public Property LocalAddress As String
    Public Property ForeignAddress As String
    Public Property State As String
    Public Property PID As Integer
End Class
