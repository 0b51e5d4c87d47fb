' Edits the fragment maximum of one inspection-rule grid row, which is stored in its options cell
' as text of the form maximum(N). The row constructor parses N into the text box, and the OK
' button closes the form only when validateDialog passes. saveChanges writes the text back in the
' same form.
Imports SDMClasses.GlobalFunctions
Namespace Configure.FirewallAndAcl.AppSec
Public Class frmInspectionRuleEdit_FragmentMaximum

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


#End Region

#Region "New"
    Public Sub New(ByRef row As DataGridViewRow)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Dim pieces() As String

        'Event Options maximum(fragmentNumber)
        If row.Cells("OptionsDataGridViewTextBoxColumn").Value.ToString.Contains("maximum") Then
            'Fragment maximum
            pieces = row.Cells("OptionsDataGridViewTextBoxColumn").Value.ToString.Split(New Char() {"("c, ")"c})
            ' Splitting "maximum(200)" on both parentheses gives "maximum", "200" and "", so the
            ' middle piece is the number; a cell without "maximum" leaves the box empty.
            txtFragmentMaximum.Text = pieces(1)
        End If
    End Sub

#End Region

#Region "Button Events"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If validateDialog() = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Dim frmInvalidInput As New frmWarningDialogOK("Invalid fragment maximum value. Valid range is [0-10000].")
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

#Region "Validation"
    ''' <summary>
    ''' An empty box is valid; otherwise the text must be numeric and from 0 to 10000 inclusive. On
    ''' failure the OK handler leaves the form open.
    ''' </summary>
    Private Function validateDialog() As Boolean
        If txtFragmentMaximum.Text <> "" Then
            If IsNumeric(txtFragmentMaximum.Text) = False Then
                Return False
            ElseIf CDbl(txtFragmentMaximum.Text) < 0 Or CDbl(txtFragmentMaximum.Text) > 10000 Then
                Return False
            End If
        End If

        Return True
    End Function
#End Region

#Region "saveChanges"
    Public Sub saveChanges(ByRef row As DataGridViewRow)
        ' An empty box is saved as "maximum()", which reopens as an empty box because the middle
        ' piece is then empty.
        row.Cells("OptionsDataGridViewTextBoxColumn").Value = "maximum(" + txtFragmentMaximum.Text + ")"
    End Sub

#End Region

End Class
End Namespace
