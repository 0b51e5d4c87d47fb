''' <summary>
''' Window whose close button empties the text box, then closes the window.
''' </summary>
Public Class ShowCommands

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.txtShow.Text = ""
        Me.Close()
    End Sub
End Class
