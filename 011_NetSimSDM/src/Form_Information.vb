''' <summary>
''' An information notice: frmWarningDialogOK with the information icon. LoadForm shows the message
''' until OK is pressed.
''' </summary>
Public Class Form_Information
    Inherits frmWarningDialogOK

    Public Sub LoadForm(ByVal message As String)
        Me.Text = "Information"
        Me.picCaution.Image = My.Resources.information
        Me.Message = message
        ShowDialog()
    End Sub

End Class
