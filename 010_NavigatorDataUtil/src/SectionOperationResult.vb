''' <summary>
''' Accumulates row counts for one section operation: its own count, a miscellaneous count, and
''' per-lab results whose totals GetRowsAffected_Total adds to both. SectionId is -1 until it is
''' set.
''' </summary>
Public Class SectionOperationResult
    Private _sectionId As Integer = -1
    Public LabResults As List(Of LabOperationResult) = Nothing
    Public RowsAffected_Section As Integer = 0
    Public RowsAffected_Misc As Integer = 0

    Public Sub New()
        LabResults = New List(Of LabOperationResult)
    End Sub

    Public Function GetRowsAffected_Total() As Integer
        Dim ret As Integer = RowsAffected_Section + RowsAffected_Misc
        For Each res As LabOperationResult In LabResults
            ret += res.GetRowsAffected_Total
        Next
        Return ret
    End Function

    Public Property SectionId() As Integer
        Get
            Return _sectionId
        End Get
        Set(ByVal value As Integer)
            _sectionId = value
        End Set
    End Property

End Class
