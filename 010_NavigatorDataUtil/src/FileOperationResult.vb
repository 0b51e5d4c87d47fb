''' <summary>
''' Holds the outcome of one file operation: the file name and hash, whether it was added, and
''' separate row counts for lab-file, file and miscellaneous writes, which GetRowsAffected_Total
''' sums.
''' </summary>
Public Class FileOperationResult
    Public FileName = String.Empty
    Public FileHash = String.Empty
    Public LabFile As LabFiles = Nothing
    Public IsFileAdded As Boolean
    Public RowsAffected_LabFiles As Integer = 0
    Public RowsAffected_Files As Integer = 0
    Public RowsAffected_Misc As Integer = 0
    Public Function GetRowsAffected_Total() As Integer
        Return Me.RowsAffected_Files + Me.RowsAffected_LabFiles + Me.RowsAffected_Misc
    End Function
End Class
