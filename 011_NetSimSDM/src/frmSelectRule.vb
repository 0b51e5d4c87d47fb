''' <summary>
''' Lists the router's access rules in SDMRouter.AccessLists order, so the caller can take the
''' chosen row's index into that list.
''' </summary>
Public Class frmSelectRule

    Public Sub New()
        InitializeComponent()
        dgvCategory.DataSource = GlobalFunctions.SDMRouter.AccessLists
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, dgvCategory.CellDoubleClick
        If dgvCategory.CurrentRow IsNot Nothing Then Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
