''' <summary>
''' Pairs a file type with a list of validation result values for it. The constructor sets the type
''' and starts the list empty.
''' </summary>
Public Class NavigatorFileValidationResult
    Public FileType As NavigatorFile.FileType = NavigatorFile.FileType.None
    Public ValidationResults As List(Of NavigatorFileValidationResultType) = Nothing

    Public Sub New(ByVal type As NavigatorFile.FileType)
        FileType = type
        ValidationResults = New List(Of NavigatorFileValidationResultType)
    End Sub
End Class
