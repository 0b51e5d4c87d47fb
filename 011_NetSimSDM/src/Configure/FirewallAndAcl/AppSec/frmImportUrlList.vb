' Dialog where a toggle button checks or clears every row's clmImport box, and Append or Replace
' closes it with OK, recording which in ButtonClicked.
Namespace Configure.FirewallAndAcl.AppSec
Public Class frmImportUrlList

  ''' <summary>
  ''' Set to "append" or "replace" just before the dialog closes; the caller reads it after OK.
  ''' </summary>
  Public Property ButtonClicked() As String
    Get
      Return _strButtonClicked
    End Get
    Set(ByVal value As String)
      _strButtonClicked = value
    End Set
  End Property
  Private _strButtonClicked As String

	Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
		' The caption doubles as the toggle state, so each click flips both the text and the
		' action.
		If btnSelect.Text = "Unselect All" Then
			btnSelect.Text = "Select All"
			' Clicked a second time to deselect all
			For Each objRow As DataGridViewRow In dgvURLList.Rows
				If objRow.Cells("clmImport").FormattedValue.Equals(True) Then
					objRow.Cells("clmImport").Value = False
				End If
			Next
		Else
			btnSelect.Text = "Unselect All"
			' Clicked to select all
			For Each objRow As DataGridViewRow In dgvURLList.Rows
				If objRow.Cells("clmImport").FormattedValue.Equals(False) Then
					objRow.Cells("clmImport").Value = True
				End If
			Next
		End If
	End Sub

	Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
		GlobalFunctions.SDMHelp()
	End Sub

	Private Sub btnAppend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAppend.Click
		Me.ButtonClicked = "append"
		' Setting DialogResult closes a modal form, so both buttons return OK and only
		' ButtonClicked tells them apart.
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub

	Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
		Me.ButtonClicked = "replace"
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub

End Class
End Namespace
