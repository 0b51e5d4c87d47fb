Imports System.IO
Imports System.Windows
Public Class Application

    ' Application-level events, such as Startup, Exit, and DispatcherUnhandledException
    ' can be handled in this file.

    ''' <summary>
    ''' Handles the event that is raised when any unhandled exception occurs in either
    ''' the Presentation Framework or elsewhere in the application.
    ''' </summary>
    Public Sub HandleUnhandledException(ByVal sender As Object, ByVal e As System.Windows.Threading.DispatcherUnhandledExceptionEventArgs) Handles Me.DispatcherUnhandledException
        ' e.Handled is left False, so after the message is closed the exception still ends the
        ' application.
        HandleException(e.Exception)
    End Sub

    ''' <summary>
    ''' Shows the full exception text, including the stack trace. Startup, loading and unhandled
    ''' errors all report through here.
    ''' </summary>
    Public Shared Sub HandleException(ByVal ex As System.Exception)
        MessageBox.Show(ex.ToString)
    End Sub

    Private Sub Application_Startup(ByVal sender As Object, ByVal e As System.Windows.StartupEventArgs) Handles Me.Startup
        Try
            ' Only the first argument is used. Without arguments the stored DocumentPath setting
            ' is kept as it is.
            If e.Args IsNot Nothing AndAlso e.Args.Length > 0 Then
                My.Settings.DocumentPath = e.Args(0)
            End If

        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

End Class
