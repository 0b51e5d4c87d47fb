''' <summary>
''' Joins two numeric text boxes into a hyphenated range, so a start of 1024 and an end of 2048 give
''' "1024-2048".
''' </summary>
Public Class addextendedentryrule_tcpudp_range
    Public ReadOnly Property Protocol() As String
        Get
            Return txtRangeStart.Text & "-" & txtRangeEnd.Text
        End Get
    End Property

    ''' <summary>
    ''' One handler serves both boxes and discards keys that are neither numeric nor control keys.
    ''' </summary>
    Private Sub Text_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRangeEnd.KeyPress, txtRangeStart.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub
End Class
