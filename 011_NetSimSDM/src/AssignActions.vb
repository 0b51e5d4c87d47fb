Imports SDMClasses

''' <summary>
''' Assigns event actions to one signature: every action is listed, the signature's own are checked,
''' and OK stores the checked ones in the signature and marks it changed.
''' </summary>
Public Class AssignActions
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckedListBox_Actions As New CheckedListBox
    Friend WithEvents Button_Ok As New Button
    Friend WithEvents Button_Cancel As New Button

    ''' <summary>
    ''' Set by LoadForm and written by the OK handler, so OK assumes LoadForm ran first.
    ''' </summary>
    Private EditedSignature As ISignatureEngine

    Public Sub New()
        Text = "Assign Actions"
        Icon = My.Resources.netsim
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 260)
        CheckedListBox_Actions.SetBounds(12, 12, 276, 199)
        CheckedListBox_Actions.CheckOnClick = True
        Button_Ok.Text = "OK"
        Button_Ok.SetBounds(132, 225, 75, 23)
        Button_Cancel.Text = "Cancel"
        Button_Cancel.SetBounds(213, 225, 75, 23)
        ' Cancel closes the dialog through its DialogResult with no handler; OK has none, so its
        ' handler sets the result itself.
        Button_Cancel.DialogResult = Windows.Forms.DialogResult.Cancel
        AcceptButton = Button_Ok
        CancelButton = Button_Cancel
        Controls.AddRange(New Control() {CheckedListBox_Actions, Button_Ok, Button_Cancel})
    End Sub

    Public Sub LoadForm(ByVal theSignature As ISignatureEngine)
        ' A Nothing signature returns without showing the dialog and keeps the previous
        ' EditedSignature.
        If theSignature Is Nothing Then
            Return
        End If
        EditedSignature = theSignature
        CheckedListBox_Actions.Items.Clear()
        ' Every enum value gets a row, checked only if the signature's list holds it; a Nothing
        ' list leaves all rows unchecked.
        For Each action As ISignatureEngine.EventActionType In [Enum].GetValues(GetType(ISignatureEngine.EventActionType))
            CheckedListBox_Actions.Items.Add(action, theSignature.EventAction IsNot Nothing AndAlso theSignature.EventAction.Contains(action))
        Next
        ShowDialog()
    End Sub

    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        ' A fresh list replaces the old one, so unchecked actions are dropped, and no checks give
        ' an empty list rather than Nothing.
        EditedSignature.EventAction = New List(Of ISignatureEngine.EventActionType)
        For Each action As ISignatureEngine.EventActionType In CheckedListBox_Actions.CheckedItems
            EditedSignature.EventAction.Add(action)
        Next
        ' The signature is marked changed on every OK, even when the checks match the old list.
        EditedSignature.Changed = True
        ' Setting DialogResult closes the modal dialog and ends the ShowDialog call in LoadForm.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
