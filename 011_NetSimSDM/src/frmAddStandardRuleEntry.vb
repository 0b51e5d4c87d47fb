''' <summary>
''' Builds or edits one access-list line from the form's action, description, log and source
''' controls. Both constructors add the network and hostname user controls to the source panel and
''' set defaults. The editing constructor then copies an existing AccessListLine into the controls.
''' Changing the source combo shows the matching user control through LoadControl, or hides every
''' panel control. createRule reads the same controls back into a new AccessListLine, so the combo
''' item texts must match exactly across the constructor, the handler and createRule.
''' </summary>
Public Class frmAddStandardRuleEntry

    Friend ucSourceNetwork As New addentryrule_network
    Friend ucSourceHostname As New addentryrule_hostname

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'add the source controls
        pnlSource.Controls.Add(ucSourceHostname)
        pnlSource.Controls.Add(ucSourceNetwork)

        'set the defaults
        cmbAction.SelectedItem = "Permit"
        cmbSource.SelectedItem = "Any IP Address"

    End Sub

    Public Sub New(ByVal accessRule As SDMClasses.AccessListLine)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'add the source controls
        pnlSource.Controls.Add(ucSourceHostname)
        pnlSource.Controls.Add(ucSourceNetwork)

        'set the defaults
        cmbAction.SelectedItem = "Permit"
        cmbSource.SelectedItem = "Any IP Address"

        ' The comparison is case-sensitive, so any HandlePacket other than exactly "permit" is
        ' shown as Deny.
        cmbAction.SelectedItem = IIf(accessRule.HandlePacket = "permit", "Permit", "Deny")
        txtDescription.Text = accessRule.Description
        chkLog.Checked = accessRule.IsLogged

        ' "any" is checked first, so it wins even when a wildcard is set. A non-Nothing
        ' SourceWildcard marks a network source. Any other SourceIP is treated as a host name or
        ' address.
        If accessRule.SourceIP = "any" Then
            cmbSource.SelectedItem = "Any IP Address"
        ElseIf Not accessRule.SourceWildcard Is Nothing Then
            cmbSource.SelectedItem = "A Network"
            ucSourceNetwork.txtIPAddress.Text = accessRule.SourceIP
            ucSourceNetwork.cmbWildcardMask.Text = accessRule.SourceWildcard
            GlobalFunctions.LoadControl(Me.ucSourceNetwork, pnlSource.Controls)
        Else
            cmbSource.SelectedItem = "A Host Name or IP Address"
            ucSourceHostname.txtHostname.Text = accessRule.SourceIP
        End If

    End Sub

#Region " Form Controls "

    Private Sub cmbSource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSource.SelectedIndexChanged

        Dim cmbFrom As ComboBox = CType(sender, ComboBox)

        If cmbFrom.SelectedItem.Equals("A Network") Then
            GlobalFunctions.LoadControl(Me.ucSourceNetwork, pnlSource.Controls)
        ElseIf cmbFrom.SelectedItem.Equals("A Host Name or IP Address") Then
            GlobalFunctions.LoadControl(Me.ucSourceHostname, pnlSource.Controls)
        Else
            Dim uc As UserControl
            ' Each panel control is cast to UserControl. The constructors add only the two source
            ' user controls to this panel.
            For Each uc In pnlSource.Controls()
                uc.Visible = False
            Next
        End If

    End Sub

#End Region

    Friend Function createRule() As SDMClasses.AccessListLine

        Dim accessLine As New SDMClasses.AccessListLine

        ' Lower-casing turns "Permit" or "Deny" into "permit" or "deny", the form the editing
        ' constructor tests for.
        accessLine.HandlePacket = cmbAction.SelectedItem.ToString.ToLower
        accessLine.Description = txtDescription.Text
        accessLine.IsLogged = chkLog.Checked

        If cmbSource.SelectedItem.ToString = "A Network" Then
            accessLine.SourceIP = ucSourceNetwork.txtIPAddress.Text
            accessLine.SourceWildcard = ucSourceNetwork.cmbWildcardMask.Text
        ElseIf cmbSource.SelectedItem.ToString = "A Host Name or IP Address" Then
            accessLine.SourceIP = ucSourceHostname.txtHostname.Text
        Else
            ' Storing "any" lets the editing constructor restore "Any IP Address" when this rule
            ' is reopened.
            accessLine.SourceIP = "any"
        End If

        Return accessLine

    End Function

End Class
