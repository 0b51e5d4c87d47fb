Imports System.Windows
Public Class Application

    ''' <summary>
    ''' Shows the full exception text, including the stack trace. The sender is the object that
    ''' reported the error and may be Nothing.
    ''' </summary>
    Public Shared Sub HandleException(ByVal ex As System.Exception, ByVal sender As Object)
        MessageBox.Show(ex.ToString)
    End Sub

End Class
