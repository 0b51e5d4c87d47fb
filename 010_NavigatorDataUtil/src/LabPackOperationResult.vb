''' <summary>
''' Gathers the outcome of a lab pack operation: the pack id, which stays -1 until set, its own row
''' count, and a list of section results that the constructor starts empty. GetRowsAffected_Total
''' adds each section's total to RowsAffected_LabPack.
''' </summary>
Public Class LabPackOperationResult
    Private _labPackId As Integer = -1
    Public SectionResults As List(Of SectionOperationResult) = Nothing
    Public RowsAffected_LabPack As Integer = 0

    Public Sub New()
        SectionResults = New List(Of SectionOperationResult)
    End Sub
    Public Property LabPackId() As Integer
        Get
            Return _labPackId
        End Get
        Set(ByVal value As Integer)
            _labPackId = value
        End Set
    End Property

    Public Function GetRowsAffected_Total()
        Dim total As Integer = Me.RowsAffected_LabPack
        For Each sectionResult As SectionOperationResult In Me.SectionResults
            total += sectionResult.GetRowsAffected_Total
        Next
        Return total
    End Function

End Class
