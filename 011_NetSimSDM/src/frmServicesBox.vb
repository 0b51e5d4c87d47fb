''' <summary>
''' Shows a list of services and closes with OK or Cancel through DialogResult. IsService matches a
''' protocol, case-sensitively, against the first space-separated token of each list entry. For
''' example, "http" matches an entry "http 80".
''' </summary>
Public Class frmServicesBox

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ReadOnly Property ServicesList() As ListBox
        Get
            Return Me.lstServices
        End Get
    End Property

    Public Function IsService(ByVal protocol As String) As Boolean

        Dim item As Object
        Dim temp() As String

        For Each item In ServicesList.Items
            temp = Split(CStr(item), " ")
            If protocol = temp(0) Then Return True
        Next

        Return False

    End Function
End Class
