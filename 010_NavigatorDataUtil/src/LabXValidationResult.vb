''' <summary>
''' Carries the outcome of a three-level operation and of a validation pass. LabXOperationResult
''' holds up to three per-level results and works out the operation type from which levels are
''' present and whether the call was an upsert. Its accessors return -1 ids and zero row counts for
''' levels that are absent. LabXValidationResult collects object and file verdicts, and IsValid
''' requires both kinds to pass. LabXException only hands its message and inner exception to the
''' base Exception.
''' </summary>
Public Class LabXException
	Inherits Exception
	Public Sub New(ByVal message As String,
				   ByVal innerException As Exception)
		MyBase.New(message, innerException)
	End Sub

	Public Overrides ReadOnly Property Message As String
		Get
			Return MyBase.Message
		End Get
	End Property
End Class

Public Class LabXOperationResult
	''' <summary>
	''' A level stays Nothing when the four-argument constructor gets Nothing for it, and that is
	''' what makes the accessors below return their fallback values.
	''' </summary>
	Private _lp As LabPackOperationResult = Nothing
	Private _s As SectionOperationResult = Nothing
	Private _l As LabOperationResult = Nothing
	Private _determinedOpType As LabXOpType = LabXOpType.None

	''' <summary>
	''' Creates empty results for all three levels but leaves the operation type at None, so an
	''' object built this way is never classified.
	''' </summary>
	Public Sub New()
		_lp = New LabPackOperationResult()
		_s = New SectionOperationResult()
		_l = New LabOperationResult()
	End Sub

	''' <summary>
	''' Later blocks overwrite earlier ones, so the net outcome is as follows. No lp gives Invalid.
	''' lp alone gives LabPack_*. lp with s gives LabPack_Section_*. lp, s and l give
	''' LabPack_Section_Lab_*. lp with l but no s gives LabPack_Section_Lab_ExceptionInsert when not
	''' upserting and Invalid when upserting. Example: (lp, Nothing, l, False) ends as
	''' LabPack_Section_Lab_ExceptionInsert.
	''' </summary>
	Public Sub New(ByVal lp As LabPackOperationResult,
				   ByVal s As SectionOperationResult,
				   ByVal l As LabOperationResult,
				   ByVal upsert As Boolean)
		If (lp IsNot Nothing) Then
			_lp = lp
			If (upsert) Then
				_determinedOpType = LabXOpType.LabPack_Upsert
			Else
				_determinedOpType = LabXOpType.LabPack_ExceptionInsert
			End If
		Else
			_determinedOpType = LabXOpType.Invalid
		End If


		If (s IsNot Nothing) Then
			_s = s
			If (upsert) Then
				_determinedOpType = LabXOpType.LabPack_Section_Upsert
			Else
				_determinedOpType = LabXOpType.LabPack_Section_ExceptionInsert
			End If
		Else
			If (upsert) Then
				If (l IsNot Nothing) Then
					_determinedOpType = LabXOpType.Invalid
				Else
					_determinedOpType = LabXOpType.LabPack_Upsert
				End If
			Else
				_determinedOpType = LabXOpType.LabPack_ExceptionInsert
			End If
		End If

		If (l IsNot Nothing) Then
			_l = l
			If (upsert) Then
				_determinedOpType = LabXOpType.LabPack_Section_Lab_Upsert
			Else
				_determinedOpType = LabXOpType.LabPack_Section_Lab_ExceptionInsert
			End If
		ElseIf (s IsNot Nothing) Then
			If (upsert) Then
				_determinedOpType = LabXOpType.LabPack_Section_Upsert
			Else
				_determinedOpType = LabXOpType.LabPack_Section_ExceptionInsert
			End If
		End If

		' This final override wins over every choice made above.
		If (lp Is Nothing OrElse (upsert AndAlso s Is Nothing AndAlso l IsNot Nothing)) Then
			_determinedOpType = LabXOpType.Invalid
		End If
	End Sub

	Public ReadOnly Property ResultingOperation As LabXOpType
		Get
			Return _determinedOpType
		End Get
	End Property

	''' <summary>
	''' SectionId and LabId follow the same rule of -1 for an absent level.
	''' </summary>
	Public ReadOnly Property LabPackId As Integer
		Get
			If (_lp IsNot Nothing) Then
				Return _lp.LabPackId
			End If
			Return -1
		End Get
	End Property

	Public ReadOnly Property SectionId As Integer
		Get
			If (_s IsNot Nothing) Then
				Return _s.SectionId
			End If
			Return -1
		End Get
	End Property

	Public ReadOnly Property LabId As Integer
		Get
			If (_l IsNot Nothing) Then
				Return _l.LabId
			End If
			Return -1
		End Get
	End Property

	Public ReadOnly Property LabPackRowsAffected_Total As Integer
		Get
			If (_lp IsNot Nothing) Then
				Return _lp.GetRowsAffected_Total
			End If
			Return 0
		End Get
	End Property

	Public ReadOnly Property SectionRowsAffected_Total As Integer
		Get
			If (_s IsNot Nothing) Then
				Return _s.GetRowsAffected_Total
			End If
			Return 0
		End Get
	End Property

	Public ReadOnly Property LabRowsAffected_Total As Integer
		Get
			If (_l IsNot Nothing) Then
				Return _l.GetRowsAffected_Total
			End If
			Return 0
		End Get

	End Property

	Public ReadOnly Property LabRowsAffection_LabSection As Integer
		Get
			If (_l IsNot Nothing) Then
				Return _l.RowsAffected_LabSection
			End If
			Return 0
		End Get
	End Property

	Public ReadOnly Property LabRowsAffection_LabInfo As Integer
		Get
			If (_l IsNot Nothing) Then
				Return _l.RowsAffected_Lab
			End If
			Return 0
		End Get
	End Property

	''' <summary>
	''' Returns a new empty list when there is no lab result, so adding to it stores nothing.
	''' </summary>
	Public ReadOnly Property FileOperationResults As List(Of FileOperationResult)
		Get
			If (_l IsNot Nothing) Then
				Return _l.FileResults
			End If
			Return New List(Of FileOperationResult)
		End Get
	End Property

	''' <summary>
	''' Sums only the levels that are present, e.g. 2 + 5 = 7 when the section result is absent.
	''' </summary>
	Public Function GetTotalRowsAffected() As Integer
		Dim returnValue As Integer = 0
		If (_lp IsNot Nothing) Then
			returnValue += _lp.GetRowsAffected_Total
		End If
		If (_s IsNot Nothing) Then
			returnValue += _s.GetRowsAffected_Total
		End If
		If (_l IsNot Nothing) Then
			returnValue += _l.GetRowsAffected_Total
		End If
		Return returnValue
	End Function
End Class

Public Class LabXValidationResult
	Public ObjectResults As List(Of LabXValidationResultType) = Nothing
	Public FileResults As List(Of NavigatorFileValidationResult) = Nothing

	Public Sub New()
		ObjectResults = New List(Of LabXValidationResultType)
		FileResults = New List(Of NavigatorFileValidationResult)
	End Sub

	''' <summary>
	''' True only when exactly one verdict is recorded and it is VALID. An empty list, or several
	''' verdicts even if all are VALID, gives False.
	''' </summary>
	Public Function ObjectsAreValid() As Boolean
		Dim booleanResult As Boolean = False

		If (ObjectResults IsNot Nothing) Then
			If (ObjectResults.Count = 1) Then
				Dim result0 As LabXValidationResultType = ObjectResults.Item(0)
				If (result0 = LabXValidationResultType.VALID) Then
					booleanResult = True
				End If

			End If
		End If

		Return booleanResult
	End Function

	''' <summary>
	''' An absent or empty list counts as valid. Each entry must be non-null and hold exactly one
	''' VALID verdict. The first entry that fails sets False and ends the loop, e.g. [VALID]
	''' followed by [VALID, other] gives False at the second entry.
	''' </summary>
	Public Function FilesAreValid() As Boolean
		Dim valid As Boolean = True
		Dim fvalid As Boolean = False
		Dim booleanResult As Boolean = True
		If (FileResults IsNot Nothing) Then
			For Each navFileResult As NavigatorFileValidationResult In FileResults
				If (navFileResult IsNot Nothing AndAlso
					navFileResult.ValidationResults.Count = 1 AndAlso
					navFileResult.ValidationResults.Item(0) = NavigatorFileValidationResultType.VALID) Then
					booleanResult = booleanResult And valid
				Else
					booleanResult = booleanResult And fvalid
					Exit For

				End If
			Next
		Else
			booleanResult = True  ' no results=valid
		End If

		Return booleanResult
	End Function

	Public Function IsValid() As Boolean
		' And, not AndAlso, so FilesAreValid runs even after the object check has failed.
		Return ObjectsAreValid() And FilesAreValid()
	End Function

End Class
