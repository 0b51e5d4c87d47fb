' Collects a filter server's address and retransmission settings, checks them, and resolves a
' vendor clash with rows in a grid owned by the caller. The constructor keeps a reference to that
' grid, and the OK handler may clear its rows. OK runs the checks in order and stops at the first
' failure with a warning dialog. It then closes with OK, while Cancel closes with Cancel.
Namespace Configure.FirewallAndAcl.AppSec
Public Class frmAddFilterServer
    ''' <summary>
    ''' Replaced by the constructor's argument, so clearing rows here empties the caller's grid.
    ''' </summary>
    Private _DataGridView As New DataGridView

#Region " constructor "
    Public Sub New(ByRef dgv As DataGridView)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _DataGridView = dgv
    End Sub
#End Region

    Private Sub frmAddFilterServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '@function         frmAppSecAddFilterServer_Load
        'Purpose          : Default initializations.
        '
        cmbDirection.SelectedItem = ("inside")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '@function         btnCancel_Click
        'Purpose          : Cancel the command.
        '
        'Cancel the command
        DialogResult = Windows.Forms.DialogResult.Cancel
        Exit Sub
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '@function         btnOK_Click
        'Purpose          : Send the parameters to process.
        '@Input           : sender, e
        '
        'Send the parameters to process
        Dim myErrorDialog As frmWarningDialogOK
        Dim retransmission_count As Integer
        Dim retransmission_timeout As Integer

        ' Only an empty box is rejected; a string of spaces passes.
        If txtIPAddress.Text = "" Then
            myErrorDialog = New frmWarningDialogOK("Enter the IP address or hostname.")
            myErrorDialog.ShowDialog()
            Exit Sub
        End If

        Try
            'check if retransmission_count is valid
            retransmission_count = CInt(txtRetransmissionCount.Text)
            ' CInt throws on text such as "abc", so that and an out-of-range value share one catch
            ' and one message. For example, "0" and "abc" are both rejected, "10" passes, and
            ' "1.5" rounds to 2 and passes.
            If (retransmission_count < 1 Or retransmission_count > 10) Then Throw New Exception

        Catch ex As Exception
            myErrorDialog = New frmWarningDialogOK("Retransmission Count must be a number between 1 and 10.")
            myErrorDialog.ShowDialog()
            Exit Sub
        End Try

        Try
            'check if retransmission_timeout is valid
            retransmission_timeout = CInt(txtRetransmissionTimeout.Text)
            ' Same pattern with the range 1 to 300: "300" passes and "301" is rejected.
            If (retransmission_timeout < 1 Or retransmission_timeout > 300) Then Throw New Exception

        Catch ex As Exception
            myErrorDialog = New frmWarningDialogOK("Retransmission Timeout must be a number between 1 and 300.")
            myErrorDialog.ShowDialog()
            Exit Sub
        End Try

        ' The branch is chosen by the form caption, so the caller must set Text to one of these
        ' exact strings; any other caption skips the vendor check.
        If Text = "Add Secure Computing Server" Then
            Dim row As DataGridViewRow
            For Each row In _DataGridView.Rows
                Dim dataError As frmWarningDialogYesNo
                ' A "websense" row means the other vendor's servers are present; the comparison is
                ' case-sensitive.
                If row.Cells.Item("VendorDataGridViewTextBoxColumn").Value.Equals("websense") Then
                    dataError = New frmWarningDialogYesNo("")
                    dataError.Message = "Websense servers are configured on this router. You cannot configure a Secure Computing and Websense server on the same router. Do you want to delete the existing Websense servers and configure as Secure Computing servers?" + vbCrLf + vbCrLf + "Click Yes to confirm, No to quit."

                    If dataError.ShowDialog = Windows.Forms.DialogResult.Yes Then
                        ' Yes removes every row, not only the clashing ones.
                        _DataGridView.Rows.Clear()
                    Else
                        ' No leaves the form open with no result set.
                        Exit Sub
                    End If
                End If
            Next
        ElseIf Text = "Add Websense Server" Then
            Dim row As DataGridViewRow
            For Each row In _DataGridView.Rows
                Dim dataError As frmWarningDialogYesNo
                ' Mirror of the branch above, treating "n2h2" as the Secure Computing vendor
                ' value.
                If row.Cells.Item("VendorDataGridViewTextBoxColumn").Value.Equals("n2h2") Then
                    dataError = New frmWarningDialogYesNo("")
                    dataError.Message = "Secure Computing servers are configured on this router. You cannot configure a Websense and Secure Computing server on the same router. Do you want to delete the existing Secure Computing servers and configure as Websense servers?" + vbCrLf + vbCrLf + "Click Yes to confirm, No to quit."

                    If dataError.ShowDialog = Windows.Forms.DialogResult.Yes Then
                        _DataGridView.Rows.Clear()
                    Else
                        Exit Sub
                    End If
                End If
            Next
        End If

        ' Reached only after every check passes; setting DialogResult closes the modally shown
        ' form.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        GlobalFunctions.SDMHelp()
    End Sub
End Class
End Namespace
