''' <summary>
''' Gathers the outcome of one lab operation: the lab id, which stays -1 until set, row counts for
''' the lab, lab-section and miscellaneous writes, and one FileOperationResult per file. The
''' constructor creates an empty FileResults list, so the total can be computed without a null check
''' on the list. LabId is a plain property over _labId with no validation.
''' </summary>
Public Class LabOperationResult
    Private _labId As Integer = -1
    Public FileResults As List(Of FileOperationResult) = Nothing
    Public RowsAffected_LabSection As Integer = 0
    Public RowsAffected_Lab As Integer = 0
    Public RowsAffected_Misc As Integer = 0

    Public Sub New()
        FileResults = New List(Of FileOperationResult)
    End Sub

    ''' <summary>
    ''' Starts from the lab, lab-section and misc rows, then adds each file result's total and skips Nothing entries.
    ''' </summary>
    Public Function GetRowsAffected_Total() As Integer
        Dim total As Integer = 0
        total = Me.RowsAffected_Lab + Me.RowsAffected_LabSection + Me.RowsAffected_Misc
        For Each fileResult As FileOperationResult In Me.FileResults
            If fileResult IsNot Nothing Then
                total += fileResult.GetRowsAffected_Total
            End If
        Next
        Return total
    End Function

    Public Property LabId() As Integer
        Get
            Return _labId
        End Get
        Set(ByVal value As Integer)
            _labId = value
        End Set
    End Property
End Class
