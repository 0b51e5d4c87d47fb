' Prepares a save dialog titled "Save As" unless another title is given, filtered to .rtr router
' files and opened in the folder from GlobalFunctions.GetFolderPath. It also offers a shared
' helper that writes a whole string to a path. Callers show the exposed dialog themselves and pass
' the chosen path to SaveTextToFile.
Imports System
Imports System.IO

Public Class SaveAs
    Private _SaveFileDialog As SaveFileDialog

    Public Sub New()
        Me.New("Save As")
    End Sub

    Public Sub New(ByVal windowTitle As String)
        _SaveFileDialog = New SaveFileDialog()
        _SaveFileDialog.Title = windowTitle
        _SaveFileDialog.Filter = DefaultRouterFilter()
        _SaveFileDialog.InitialDirectory = GlobalFunctions.GetFolderPath()
    End Sub

    Public Property SaveFileDialog() As SaveFileDialog
        Get
            Return _SaveFileDialog
        End Get
        Set(ByVal value As SaveFileDialog)
            _SaveFileDialog = value
        End Set
    End Property

    Public ReadOnly Property DefaultRouterFilter() As String
        Get
            Return "Router Files (*.rtr)|*.rtr"
        End Get
    End Property

    ''' <summary>
    ''' Returns True only when both the write and the close succeed. Any exception yields False, and
    ''' the writer is then disposed with its own errors swallowed. An existing file at the path is
    ''' overwritten.
    ''' </summary>
    Public Overloads Shared Function SaveTextToFile(ByVal strData As String, ByVal FullPath As String, _
        Optional ByVal ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objReader As StreamWriter = Nothing
        Try
            objReader = New StreamWriter(FullPath)
            objReader.Write(strData)
            objReader.Close()
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message
            If objReader IsNot Nothing Then
                Try
                    objReader.Dispose()
                Catch
                End Try
            End If
        End Try
        Return bAns
    End Function

End Class
