' Edits an inspection rule's alert, audit and timeout, plus a single router-traffic option. The
' row constructor loads these from named cells, and saveChanges writes them back to the same
' cells. The option is read as a keyword test on the options text and written as
' "router-traffic(true)" or an empty string.
Namespace Configure.FirewallAndAcl.AppSec
Public Class frmInspectionRuleEdit_RouterTraffic


    Public Sub New()
        InitializeComponent()
        Me.cmbAudit.SelectedItem = "default"
        Me.cmbAlert.SelectedItem = "default"
    End Sub
    Public Sub New(ByRef dgvRowToEdit As DataGridViewRow)
        InitializeComponent()

        If dgvRowToEdit.Cells("AlertDataGridViewTextBoxColumn").Value IsNot Nothing Then
            Me.cmbAlert.SelectedItem = dgvRowToEdit.Cells("AlertDataGridViewTextBoxColumn").Value.ToString()
        End If
        If dgvRowToEdit.Cells("AuditDataGridViewTextBoxColumn").Value IsNot Nothing Then
            Me.cmbAudit.SelectedItem = dgvRowToEdit.Cells("AuditDataGridViewTextBoxColumn").Value.ToString()
        End If

        ' A zero timeout becomes an empty box, matching saveChanges, which stores 0 when the box
        ' is blank.
        If dgvRowToEdit.Cells("TimeoutDataGridViewTextBoxColumn").Value.Equals(0) Then
            Me.txtTimeout.Text = ""
        Else
            Me.txtTimeout.Text = dgvRowToEdit.Cells("TimeoutDataGridViewTextBoxColumn").Value.ToString()
        End If


        ' Any options text containing "router-traffic" ticks the box, whatever value follows it.
        If dgvRowToEdit.Cells("OptionsDataGridViewTextBoxColumn").Value.ToString.Contains("router-traffic") Then
            Me.chkRouterTraffic.Checked = True
        Else
            Me.chkRouterTraffic.Checked = False
        End If

    End Sub
   
    Public Overrides Sub saveChanges(ByRef row As System.Windows.Forms.DataGridViewRow)
        With row
            .Cells("AlertDataGridViewTextBoxColumn").Value = Me.cmbAlert.SelectedItem.ToString
            .Cells("AuditDataGridViewTextBoxColumn").Value = Me.cmbAudit.SelectedItem.ToString
            If Me.txtTimeout.Text = "" Then
                .Cells("TimeoutDataGridViewTextBoxColumn").Value = 0
            Else
                .Cells("TimeoutDataGridViewTextBoxColumn").Value = Me.txtTimeout.Text
            End If

            ' Saving replaces the whole options cell, so any other text in that cell is dropped.
            If Me.chkRouterTraffic.Checked Then
                .Cells("OptionsDataGridViewTextBoxColumn").Value = "router-traffic(true)"
            Else
                .Cells("OptionsDataGridViewTextBoxColumn").Value = ""
            End If

        End With

    End Sub
End Class
End Namespace
