' Dialog for one port map entry: a user-defined protocol name, a port number, an optional host IP
' address and a port type that defaults to TCP. OK runs validateDialog, which throws on the first
' invalid field. The handler then shows that message in a warning dialog and leaves DialogResult
' unset, so the form stays open for correction.
Namespace Configure.FirewallAndAcl.AppSec
Public Class frmAddPortMapEntry

#Region "Constructor"
    Public Sub New()

        ' This call is required by designer
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cmbPortType.SelectedItem = "TCP"
    End Sub

#End Region

#Region "Button Event Handlers"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' validateDialog either returns True or throws, so the False branch is never taken.
            If validateDialog() Then
                Me.DialogResult = DialogResult.OK

            End If
        Catch ex As Exception
            Dim f As New frmWarningDialogOK(ex.Message)
            f.ShowDialog()
        End Try


    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        SDMHelp()
    End Sub
#End Region

#Region "Validation"
    Private Function validateDialog() As Boolean


        ' Ordinal comparison is case-sensitive, so "User-ftp" is rejected.
        If txtProtocol.Text.StartsWith("user-", StringComparison.Ordinal) = False Then
            Throw New Exception("Invalid user-defined protocol name. The user-defined protocol name must start with user-.")
        End If

        ' These checks run before CDbl so the range test below only converts numeric text; for
        ' example, 0 or 70000 fails there.
        If txtPortNumber.Text = "" Or IsNumeric(txtPortNumber.Text) = False Then
            Throw New Exception("Invalid port number. Please enter a port number in the range (1 - 65535).")
        End If
        If CDbl(txtPortNumber.Text) < 1 Or CDbl(txtPortNumber.Text) > 65535 Then
            Throw New Exception("Invalid port number. Please enter a port number in the range (1 - 65535).")
        End If

        ' Host address is optional; empty text skips the IP check entirely.
        If txtHostAddress.Text <> "" Then
            If SDMClasses.IPAddress.TryParse(txtHostAddress.Text) = False Then
                Throw New Exception("Enter a valid host IP address of a host running the selected service.")
            End If
        End If
        Return True

    End Function
#End Region

End Class
End Namespace
