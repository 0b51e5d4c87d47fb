' Edits the alert, audit and timeout settings of one inspection-rule grid row in a modal dialog.
' The row constructor copies the row's cells into the two combo boxes and the timeout text box.
' The OK button closes the form only when validateDialog passes, and saveChanges copies the
' controls back into a row. A timeout of 0 in the row and an empty text box stand for each other
' in both directions.
Imports SDMClasses.GlobalFunctions

Namespace Configure.FirewallAndAcl.AppSec
Public Class frmInspectionRuleEdit

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        cmbAudit.SelectedItem = "default"
        cmbAlert.SelectedItem = "default"

        'Add any initialization after the InitializeComponent() call

    End Sub


#End Region

#Region "New"
    Public Sub New(ByRef dgvRowToEdit As DataGridViewRow)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        cmbAudit.SelectedItem = "default"
        cmbAlert.SelectedItem = "default"
        ' Each combo keeps "default" unless the row holds a value for that column.
        If dgvRowToEdit.Cells("AlertDataGridViewTextBoxColumn").Value IsNot Nothing Then
            cmbAlert.SelectedItem = dgvRowToEdit.Cells("AlertDataGridViewTextBoxColumn").Value.ToString
        End If

        If dgvRowToEdit.Cells("AuditDataGridViewTextBoxColumn").Value IsNot Nothing Then
            cmbAudit.SelectedItem = dgvRowToEdit.Cells("AuditDataGridViewTextBoxColumn").Value.ToString
        End If

        ' A stored timeout of 0 means no timeout was set, so the box is left empty; saveChanges
        ' writes 0 back for an empty box.
        If dgvRowToEdit.Cells("TimeoutDataGridViewTextBoxColumn").Value.Equals(0) Then
            txtTimeout.Text = ""
        Else
            txtTimeout.Text = dgvRowToEdit.Cells("TimeoutDataGridViewTextBoxColumn").Value.ToString
        End If
    End Sub

#End Region

#Region "Button Events"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If validateDialog() = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' DialogResult is left unset here, so the form stays open for the user to correct the
            ' timeout.
            Dim frmInvalidInput As New frmWarningDialogOK("Invalid timeout value. Valid range is [5-43200].")
            frmInvalidInput.ShowDialog()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        SDMHelp()
    End Sub
#End Region

    ''' <summary>
    ''' An empty timeout is valid; otherwise the text must be numeric and from 5 to 43200 inclusive,
    ''' so "4" and "43201" fail while "5" passes. Because it is Overridable, a derived form can
    ''' replace these checks.
    ''' </summary>
    Protected Overridable Function validateDialog() As Boolean
        'Right now, only timeout needs validation.

        If txtTimeout.Text <> "" Then
            If IsNumeric(txtTimeout.Text) = False Then
                Return False
            ElseIf CDbl(txtTimeout.Text) < 5 Or CDbl(txtTimeout.Text) > 43200 Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Writes the selected combo texts and the timeout into the given row; nothing reaches the row
    ''' unless this is called.
    ''' </summary>
    Public Overridable Sub saveChanges(ByRef row As DataGridViewRow)
        With row
            .Cells("AlertDataGridViewTextBoxColumn").Value = cmbAlert.SelectedItem.ToString
            .Cells("AuditDataGridViewTextBoxColumn").Value = cmbAudit.SelectedItem.ToString
            If txtTimeout.Text = "" Then
                .Cells("TimeoutDataGridViewTextBoxColumn").Value = 0
            Else
                .Cells("TimeoutDataGridViewTextBoxColumn").Value = txtTimeout.Text
            End If

        End With
    End Sub

End Class
End Namespace
