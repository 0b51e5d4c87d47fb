' Dialog form that builds a new extended access-list entry, or edits an existing one, from an
' action, a log flag, a description, a source, a destination and a protocol with optional ports.
' The constructor puts eight option user controls into three panels and sets the defaults. The
' combo and radio handlers then show the control that matches the current choice through
' GlobalFunctions.LoadControl. createRule reads the controls into a new AccessListLine, and
' editRule fills the controls from an existing rule and keeps a clone of it. btnOK_Click compares
' the built rule with the list passed to the constructor and sets DialogResult OK only when no
' other identical entry exists.
Imports SDMClasses
Public Class frmAddExtendedEntryRule

    ''' <summary>
    ''' Source and destination each get their own network and hostname controls, so their inputs
    ''' never share state; the selection handlers decide which control of each pair is shown.
    ''' </summary>
    Private m_ucSourceNetwork As New addentryrule_network
    Private m_ucSourceHostname As New addentryrule_hostname
    Private m_ucDestinationNetwork As New addentryrule_network
    Private m_ucDestinationHostname As New addentryrule_hostname
    ''' <summary>
    ''' One protocol control for each radio button; all four live in pnlProtocol.
    ''' </summary>
    Private m_ucIP As New addextendedentryrule_ip
    Private m_ucICMP As New addextendedentryrule_icmp
    Private m_ucUDP As New addextendedentryrule_udp
    Private m_ucTCP As New addextendedentryrule_tcp
    ''' <summary>
    ''' Entries already in the access list, read only by btnOK_Click for the duplicate check; when
    ''' it is Nothing the check is skipped.
    ''' </summary>
    Private m_aclRules As System.Collections.Generic.IList(Of AccessListLine)
    ''' <summary>
    ''' Clone of the rule passed to editRule; stays Nothing when adding, so btnOK_Click treats every
    ''' match as a duplicate.
    ''' </summary>
    Private m_editedRule As AccessListLine

    ''' <summary>
    ''' createRule and editRule reach the protocol controls through these properties as well as
    ''' through the fields.
    ''' </summary>
    Public ReadOnly Property ucIP() As addextendedentryrule_ip
        Get
            Return Me.m_ucIP
        End Get
    End Property

    Public ReadOnly Property ucICMP() As addextendedentryrule_icmp
        Get
            Return Me.m_ucICMP
        End Get
    End Property

    Public ReadOnly Property ucTCP() As addextendedentryrule_tcp
        Get
            Return Me.m_ucTCP
        End Get
    End Property

    Public ReadOnly Property ucUDP() As addextendedentryrule_udp
        Get
            Return Me.m_ucUDP
        End Get
    End Property


    ''' <summary>
    ''' All controls are added to their panels before any default is chosen. Setting radIP.Checked
    ''' raises CheckedChanged when it changes the value, and that loads the IP control.
    ''' </summary>
    Public Sub New(ByVal aclRules As System.Collections.Generic.IList(Of AccessListLine))
        MyBase.New()
        InitializeComponent()
        pnlSource.Controls.Add(m_ucSourceNetwork)
        pnlSource.Controls.Add(m_ucSourceHostname)
        pnlDestination.Controls.Add(m_ucDestinationNetwork)
        pnlDestination.Controls.Add(m_ucDestinationHostname)
        pnlProtocol.Controls.Add(Me.ucIP)
        pnlProtocol.Controls.Add(Me.ucICMP)
        pnlProtocol.Controls.Add(Me.ucUDP)
        pnlProtocol.Controls.Add(Me.ucTCP)

        cmbAction.SelectedItem = "Deny"
        cmbSource.SelectedItem = "Any IP Address"
        cmbDestination.SelectedItem = "Any IP Address"
        radIP.Checked = True

        m_aclRules = aclRules
        ' Setting SelectedItem in code does not raise SelectionChangeCommitted, so the two
        ' handlers are called directly here to hide the panel controls for the default "Any IP
        ' Address".
        cmbSource_SelectionChangeCommitted(cmbSource, New System.EventArgs)
        cmbDestination_SelectionChangeCommitted(cmbDestination, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' A FormatException thrown by createRule for an unknown IP or ICMP type passes out of this
    ''' handler.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' This makes sure the user doesn't add an
        ' identical rule to the access list
        Dim ace As AccessListLine = createRule()
        If Not m_aclRules Is Nothing Then
            For Each existingAce As AccessListLine In m_aclRules
                If ace.ValueEquals(existingAce) Then
                    ' A match is allowed only when it equals the rule being edited. For example,
                    ' saving an edit without changes matches the rule's own list entry,
                    ' m_editedRule equals that entry, and no warning is shown.
                    If m_editedRule Is Nothing OrElse Not m_editedRule.ValueEquals(existingAce) Then
                        ' if rule is not being edited
                        Dim dlgWarning As New frmWarningDialogOK("An identical entry rule exists." & ControlChars.NewLine & ControlChars.NewLine & "Please create a different rule entry.")
                        dlgWarning.ShowDialog()
                        Exit Sub
                    End If
                End If
            Next
        End If

        ' Setting DialogResult on a modal form closes it and makes ShowDialog return OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        GlobalFunctions.SDMHelp()
    End Sub

    Private Sub cmbSource_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSource.SelectionChangeCommitted
        ' Item text is compared literally, so these strings must match the combo items exactly.
        ' Any other item, such as "Any IP Address", hides every control in the panel.
        If CType(sender, ComboBox).SelectedItem.ToString = "A Network" Then
            GlobalFunctions.LoadControl(m_ucSourceNetwork, Me.pnlSource.Controls)
        ElseIf CType(sender, ComboBox).SelectedItem.ToString = "A Host Name or IP Address" Then
            GlobalFunctions.LoadControl(m_ucSourceHostname, Me.pnlSource.Controls)
        Else
            ' The loop variable is typed UserControl because the constructor adds only user
            ' controls to this panel.
            For Each control As UserControl In Me.pnlSource.Controls
                control.Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same logic as the source handler, applied to the destination panel and controls.
    ''' </summary>
    Private Sub cmbDestination_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDestination.SelectionChangeCommitted
        If CType(sender, ComboBox).SelectedItem.ToString = "A Network" Then
            GlobalFunctions.LoadControl(m_ucDestinationNetwork, Me.pnlDestination.Controls)
        ElseIf CType(sender, ComboBox).SelectedItem.ToString = "A Host Name or IP Address" Then
            GlobalFunctions.LoadControl(m_ucDestinationHostname, Me.pnlDestination.Controls)
        Else
            For Each control As UserControl In Me.pnlDestination.Controls
                control.Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Picks the control by the button's Text, so a changed caption stops the match. The handler
    ''' runs for both the button being checked and the one being cleared, because Checked is never
    ''' tested.
    ''' </summary>
    Private Sub ProtocolRadioButtons_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radIP.CheckedChanged, radICMP.CheckedChanged, radTCP.CheckedChanged, radUDP.CheckedChanged
        If CType(sender, RadioButton).Text = "IP" Then
            GlobalFunctions.LoadControl(Me.ucIP, Me.pnlProtocol.Controls)
        ElseIf CType(sender, RadioButton).Text = "ICMP" Then
            GlobalFunctions.LoadControl(Me.ucICMP, Me.pnlProtocol.Controls)
        ElseIf CType(sender, RadioButton).Text = "UDP" Then
            GlobalFunctions.LoadControl(Me.ucUDP, Me.pnlProtocol.Controls)
        ElseIf CType(sender, RadioButton).Text = "TCP" Then
            GlobalFunctions.LoadControl(Me.ucTCP, Me.pnlProtocol.Controls)
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh rule from the current control state and leaves m_aclRules untouched. The
    ''' action text is lowercased, so "Deny" becomes "deny". For IP and ICMP, "any" becomes the bare
    ''' protocol name, a known service name is kept as typed, and any other text throws
    ''' FormatException.
    ''' </summary>
    Friend Function createRule() As AccessListLine
        Dim myRule As New AccessListLine


        With myRule
            .HandlePacket = Me.cmbAction.SelectedItem.ToString.ToLower
            .IsLogged = Me.chkLog.Checked
            .Description = Me.txtDescription.Text
            .SourceIP = getSourceIP()
            .SourceWildcard = getSourceWildcard()
            .DestinationIP = getDestinationIP()
            .DestinationWildcard = getDestinationWildcard()

            If Me.radIP.Checked Then
                If Me.ucIP.txtProtocol.Text = "any" Then
                    .Protocol = "ip"
                ElseIf Me.ucIP.Services.IsService(Me.ucIP.txtProtocol.Text) Then
                    .Protocol = Me.ucIP.txtProtocol.Text
                Else
                    Throw New System.FormatException("Unknown IP type " + Me.ucIP.txtProtocol.Text)
                End If
            ElseIf Me.radICMP.Checked Then
                If Me.ucICMP.txtProtocol.Text = "any" Then
                    .Protocol = "icmp"
                ElseIf Me.ucICMP.Services.IsService(Me.ucICMP.txtProtocol.Text) Then
                    .Protocol = Me.ucICMP.txtProtocol.Text
                Else
                    Throw New System.FormatException("Unknown ICMP type " + Me.ucICMP.txtProtocol.Text)
                End If
            Else  ' TCP or UDP (must be)
                If Me.radTCP.Checked Then
                    ' Ports are stored only when at least one side is not "any". In that case
                    ' Protocol becomes a combined string rather than a protocol name.
                    If ucTCP.DestinationProtocol = "any" AndAlso ucTCP.SourceProtocol = "any" Then
                        ' If gt and lt are set then there is a chance user can set 
                        ' meaningless sets.  E.g. telnet tcp gt 1.  They make it some service higher up.
                        ' Also gt cautiously checks for higher, i.e. if you want SDM to generate a port as
                        ' more than 1023, you must specify gt 1024 and not 1023.  From IOS config ref:
                        ' (gt port-number): Match only packets on a given port number that is greater than the
                        ' number you type.
                        .Protocol = "tcp"
                    Else
                        .SourcePort = ucTCP.SourceProtocol
                        .DestinationPort = ucTCP.DestinationProtocol
                        ' This is the format editRule parses back: the first space-separated token
                        ' holds the source operator, and the destination operator follows "dest:
                        ' ". For example, with empty prefixes, source "any" and destination "www",
                        ' the result is "any/tcp, dest: www/tcp".
                        .Protocol = ucTCP.SourceOperatorPrefix + ucTCP.SourceProtocol + "/tcp, dest: " + ucTCP.DestinationOperatorPrefix + ucTCP.DestinationProtocol + "/tcp"
                    End If
                Else
                    ' Same rule as the TCP branch, with "/udp" in the combined string.
                    If ucUDP.DestinationProtocol = "any" AndAlso ucUDP.SourceProtocol = "any" Then
                        .Protocol = "udp"
                    Else
                        .SourcePort = ucUDP.SourceProtocol
                        .DestinationPort = ucUDP.DestinationProtocol
                        .Protocol = ucUDP.SourceOperatorPrefix + ucUDP.SourceProtocol + "/udp, dest: " + ucUDP.DestinationOperatorPrefix + ucUDP.DestinationProtocol + "/udp"
                    End If
                End If
            End If
        End With

        Return myRule
    End Function

    ''' <summary>
    ''' Fills the controls from an existing rule and stores a clone as the reference for the
    ''' self-match test in btnOK_Click. It must run before the dialog is shown so that an unchanged
    ''' rule is not reported as a duplicate.
    ''' </summary>
    Friend Sub editRule(ByVal editRule As AccessListLine)
        m_editedRule = editRule.Clone()

        ' Any action other than "permit" is shown as Deny.
        If editRule.HandlePacket = "permit" Then
            cmbAction.SelectedItem = "Permit"
        Else
            cmbAction.SelectedItem = "Deny"
        End If

        txtDescription.Text = editRule.Description
        chkLog.Checked = editRule.IsLogged

        ' Handle the source
        If editRule.SourceIP.ToString = "any" Then
            cmbSource.SelectedItem = "Any IP Address"
        Else
            If editRule.SourceWildcard = "" Then
                cmbSource.SelectedItem = "A Host Name or IP Address"
                m_ucSourceHostname.txtHostname.Text = editRule.SourceIP
                GlobalFunctions.LoadControl(m_ucSourceHostname, Me.pnlSource.Controls)
            Else
                cmbSource.SelectedItem = "A Network"
                m_ucSourceNetwork.txtIPAddress.Text = editRule.SourceIP
                m_ucSourceNetwork.cmbWildcardMask.Text = editRule.SourceWildcard
                GlobalFunctions.LoadControl(m_ucSourceNetwork, Me.pnlSource.Controls)
            End If
        End If

        ' Handle the destination
        If editRule.DestinationIP.ToString = "any" Then
            cmbDestination.SelectedItem = "Any IP Address"
        Else
            If editRule.DestinationWildcard = "" Then
                cmbDestination.SelectedItem = "A Host Name or IP Address"
                m_ucDestinationHostname.txtHostname.Text = editRule.DestinationIP
                GlobalFunctions.LoadControl(m_ucDestinationHostname, Me.pnlDestination.Controls)
            Else
                cmbDestination.SelectedItem = "A Network"
                m_ucDestinationNetwork.txtIPAddress.Text = editRule.DestinationIP
                m_ucDestinationNetwork.cmbWildcardMask.Text = editRule.DestinationWildcard
                GlobalFunctions.LoadControl(m_ucDestinationNetwork, Me.pnlDestination.Controls)
            End If
        End If

        ' Handle protocols
        If editRule.Protocol = "ip" Then
            radIP.Checked = True
            ucIP.txtProtocol.Text = "any"
        ElseIf editRule.Protocol = "icmp" Then
            radICMP.Checked = True
            ucICMP.txtProtocol.Text = "any"
        ElseIf editRule.Protocol = "tcp" Then
            radTCP.Checked = True
            ucTCP.DestinationProtocol = "any"
            ucTCP.SourceProtocol = "any"
        ElseIf editRule.Protocol = "udp" Then
            radUDP.Checked = True
            ucUDP.DestinationProtocol = "any"
            ucUDP.SourceProtocol = "any"
        ElseIf ucIP.Services.IsService(editRule.Protocol) Then
            ' If not TCP or UDP, then see if IP or ICMP.
            radIP.Checked = True
            ucIP.txtProtocol.Text = editRule.Protocol
        ElseIf ucICMP.Services.IsService(editRule.Protocol) Then
            radICMP.Checked = True
            ucICMP.txtProtocol.Text = editRule.Protocol
        Else
            ' Check if TCP or UDP
            Dim tcpSplit As String()
            Dim udpSplit As String()
            ' Port rules carry the string built by createRule, and the first space-separated token
            ' names the source operator. For example, "gt 1023/tcp, dest: www/tcp" splits to "gt",
            ' which selects ">". With no operator keyword, a port containing "-" that is not a
            ' service name counts as a range; otherwise "=" is used.
            If editRule.Protocol.Contains("/tcp") Then
                radTCP.Checked = True
                tcpSplit = editRule.Protocol.Split(" "c)
                If tcpSplit(0) = "neq" Then
                    ucTCP.cmbSourceOperator.SelectedItem = "not="
                ElseIf tcpSplit(0) = "lt" Then
                    ucTCP.cmbSourceOperator.SelectedItem = "<"
                ElseIf tcpSplit(0) = "gt" Then
                    ucTCP.cmbSourceOperator.SelectedItem = ">"
                Else
                    If editRule.SourcePort.Contains("-") AndAlso Not (ucTCP.IsSourceService(editRule.SourcePort)) Then
                        ucTCP.cmbSourceOperator.SelectedItem = "range"
                    Else
                        ucTCP.cmbSourceOperator.SelectedItem = "="
                    End If
                End If

                ' The destination operator sits after "dest: " in the middle of the string, so it
                ' is found by substring instead of by split position.
                If editRule.Protocol.Contains("dest: neq") Then
                    ucTCP.cmbDestinationOperator.SelectedItem = "not="
                ElseIf editRule.Protocol.Contains("dest: lt") Then
                    ucTCP.cmbDestinationOperator.SelectedItem = "<"
                ElseIf editRule.Protocol.Contains("dest: gt") Then
                    ucTCP.cmbDestinationOperator.SelectedItem = ">"
                Else
                    If editRule.DestinationPort.Contains("-") AndAlso Not (ucTCP.IsDestinationService(editRule.DestinationPort)) Then
                        ucTCP.cmbDestinationOperator.SelectedItem = "range"
                    Else
                        ucTCP.cmbDestinationOperator.SelectedItem = "="
                    End If
                End If

                ' An empty port means no restriction and is shown as "any".
                ucTCP.SourceProtocol = IIf(editRule.SourcePort = "", "any", editRule.SourcePort)
                ucTCP.DestinationProtocol = IIf(editRule.DestinationPort = "", "any", editRule.DestinationPort)

            ElseIf editRule.Protocol.Contains("/udp") Then
                radUDP.Checked = True
                udpSplit = editRule.Protocol.Split(" "c)
                If udpSplit(0) = "neq" Then
                    ucUDP.cmbSourceOperator.SelectedItem = "not="
                ElseIf udpSplit(0) = "lt" Then
                    ucUDP.cmbSourceOperator.SelectedItem = "<"
                ElseIf udpSplit(0) = "gt" Then
                    ucUDP.cmbSourceOperator.SelectedItem = ">"
                Else
                    If editRule.SourcePort.Contains("-") AndAlso Not (ucUDP.IsSourceService(editRule.SourcePort)) Then
                        ucUDP.cmbSourceOperator.SelectedItem = "range"
                    Else
                        ucUDP.cmbSourceOperator.SelectedItem = "="
                    End If
                End If

                If editRule.Protocol.Contains("dest: neq") Then
                    ucUDP.cmbDestinationOperator.SelectedItem = "not="
                ElseIf editRule.Protocol.Contains("dest: lt") Then
                    ucUDP.cmbDestinationOperator.SelectedItem = "<"
                ElseIf editRule.Protocol.Contains("dest: gt") Then
                    ucUDP.cmbDestinationOperator.SelectedItem = ">"
                Else
                    If editRule.DestinationPort.Contains("-") AndAlso Not (ucUDP.IsDestinationService(editRule.DestinationPort)) Then
                        ucUDP.cmbDestinationOperator.SelectedItem = "range"
                    Else
                        ucUDP.cmbDestinationOperator.SelectedItem = "="
                    End If
                End If

                ucUDP.SourceProtocol = IIf(editRule.SourcePort = "", "any", editRule.SourcePort)
                ucUDP.DestinationProtocol = IIf(editRule.DestinationPort = "", "any", editRule.DestinationPort)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the IP from the source control that matches the combo, or "any". editRule reads
    ''' "any" back as Any IP Address.
    ''' </summary>
    Public Function getSourceIP() As String
        If Me.cmbSource.SelectedItem.ToString = "A Host Name or IP Address" Then
            Return m_ucSourceHostname.IP
        ElseIf Me.cmbSource.SelectedItem.ToString = "A Network" Then
            Return m_ucSourceNetwork.IP
        Else
            Return "any"
        End If
    End Function

    ''' <summary>
    ''' Only networks have a wildcard. The empty string returned for a host or for any is what
    ''' editRule uses to tell a host from a network.
    ''' </summary>
    Public Function getSourceWildcard() As String
        If Me.cmbSource.SelectedItem.ToString = "A Network" Then
            Return m_ucSourceNetwork.cmbWildcardMask.Text
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Same choice as getSourceIP, made from the destination combo and controls.
    ''' </summary>
    Public Function getDestinationIP() As String
        If Me.cmbDestination.SelectedItem.ToString = "A Host Name or IP Address" Then
            Return m_ucDestinationHostname.IP
        ElseIf Me.cmbDestination.SelectedItem.ToString = "A Network" Then
            Return m_ucDestinationNetwork.IP
        Else
            Return "any"
        End If
    End Function

    ''' <summary>
    ''' Reads the network control's Wildcard property; an empty result for a host or for any plays
    ''' the same part as in getSourceWildcard.
    ''' </summary>
    Public Function getDestinationWildcard() As String
        If Me.cmbDestination.SelectedItem.ToString = "A Network" Then
            Return Me.m_ucDestinationNetwork.Wildcard
        Else
            Return ""
        End If
    End Function

End Class
