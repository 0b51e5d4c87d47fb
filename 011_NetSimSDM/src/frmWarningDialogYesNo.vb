Public Class frmWarningDialogYesNo

    Property Message() As String
        Get
            Return Me.txtMessage.Text
        End Get
        Set(ByVal value As String)
            Me.txtMessage.Text = value
        End Set
    End Property

    Public Sub New(Optional ByVal message As String = "")
        ' This call is required by the Windows Form Designer.
        Call Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Message = message

    End Sub


    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        ' btnYes has no designer DialogResult, so this line sets Yes and closes the dialog, also
        ' when Enter is pressed.
        Me.DialogResult = Windows.Forms.DialogResult.Yes

    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        ' This replaces the designer's Cancel, so Escape also returns No.
        Me.DialogResult = Windows.Forms.DialogResult.No


    End Sub

End Class
