' Lets the user pick a "from" and a "to" interface on m_workingRouter, shows the access rules and
' application inspection policies already on them, and builds a default pair of firewall access
' lists plus an inspection policy. populateFromAndTo fills the two combo boxes, and swapInterfaces
' or a traffic-direction change ends in updateCurrentInterfaces. That method maps the selections
' onto m_inboundInterface and m_outboundInterface according to m_trafficFlow, then raises
' InterfacesChanged. The handlers updateDgvApplications, updateRouterGraphics and
' updateServicesComboBox each refresh one part of the display from that shared state. The create
' methods read m_inboundInterface and m_outboundInterface, so they need updateCurrentInterfaces to
' have run first.
Imports SDMClasses
Imports SDMClasses.AppSec
Imports NetSimSDM.Configure.FirewallAndAcl.EditFirewall
Namespace Configure.FirewallAndAcl.EditFirewall
Partial Public Class ucEdit
    Inherits System.Windows.Forms.UserControl
    Implements IDelivery

#Region "Variables, Enums, and Delegates"
    ' --these variables are to be brought in from ucFirewall

    Private Enum TrafficFlow
        ''' <summary>
        ''' In Originating, the "from" box gives the inbound interface and the "to" box the outbound
        ''' one; Returning reverses that mapping in updateCurrentInterfaces.
        ''' </summary>
        Originating
        Returning
    End Enum

    ''' <summary>
    ''' Signature of InterfacesChanged, raised with the interface pair that updateCurrentInterfaces
    ''' has just resolved.
    ''' </summary>
    Public Delegate Sub InterfacesChangedEventHandler(ByVal newInboundInterface As InterfaceZ, _
    ByVal newOutboundInterface As InterfaceZ)

#End Region
#Region "Utility Functions"
    ''' <summary>
    ''' Installs accessList as the inbound rule of sourceInterface, asking the user first when an
    ''' inbound rule with lines already exists. If the dialog is cancelled, or reports a button
    ''' other than "replace" or "merge", the existing rule stays as it is. Only AccessRuleIn is ever
    ''' written here.
    ''' </summary>
    Private Sub applyFirewall(ByVal sourceInterface As InterfaceZ, ByVal accessList As AccessList)
        ' An empty existing rule (zero lines) is overwritten without any prompt.
        If sourceInterface.AccessRuleIn.ACLLines.Count > 0 Then
            'there is already an access rule on this interface
            Using dlgMerge As New frmMergeReplacePreview("Found existing access rule (" & sourceInterface.AccessRuleIn.Name & _
                ") on interface " & sourceInterface.Name & ", do you want to merge or replace?" & vbCrLf & vbCrLf & _
                "Merge: combine the proposed access rule with the existing access rule, " & _
                "you will be able to see and edit the combined rule." & vbCrLf & vbCrLf & _
                "Replace: replace the existing access rule with the proposed access rule, you can see the proposed " & _
                "access rule, you can see the proposed access rule using the preview rule button.")
            ' The dialog needs both lists to preview them and to build MergedACL.
            dlgMerge.ConflictingACL = sourceInterface.AccessRuleIn
            dlgMerge.ProposedACL = accessList
            If dlgMerge.ShowDialog() = DialogResult.OK Then
                If dlgMerge.buttonClicked = "replace" Then
                    'replace
                    sourceInterface.AccessRuleIn = accessList
                ElseIf dlgMerge.buttonClicked = "merge" Then
                    'the proposedACL has been merged into the conflictingACL, where the
                    'conflicting acl is now the merged result.
                    sourceInterface.AccessRuleIn = dlgMerge.MergedACL
                End If
            End If
            End Using
        Else
            sourceInterface.AccessRuleIn = accessList
        End If
    End Sub

    ''' <summary>
    ''' Builds the inbound firewall list, which denies spoofed or special sources and then permits
    ''' everything else. Lines are matched top-down and the first match wins, so the final
    ''' permit-any must stay last or the denies above it would never be reached. Requires
    ''' m_outboundInterface to be set.
    ''' </summary>
    Private Function createFirewallInboundAcl() As AccessList
        Dim tmpACL As New AccessList

        Dim tmpACLl As AccessListLine

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "deny"
        tmpACLl.SourceIP = m_outboundInterface.IPAddress.Network
        tmpACLl.SourceWildcard = m_outboundInterface.IPAddress.WildCard
        tmpACLl.DestinationIP = "any"
        tmpACLl.Protocol = "ip"
        tmpACL.ACLLines.Add(tmpACLl)

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "deny"
        tmpACLl.SourceIP = "255.255.255.255"
        tmpACLl.DestinationIP = "any"
        tmpACLl.Protocol = "ip"
        tmpACL.ACLLines.Add(tmpACLl)

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "deny"
        tmpACLl.SourceIP = "127.0.0.0"
        tmpACLl.SourceWildcard = "0.255.255.255"
        tmpACLl.DestinationIP = "any"
        tmpACLl.Protocol = "ip"
        tmpACL.ACLLines.Add(tmpACLl)

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "permit"
        tmpACLl.SourceIP = "any"
        tmpACLl.DestinationIP = "any"
        tmpACLl.Protocol = "ip"

        tmpACL.ACLLines.Add(tmpACLl)

        Return tmpACL
    End Function

    ''' <summary>
    ''' Builds a default inspection policy with a fresh name and a fixed set of protocols checked.
    ''' Each call advances DEFAULT_POLICY_NUMBER, so if the counter is 5 the policy is named
    ''' sdm_in_5 and the next call produces sdm_in_6. The indexed lookups below depend on the list
    ''' order that Initialize sets up, and the comments name the protocols at those positions.
    ''' </summary>
    Private Function createFirewallInboundAppSecPolicy() As Policy
        Dim tmpPolicy As New Policy
        ' Initialize has to run before the protocol lists are indexed below.
        tmpPolicy.Initialize()
        tmpPolicy.Name = "sdm_in_" & DEFAULT_POLICY_NUMBER.ToString
        DEFAULT_POLICY_NUMBER += 1
        ' Select application protocols
        ' ICMP, SNMP
        tmpPolicy.ApplicationsAndProtocols.NetworkManagement(0).IsChecked = True
        ' DNS
        tmpPolicy.ApplicationsAndProtocols.NamingServices(1).IsChecked = True
        ' HTTPS, SSH
        tmpPolicy.ApplicationsAndProtocols.General(0).IsChecked = True
        tmpPolicy.ApplicationsAndProtocols.General(1).IsChecked = True
        ' IMAP4, POP3, SMTPS
        tmpPolicy.Email.Protocols(1).IsChecked = True
        tmpPolicy.Email.Protocols(3).IsChecked = True
        tmpPolicy.Email.Protocols(8).IsChecked = True
        ' HTTPS inspections
        tmpPolicy.Http.HTTPSInspectionIsChecked = True
        ' Instant messaging
        Dim app As SDMClasses.AppSec.Application, p2pApp As SDMClasses.AppSec.Application
        ' Every instant-messaging protocol in the list is checked, whatever the list holds.
        For Each app In tmpPolicy.IM.Protocols
            app.IsChecked = True
        Next
        ' Peer to Peer
        For Each p2pApp In tmpPolicy.P2P.Protocols
            p2pApp.IsChecked = True
        Next
        Return tmpPolicy
    End Function

    ''' <summary>
    ''' Builds the outbound firewall list from m_inboundInterface's addresses, so
    ''' updateCurrentInterfaces must have run first. Order matters under first-match evaluation. The
    ''' subnet deny comes first, then the three ICMP permits aimed at the inbound interface's own
    ''' IP, then the address-range denies, and finally a logged deny-all. Because of that last line,
    ''' anything not explicitly permitted is both dropped and recorded.
    ''' </summary>
    Private Function createFirewallOutboundAcl() As AccessList
        Dim tmpACL As New AccessList

        Dim tmpACLl As AccessListLine

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "deny"
        ' Denies sources in the inbound interface's subnet before the ICMP permits. Replies
        ' claiming such a source therefore stay blocked even when they are addressed to the
        ' interface.
        tmpACLl.SourceIP = m_inboundInterface.IPAddress.Network
        tmpACLl.SourceWildcard = m_inboundInterface.IPAddress.WildCard
        tmpACLl.DestinationIP = "any"
        tmpACLl.Protocol = "ip"
        tmpACL.ACLLines.Add(tmpACLl)

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "permit"
        tmpACLl.SourceIP = "any"
        ' Only replies addressed to the inbound interface's own IP are let through, not replies to
        ' hosts behind it.
        tmpACLl.DestinationIP = m_inboundInterface.IPAddress.IP
        tmpACLl.Protocol = "echo-reply"
        tmpACL.ACLLines.Add(tmpACLl)

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "permit"
        tmpACLl.SourceIP = "any"
        tmpACLl.DestinationIP = m_inboundInterface.IPAddress.IP
        tmpACLl.Protocol = "time-exceeded"
        tmpACL.ACLLines.Add(tmpACLl)

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "permit"
        tmpACLl.SourceIP = "any"
        tmpACLl.DestinationIP = m_inboundInterface.IPAddress.IP
        tmpACLl.Protocol = "unreachable"
        tmpACL.ACLLines.Add(tmpACLl)

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "deny"
        tmpACLl.SourceIP = "10.0.0.0"
        tmpACLl.SourceWildcard = "0.255.255.255"
        tmpACLl.DestinationIP = "any"
        tmpACLl.Protocol = "ip"
        tmpACL.ACLLines.Add(tmpACLl)

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "deny"
        tmpACLl.SourceIP = "172.16.0.0"
        tmpACLl.SourceWildcard = "0.15.255.255"
        tmpACLl.DestinationIP = "any"
        tmpACLl.Protocol = "ip"
        tmpACL.ACLLines.Add(tmpACLl)

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "deny"
        tmpACLl.SourceIP = "127.0.0.0"
        tmpACLl.SourceWildcard = "0.255.255.255"
        tmpACLl.DestinationIP = "any"
        tmpACLl.Protocol = "ip"
        tmpACL.ACLLines.Add(tmpACLl)

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "deny"
        tmpACLl.SourceIP = "255.255.255.255"
        tmpACLl.DestinationIP = "any"
        tmpACLl.Protocol = "ip"
        tmpACL.ACLLines.Add(tmpACLl)

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "deny"
        tmpACLl.SourceIP = "0.0.0.0"
        tmpACLl.DestinationIP = "any"
        tmpACLl.Protocol = "ip"
        tmpACL.ACLLines.Add(tmpACLl)

        tmpACLl = New AccessListLine
        tmpACLl.HandlePacket = "deny"
        tmpACLl.SourceIP = "any"
        tmpACLl.DestinationIP = "any"
        tmpACLl.Protocol = "ip"
        ' Logging is set on the catch-all deny so that every packet the list rejects through its
        ' final line is recorded.
        tmpACLl.IsLogged = True
        tmpACL.ACLLines.Add(tmpACLl)

        Return tmpACL
    End Function

    ''' <summary>
    ''' Treats the firewall as applied only when both interfaces carry a non-empty inbound access
    ''' rule and at least one of from's inbound policy or to's outbound policy is non-empty. "Empty"
    ''' means value-equal to a freshly constructed AccessList or Policy. For example, ACLs on both
    ''' sides with no policy anywhere returns False.
    ''' </summary>
    Private Function isFirewallApplied(ByVal boxFromInterface As InterfaceZ, _
    ByVal boxToInterface As InterfaceZ) As Boolean
        If boxFromInterface.AccessRuleIn.ValueEquals(New AccessList) OrElse _
        boxToInterface.AccessRuleIn.ValueEquals(New AccessList) OrElse _
        (boxFromInterface.AppSecPolicyIn.ValueEquals(New Policy) AndAlso _
        boxToInterface.AppSecPolicyOut.ValueEquals(New Policy)) Then
            'not both the...
            ' access rules are applied
            ' or application firewall defaults are not set
            Return False
        End If
        ' Reached only when both ACLs are present and at least one policy is set.
        Return True
    End Function

    ''' <summary>
    ''' Index 0 of each box is a placeholder prompt, so real interfaces start at index 1.
    ''' </summary>
    Private Sub populateFromAndTo(ByVal box_from As ComboBox, ByVal box_to As ComboBox)
        'This method is for loading entries into the combo boxes
        box_from.BeginUpdate()
        box_to.BeginUpdate()
        box_from.Items.Clear()
        box_to.Items.Clear()
        box_from.Items.Add("Select From an Interface")
        box_to.Items.Add("Select From an Interface")

        For Each tmpInterface As InterfaceZ In m_workingRouter.Interfaces
            If tmpInterface.IPAddress.IP <> "0.0.0.0" Then
                box_from.Items.Add(tmpInterface.Name)
                box_to.Items.Add(tmpInterface.Name)
            End If
        Next

        ' A count above 2 means at least two real interfaces exist, so two different ones are
        ' preselected. With fewer, both boxes stay on the placeholder.
        If box_from.Items.Count > 2 Then
            box_from.SelectedIndex = 1
            box_to.SelectedIndex = 2
        Else
            box_from.SelectedIndex = 0
            box_to.SelectedIndex = 0
        End If
        box_from.EndUpdate()
        box_to.EndUpdate()
    End Sub

    ''' <summary>
    ''' Swaps the two selections by index, which works because both boxes hold the same items in the
    ''' same order. The direction is reset to originating before the interfaces are recomputed.
    ''' </summary>
    Private Sub swapInterfaces()
        Dim tmpIndex As Integer = boxFrom.SelectedIndex
        boxFrom.SelectedIndex = boxTo.SelectedIndex
        boxTo.SelectedIndex = tmpIndex
        radOriginatingTraffic.Checked = True
        updateCurrentInterfaces()
    End Sub

    ''' <summary>
    ''' The event is raised in Finally, so the handlers run even when GetInterface or a null
    ''' SelectedItem throws. In that case they receive whatever the interface fields held before.
    ''' </summary>
    Private Sub updateCurrentInterfaces()
        Try
            Select Case m_trafficFlow
                Case TrafficFlow.Originating
                    m_inboundInterface = m_workingRouter.GetInterface(boxFrom.SelectedItem.ToString())
                    m_outboundInterface = m_workingRouter.GetInterface(boxTo.SelectedItem.ToString())
                Case TrafficFlow.Returning
                    m_inboundInterface = m_workingRouter.GetInterface(boxTo.SelectedItem.ToString())
                    m_outboundInterface = m_workingRouter.GetInterface(boxFrom.SelectedItem.ToString())
            End Select
        Catch ex As Exception
            Throw ex
        Finally
            RaiseEvent InterfacesChanged(m_inboundInterface, m_outboundInterface)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the "from" interface's inbound policy if it has one, otherwise the "to" interface's
    ''' outbound policy, otherwise nothing. It reads the combo boxes directly, so the result does
    ''' not depend on m_trafficFlow. m_currentPolicy is left Nothing when neither interface has a
    ''' policy.
    ''' </summary>
    Private Function updateDgvApplications() As Boolean Handles Me.InterfacesChanged
        Dim fromInterface As InterfaceZ
        Dim toInterface As InterfaceZ

        Try
            fromInterface = m_workingRouter.GetInterface(boxFrom.SelectedItem.ToString())
            toInterface = m_workingRouter.GetInterface(boxTo.SelectedItem.ToString())

            If Not fromInterface.AppSecPolicyIn.ValueEquals(New Policy) Then
                m_currentPolicy = fromInterface.AppSecPolicyIn
                bindAppSec.DataSource = m_currentPolicy.getCheckedApplications()
                lblInspectionRuleName.Text = m_currentPolicy.Name
            ElseIf Not toInterface.AppSecPolicyOut.ValueEquals(New Policy) Then
                m_currentPolicy = toInterface.AppSecPolicyOut
                bindAppSec.DataSource = m_currentPolicy.getCheckedApplications()
                lblInspectionRuleName.Text = m_currentPolicy.Name
            Else
                m_currentPolicy = Nothing
                bindAppSec.DataSource = Nothing
                lblInspectionRuleName.Text = ""
            End If
            
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Index 0 is the inbound entry because updateServicesComboBox adds it first. That entry shows
    ''' m_inboundInterface's AccessRuleIn, while any other index shows m_outboundInterface's
    ''' AccessRuleOut. An empty rule clears both the grid and the label.
    ''' </summary>
    Private Function updateDgvServices(ByVal direction As TrafficFlow) As Boolean
        Try
            If boxServicesInterfaceList.SelectedIndex = 0 Then
                'inbound
                If Not m_inboundInterface.AccessRuleIn.ValueEquals(New AccessList) Then
                    bindServices.DataSource = m_inboundInterface.AccessRuleIn.ACLLines
                    lblAccessRuleName.Text = m_inboundInterface.AccessRuleIn.Name
                Else
                    bindServices.DataSource = Nothing
                    lblAccessRuleName.Text = Nothing
                End If
            Else
                'outbound
                If Not m_outboundInterface.AccessRuleOut.ValueEquals(New AccessList) Then
                    bindServices.DataSource = m_outboundInterface.AccessRuleOut.ACLLines
                    lblAccessRuleName.Text = m_outboundInterface.AccessRuleOut.Name
                Else
                    bindServices.DataSource = Nothing
                    lblAccessRuleName.Text = Nothing
                End If
            End If
            

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Sets up to four arrow pictures, one per interface and direction. Each picture gets a
    ''' combined image when both an ACL and a policy exist, an ACL-only image, an inspection-only
    ''' image, or stays hidden. Right-pointing arrows are drawn normal for originating traffic and
    ''' left-pointing ones normal for returning traffic, with the rest faded. The direction comes
    ''' from radOriginatingTraffic.Checked, not m_trafficFlow.
    ''' </summary>
    Private Sub updateRouterArrowGraphics()
        'arrow pics:
        'acl_inspec_right_fade
        'acl_inspec_right_norm
        'acl_inspec_left_norm
        'acl_inspec_left_fade
        'acl_right_fade
        'acl_right_norm
        'acl_left_fade
        'acl_left_norm
        'inspec_right_norm
        'inspec_right_fade
        'inspec_left_fade
        'inspec_left_norm

        picInboundTo.Visible = False
        ' All four start hidden, so any interface side with neither a rule nor a policy shows no
        ' arrow.
        picInboundFrom.Visible = False
        picOutboundFrom.Visible = False
        picOutboundTo.Visible = False

        Dim tmpFromInter As InterfaceZ = m_workingRouter.GetInterface(boxFrom.SelectedItem.ToString)
        Dim tmpToInter As InterfaceZ = m_workingRouter.GetInterface(boxTo.SelectedItem.ToString)

        'inbound from
        If Not tmpFromInter.AccessRuleIn.ValueEquals(New AccessList) AndAlso _
        Not tmpFromInter.AppSecPolicyIn.ValueEquals(New Policy) Then
            'both appfw and acl
            If radOriginatingTraffic.Checked Then
                picInboundFrom.Image = My.Resources.acl_inspec_right_norm
            Else
                picInboundFrom.Image = My.Resources.acl_inspec_right_fade
            End If
            picInboundFrom.Visible = True
        ElseIf Not tmpFromInter.AccessRuleIn.ValueEquals(New AccessList) Then
            'just acl
            If radOriginatingTraffic.Checked Then
                picInboundFrom.Image = My.Resources.acl_right_norm
            Else
                picInboundFrom.Image = My.Resources.acl_right_fade
            End If
            picInboundFrom.Visible = True
        ElseIf Not tmpFromInter.AppSecPolicyIn.ValueEquals(New Policy) Then
            'just appfw
            If radOriginatingTraffic.Checked Then
                picInboundFrom.Image = My.Resources.inspec_right_norm
            Else
                picInboundFrom.Image = My.Resources.inspec_right_fade
            End If
            picInboundFrom.Visible = True
        End If

        'outbound to
        If Not tmpToInter.AccessRuleOut.ValueEquals(New AccessList) AndAlso _
        Not tmpToInter.AppSecPolicyOut.ValueEquals(New Policy) Then
            'both appfw and acl
            If radOriginatingTraffic.Checked Then
                picOutboundTo.Image = My.Resources.acl_inspec_right_norm
            Else
                picOutboundTo.Image = My.Resources.acl_inspec_right_fade
            End If
            picOutboundTo.Visible = True
        ElseIf Not tmpToInter.AccessRuleOut.ValueEquals(New AccessList) Then
            'just acl
            If radOriginatingTraffic.Checked Then
                picOutboundTo.Image = My.Resources.acl_right_norm
            Else
                picOutboundTo.Image = My.Resources.acl_right_fade
            End If
            picOutboundTo.Visible = True
        ElseIf Not tmpToInter.AppSecPolicyOut.ValueEquals(New Policy) Then
            'just appfw
            If radOriginatingTraffic.Checked Then
                picOutboundTo.Image = My.Resources.inspec_right_norm
            Else
                picOutboundTo.Image = My.Resources.inspec_right_fade
            End If
            picOutboundTo.Visible = True
        End If

        'outbound from
        If Not tmpFromInter.AccessRuleOut.ValueEquals(New AccessList) AndAlso _
        Not tmpFromInter.AppSecPolicyOut.ValueEquals(New Policy) Then
            'both appfw and acl
            If radOriginatingTraffic.Checked Then
                picOutboundFrom.Image = My.Resources.acl_inspec_left_fade
            Else
                picOutboundFrom.Image = My.Resources.acl_inspec_left_norm
            End If
            picOutboundFrom.Visible = True
        ElseIf Not tmpFromInter.AccessRuleOut.ValueEquals(New AccessList) Then
            'just acl
            If radOriginatingTraffic.Checked Then
                picOutboundFrom.Image = My.Resources.acl_left_fade
            Else
                picOutboundFrom.Image = My.Resources.acl_left_norm
            End If
            picOutboundFrom.Visible = True
        ElseIf Not tmpFromInter.AppSecPolicyOut.ValueEquals(New Policy) Then
            'just appfw
            If radOriginatingTraffic.Checked Then
                picOutboundFrom.Image = My.Resources.inspec_left_fade
            Else
                picOutboundFrom.Image = My.Resources.inspec_left_norm
            End If
            picOutboundFrom.Visible = True
        End If

        'inbound to
        If Not tmpToInter.AccessRuleIn.ValueEquals(New AccessList) AndAlso _
        Not tmpToInter.AppSecPolicyIn.ValueEquals(New Policy) Then
            'both appfw and acl
            If radOriginatingTraffic.Checked Then
                picInboundTo.Image = My.Resources.acl_inspec_left_fade
            Else
                picInboundTo.Image = My.Resources.acl_inspec_left_norm
            End If
            picInboundTo.Visible = True
        ElseIf Not tmpToInter.AccessRuleIn.ValueEquals(New AccessList) Then
            'just acl
            If radOriginatingTraffic.Checked Then
                picInboundTo.Image = My.Resources.acl_left_fade
            Else
                picInboundTo.Image = My.Resources.acl_left_norm
            End If
            picInboundTo.Visible = True
        ElseIf Not tmpToInter.AppSecPolicyIn.ValueEquals(New Policy) Then
            'just appfw
            If radOriginatingTraffic.Checked Then
                picInboundTo.Image = My.Resources.inspec_left_fade
            Else
                picInboundTo.Image = My.Resources.inspec_left_norm
            End If
            picInboundTo.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the direction images and labels, redraws the arrows, then chooses a brick or plain
    ''' router image from isFirewallApplied. The plain router image set in the first Select is
    ''' replaced if the firewall is found to be applied. Any m_trafficFlow value other than the two
    ''' enum members throws.
    ''' </summary>
    Private Function updateRouterGraphics() As Boolean Handles Me.InterfacesChanged
        Select Case m_trafficFlow
            Case TrafficFlow.Originating
                'originate traffic
                picTrafficFlow.Image = My.Resources.originating_traffic

                picRouter.Image = My.Resources.router_plain_originate
            Case TrafficFlow.Returning
                'return traffic
                picTrafficFlow.Image = My.Resources.returning_traffic

                picRouter.Image = My.Resources.router_plain_return
            Case Else
                Throw New Exception()
        End Select
        lblInterfaceFrom.Text = boxFrom.SelectedItem.ToString()
        lblInterfaceTo.Text = boxTo.SelectedItem.ToString()
        updateRouterArrowGraphics()

        If isFirewallApplied(m_workingRouter.GetInterface(boxFrom.SelectedItem.ToString), _
        m_workingRouter.GetInterface(boxTo.SelectedItem.ToString)) Then
            'Show Firewall
            Select Case m_trafficFlow
                Case TrafficFlow.Originating
                    picRouter.Image = My.Resources.router_brick_originate
                Case TrafficFlow.Returning
                    picRouter.Image = My.Resources.router_brick_return
            End Select
            ' The Tag records which router image is on show, "brick" or "normal".
            picRouter.Tag = "brick"
            lblFirewallStatus.Text = "IOS Firewall : Active from (" & lblInterfaceFrom.Text & ") to (" & lblInterfaceTo.Text & ")"
        Else
            Select Case m_trafficFlow
                Case TrafficFlow.Originating
                    picRouter.Image = My.Resources.router_plain_originate
                Case TrafficFlow.Returning
                    picRouter.Image = My.Resources.router_plain_return
            End Select
            picRouter.Tag = "normal"
            lblFirewallStatus.Text = "IOS Firewall : Inactive from (" & lblInterfaceFrom.Text & ") to (" & lblInterfaceTo.Text & ")"
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the list with the inbound interface first and selects it, so every interface change
    ''' resets the services grid to the inbound rule. It relies on m_inboundInterface and
    ''' m_outboundInterface being assigned, which updateCurrentInterfaces does before raising the
    ''' event.
    ''' </summary>
    Private Function updateServicesComboBox() As Boolean Handles Me.InterfacesChanged
        With boxServicesInterfaceList
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(m_inboundInterface.Name & " - inbound")
            .Items.Add(m_outboundInterface.Name & " - outbound")
            .SelectedIndex = 0
            .EndUpdate()
        End With
        updateDgvServices(m_trafficFlow)
    End Function
#End Region

End Class
End Namespace
