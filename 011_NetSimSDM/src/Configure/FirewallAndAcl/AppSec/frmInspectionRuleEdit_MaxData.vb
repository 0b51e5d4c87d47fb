' Lets the user edit one inspection rule held in a DataGridViewRow: alert, audit, timeout and a
' max-data limit. The row constructor copies the named cells into the controls, validateDialog
' range-checks the two text boxes, and saveChanges writes the controls back into the same cells. A
' timeout of 0 in the row and an empty timeout box stand for each other in both directions, so an
' unset timeout stays unset after a round trip.
Namespace Configure.FirewallAndAcl.AppSec
Public Class frmInspectionRuleEdit_MaxData

    ''' <summary>
    ''' Starts both combo boxes at the "default" entry, so a new rule has a selected alert and audit
    ''' value for saveChanges to write.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.cmbAudit.SelectedItem = "default"
        Me.cmbAlert.SelectedItem = "default"
    End Sub
    Public Sub New(ByRef dgvRowToEdit As DataGridViewRow)
        InitializeComponent()

        ' Alert and audit are copied only when the cell holds a value; otherwise the combo box
        ' keeps its designer setting.
        If dgvRowToEdit.Cells("AlertDataGridViewTextBoxColumn").Value IsNot Nothing Then
            Me.cmbAlert.SelectedItem = dgvRowToEdit.Cells("AlertDataGridViewTextBoxColumn").Value.ToString()
        End If
        If dgvRowToEdit.Cells("AuditDataGridViewTextBoxColumn").Value IsNot Nothing Then
            Me.cmbAudit.SelectedItem = dgvRowToEdit.Cells("AuditDataGridViewTextBoxColumn").Value.ToString()
        End If


        If dgvRowToEdit.Cells("TimeoutDataGridViewTextBoxColumn").Value.Equals(0) Then
            Me.txtTimeout.Text = ""
        Else
            Me.txtTimeout.Text = dgvRowToEdit.Cells("TimeoutDataGridViewTextBoxColumn").Value.ToString()
        End If

        If dgvRowToEdit.Cells("OptionsDataGridViewTextBoxColumn").Value.ToString.Contains("max-data") Then
            Dim s As String = dgvRowToEdit.Cells("OptionsDataGridViewTextBoxColumn").Value.ToString()
            ' Splitting on both parentheses isolates the number: "max-data(1000)" gives
            ' "max-data", "1000" and "", so index 1 is the limit.
            Dim tmpsplt() As String = s.Split(New Char() {"("c, ")"c})
            Me.txtMaxData.Text = tmpsplt(1)
        End If

    End Sub

    ''' <summary>
    ''' An empty box passes because it means the field is not set. Non-numeric text, a timeout
    ''' outside 5 to 43200 (for example "4"), or a max-data value above 4294967295 (the largest
    ''' unsigned 32-bit value) fails.
    ''' </summary>
    Protected Overrides Function validateDialog() As Boolean
        If Not Me.txtTimeout.Text = "" Then
            If Not IsNumeric(Me.txtTimeout.Text) Then
                Return False
            Else
                If CDbl(Me.txtTimeout.Text) < 5 Or CDbl(Me.txtTimeout.Text) > 43200 Then
                    Return False
                End If
            End If
        End If

        If Not Me.txtMaxData.Text = "" Then
            If Not IsNumeric(Me.txtMaxData.Text) Then
                Return False
            Else
                If CDbl(Me.txtMaxData.Text) < 0 Or CDbl(Me.txtMaxData.Text) > 4294967295 Then
                    Return False
                End If
            End If
        End If


        Return True
    End Function
    Public Overrides Sub saveChanges(ByRef row As System.Windows.Forms.DataGridViewRow)
        With row
            .Cells("AlertDataGridViewTextBoxColumn").Value = Me.cmbAlert.SelectedItem.ToString
            .Cells("AuditDataGridViewTextBoxColumn").Value = Me.cmbAudit.SelectedItem.ToString
            If Me.txtTimeout.Text = "" Then
                .Cells("TimeoutDataGridViewTextBoxColumn").Value = 0
            Else
                .Cells("TimeoutDataGridViewTextBoxColumn").Value = Me.txtTimeout.Text
            End If

            ' The options cell is rebuilt from scratch, so after saving it holds either a single
            ' max-data entry or nothing.
            If Not Me.txtMaxData.Text = "" Then
                .Cells("OptionsDataGridViewTextBoxColumn").Value = "max-data(" & Me.txtMaxData.Text & ")"
            Else
                .Cells("OptionsDataGridViewTextBoxColumn").Value = ""
            End If

        End With

    End Sub
End Class
End Namespace
