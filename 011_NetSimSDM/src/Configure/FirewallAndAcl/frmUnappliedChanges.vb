' Dialog that shows a caller-supplied message and records which of its two buttons closed it.
Namespace Configure.FirewallAndAcl
    Public Class frmUnappliedChanges
        'Replaces the MsgBox() in this case
        Private m_buttonClicked As String
        ''' <summary>
        ''' Stays Nothing if the dialog closes without either button being clicked.
        ''' </summary>
        Public ReadOnly Property ButtonClicked() As String
            Get
                Return m_buttonClicked
            End Get
        End Property

        Public Sub New(Optional ByVal msg As String = "")
            Me.InitializeComponent()
            Me.txtMessage.Text = msg
        End Sub

        Private Sub btnApplyChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyChanges.Click
            m_buttonClicked = "apply"
            ' Both buttons return OK, so callers must read ButtonClicked to tell apply from
            ' discard; setting DialogResult closes a modal dialog.
            Me.DialogResult = DialogResult.OK
        End Sub

        Private Sub btnDiscardChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscardChanges.Click
            m_buttonClicked = "discard"
            Me.DialogResult = DialogResult.OK
        End Sub
    End Class

End Namespace
