''' <summary>
''' Exposes the single value typed into one text box as Protocol, returned unchanged and possibly
''' empty.
''' </summary>
Public Class addextendedentryrule_tcpudp_lessthangreaterthan
    Public ReadOnly Property Protocol() As String
        Get
            Return txtProtocol.Text
        End Get
    End Property

    Private Sub txtProtocol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProtocol.KeyPress
        ' Keys that are neither numeric nor control keys such as Backspace are discarded.
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub
End Class
