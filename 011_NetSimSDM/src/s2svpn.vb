Imports SDMClasses
Public Class s2svpn
    Inherits BaseWizard
    Implements IDelivery

    ''' <summary>
    ''' Shared fields holding the peer and authentication choices that IsValidData, BuildOutput and
    ''' ChangeMyRouter read; PeerType is compared with "static" and AuthType with "pre-shared" or
    ''' "digital", and any other value takes the non-static or no-key path.
    ''' </summary>
    Public Shared SelectedInterface As String
    Public Shared PeerType As String
    Public Shared StaticIP As String
    Public Shared AuthType As String
    Public Shared PreSharedKey As String
    Public Shared RePreSharedKey As String


    ''' <summary>
    ''' The five wizard pages are added to MyUserControls in Load in this order, and home is the
    ''' first one shown.
    ''' </summary>
    Dim home As New s2svpn_home
    Dim conn As New s2svpn_conn
    Dim ikeprop As New s2svpn_ikeprop
    Dim transset As New s2svpn_trans
    Dim traffic As New s2svpn_traffic

    ''' <summary>
    ''' Filled in BuildOutput and then assigned to the interface in ChangeMyRouter, so BuildOutput
    ''' has to run first for the interface to receive a populated map.
    ''' </summary>
    Dim NewCryptoMap As New CryptoStaticMap


    ''' <summary>
    ''' Working lists: LoadRealData fills them from SDMRouter, BuildOutput extends or replaces
    ''' entries, ChangeMyRouter hands them back to the router lists, and FormClosed empties them.
    ''' </summary>
    Public Shared TempIKEs As New List(Of IKEPolicy)
    Public Shared SelectedIKE As New IKEPolicy
    Public Shared TempTransformSets As New List(Of TransformSet)
    Public Shared SelectedTransformSet As New TransformSet
    Public Shared TempCryptoMaps As New List(Of CryptoStaticMap)
    Public Shared TempACLs As New List(Of AccessList)
    ''' <summary>
    ''' Both addresses supply IP and WildCard to the generated ACL lines, and SubnetMask is checked
    ''' on the traffic page.
    ''' </summary>
    Public Shared TrafficOriginates As New IPAddress
    Public Shared TrafficDestination As New IPAddress

    Private Sub s2svpn_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The lists are Shared and LoadRealData appends without clearing, so without this every
        ' router entry would appear twice the next time the wizard opens.
        TempIKEs.Clear()
        TempTransformSets.Clear()
        TempCryptoMaps.Clear()
        TempACLs.Clear()
    End Sub
    Private Sub s2svpn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the temp lists before any page is added or shown.
        Me.LoadRealData()

        'Setup Controls
        Me.MyUserControls.Add(home)
        Me.MyUserControls.Add(conn)
        Me.MyUserControls.Add(ikeprop)
        Me.MyUserControls.Add(transset)
        Me.MyUserControls.Add(traffic)

        NetSimSDM.GlobalFunctions.AddNewControls(Me.MyUserControls, Me.Panel_Wizard, 0, 0)
        ' IsValidData chooses its checks by the Name of CurrentUC, so this starts validation on
        ' the home page, which has no checks.
        Me.CurrentUC = home
        NetSimSDM.GlobalFunctions.LoadControl(Me.CurrentUC)
    End Sub

    ''' <summary>
    ''' Builds the CLI text in GlobalCommandList in this order: the crypto ACL, an optional entry at
    ''' the top of the interface's inbound ACL, the transform set, the IKE policy, the isakmp key,
    ''' the crypto map and the interface binding. The router model itself is left to ChangeMyRouter.
    ''' </summary>
    Public Overrides Function BuildOutput() As Boolean Implements NetSimSDM.IDelivery.BuildOutput

        'Add an ACL for the VPN
        'Store the number or name
        'Set the Traffic To Be Encrypted to that list
        '   - Get the IP Addresses
        '   - Get the Wildcards
        Dim aclNumber As Integer = AccessList.GetNextACLNumber(GlobalFunctions.SDMRouter.AccessLists)


        Dim NewACL As New AccessList
        Dim NewACLLine As AccessListLine
        Dim newACLList As New ArrayList
        Dim existingACL As AccessList

        'create new access list commands
        NewACL.Number = aclNumber
        ' Two remark lines are added with no text set here, followed by the permit line that
        ' defines the traffic to encrypt.
        NewACLLine = New AccessListLine
        NewACLLine.HandlePacket = "remark"
        NewACL.ACLLines.Add(NewACLLine)

        NewACLLine = New AccessListLine
        NewACLLine.HandlePacket = "remark"
        NewACL.ACLLines.Add(NewACLLine)

        ' A single permit ip line from the originating network to the destination network; this
        ' same ACL becomes the crypto map's MatchAddress.
        NewACLLine = New AccessListLine
        NewACLLine.HandlePacket = "permit"
        NewACLLine.Protocol = "ip"
        NewACLLine.SourceIP = Me.TrafficOriginates.IP
        NewACLLine.SourceWildcard = Me.TrafficOriginates.WildCard
        NewACLLine.DestinationIP = Me.TrafficDestination.IP
        NewACLLine.DestinationWildcard = Me.TrafficDestination.WildCard
        NewACL.ACLLines.Add(NewACLLine)
        ' It is added to TempACLs before GetCommands runs, so GetCommands sees it alongside the
        ' router's ACLs.
        Me.TempACLs.Add(NewACL)
        newACLList = NewACL.GetCommands(Me.TempACLs, GlobalFunctions.SDMRouter.AccessLists)
        Me.GlobalCommandList.AddRange(GlobalFunctions.aTog(newACLList))
        newACLList.Clear()

        'Add an ACE for the VPN.  First look for an existing ACL on the interface.  If one exists, add an ACE at the beginning
        Dim selectedInt As InterfaceZ = GlobalFunctions.SDMRouter.GetInterface(Me.SelectedInterface)
        Try
            ' A Number above zero is taken to mean an inbound ACL is already applied.
            If selectedInt.AccessRuleIn.Number > 0 Then
                'We have an existing ACL, add an ACE.
                existingACL = selectedInt.AccessRuleIn
                ' A new list is built instead of editing existingACL, so the existing ACL is not
                ' modified here; the copy takes its place in TempACLs.
                Dim existingACLCopy As New AccessList
                Dim existingACLLineCopy As New AccessListLine
                existingACLCopy.Number = existingACL.Number
                existingACLCopy.ExtendedName = existingACL.ExtendedName
                existingACLCopy.ACLType = existingACL.ACLType

                'Add our new ipsec entry
                existingACLLineCopy.HandlePacket = "remark"
                existingACLCopy.ACLLines.Add(existingACLLineCopy)
                existingACLLineCopy = New AccessListLine
                existingACLLineCopy.HandlePacket = "remark"
                existingACLCopy.ACLLines.Add(existingACLLineCopy)
                existingACLLineCopy = New AccessListLine
                existingACLLineCopy.HandlePacket = "remark"
                existingACLCopy.ACLLines.Add(existingACLLineCopy)
                existingACLLineCopy = New AccessListLine
                existingACLLineCopy.HandlePacket = "permit"
                existingACLLineCopy.Protocol = "ip"
                ' Uses the same source and destination as the crypto ACL.
                existingACLLineCopy.DestinationIP = Me.TrafficDestination.IP
                existingACLLineCopy.DestinationWildcard = Me.TrafficDestination.WildCard
                existingACLLineCopy.SourceIP = Me.TrafficOriginates.IP
                existingACLLineCopy.SourceWildcard = Me.TrafficOriginates.WildCard
                existingACLCopy.ACLLines.Add(existingACLLineCopy)

                'Copy the old lines into the new acl copy
                Dim i As Integer
                Dim tempACL As AccessListLine
                For i = 0 To existingACL.ACLLines.Count - 1
                    tempACL = existingACL.ACLLines.Item(i)
                    ' VB treats Nothing and "" as equal in string comparison, so lines whose full
                    ' command is empty are dropped as well as those that return Nothing.
                    If tempACL.getFullCommand <> Nothing Then
                        existingACLLineCopy = New AccessListLine
                        existingACLLineCopy.Copy(tempACL)
                        existingACLCopy.ACLLines.Add(existingACLLineCopy)
                    End If
                Next

                'Now add the entire list to the array to return
                Me.TempACLs(Me.TempACLs.IndexOf(existingACL)) = existingACLCopy
                newACLList = existingACLCopy.GetCommands(existingACLCopy, SDMRouter.AccessLists)
                Me.GlobalCommandList.AddRange(aTog(newACLList))
                newACLList.Clear()
            End If
        Catch ex As Exception

        End Try

        'We have already created end point addressing for the tunnel.

        'Add the trans set - In this wizard, only one is created.
        newACLList = Me.SelectedTransformSet.GetCommands(Me.TempTransformSets, SDMRouter.Crypto.TransformSets)
        Me.GlobalCommandList.AddRange(aTog(newACLList))
        newACLList.Clear()
        'Add the ike 'CLI' - In this wizard, only one is created. 
        newACLList = Me.SelectedIKE.GetCommands(Me.TempIKEs, SDMRouter.Crypto.IKEPolicies)
        Me.GlobalCommandList.AddRange(aTog(newACLList))
        newACLList.Clear()

        'Add the ike key if needed - note.  This is for Peer Authentication, not IKE Crypto
        If Me.AuthType = "pre-shared" Then
            If Me.PeerType = "static" Then
                Me.GlobalCommandList.Add("crypto isakmp key [Key]" & Me.PreSharedKey & "[/Key] address " & Me.StaticIP)
            Else
                Me.GlobalCommandList.Add("crypto isakmp key [Key]" & Me.PreSharedKey & "[/Key] address " & "0.0.0.0")
            End If
        End If

        'Add the CryptoMap as the return for this calc

        Dim mapSequence As Integer = CryptoStaticMap.GetNextSequenceNumber(GlobalFunctions.SDMRouter.Crypto.CryptoStaticMaps)
        Dim mapName As String = "SDM_CMAP_" & mapSequence
        Me.NewCryptoMap.Name = mapName
        Me.NewCryptoMap.Sequence = mapSequence
        Me.NewCryptoMap.IKEPolicy = Me.SelectedIKE
        Me.NewCryptoMap.TransformSet = Me.SelectedTransformSet
        ' The match address is the new crypto ACL, not the interface ACL edited above.
        Me.NewCryptoMap.MatchAddress = NewACL
        Me.NewCryptoMap.TheInterface = Me.SelectedInterface
        ' For a non-static peer, neither Description nor Peer is set.
        If Me.PeerType = "static" Then
            Me.NewCryptoMap.Description = "Tunnel to " & Me.StaticIP
            Me.NewCryptoMap.Peer = Me.StaticIP
        End If
        Me.TempCryptoMaps.Add(Me.NewCryptoMap)
        newACLList = Me.NewCryptoMap.GetCommands(Me.NewCryptoMap, SDMRouter.Crypto.CryptoStaticMaps)
        Me.GlobalCommandList.AddRange(aTog(newACLList))
        newACLList.Clear()

        'Apply the newly created cryptomap to the interface
        newACLList.Add("interface " & Me.SelectedInterface)
        newACLList.Add(" no crypto map")
        newACLList.Add(" crypto map " & mapName)
        newACLList.Add(" exit")
        Me.GlobalCommandList.AddRange(aTog(newACLList))
        newACLList.Clear()

    End Function

    ''' <summary>
    ''' Writes the wizard's result into SDMRouter. Each CopyList call pairs a router list with its
    ''' temp list, the IKE key is added directly for pre-shared authentication, and the interface
    ''' receives the NewCryptoMap built in BuildOutput.
    ''' </summary>
    Public Overrides Function ChangeMyRouter() As Boolean Implements NetSimSDM.IDelivery.ChangeMyRouter

        TransformSet.CopyList(SDMRouter.Crypto.TransformSets, Me.TempTransformSets)
        IKEPolicy.CopyList(SDMRouter.Crypto.IKEPolicies, Me.TempIKEs)
        AccessList.CopyList(GlobalFunctions.SDMRouter.AccessLists, Me.TempACLs)
        ' The key object is always built, but it is only added to the router when AuthType is
        ' "pre-shared".
        Dim myIkeKey As New IKEKey
        myIkeKey.Key = Me.PreSharedKey
        If Me.PeerType = "static" Then
            myIkeKey.IPAddress = Me.StaticIP
        Else
            myIkeKey.IPAddress = "0.0.0.0"
        End If
        If Me.AuthType = "pre-shared" Then
            GlobalFunctions.SDMRouter.Crypto.IKEKeys.Add(myIkeKey)
        End If
        CryptoStaticMap.CopyList(SDMRouter.Crypto.CryptoStaticMaps, Me.TempCryptoMaps)

        ' GetInterface finds the interface object, and IndexOf locates it in Interfaces so that
        ' its CryptoMap can be set.
        SDMRouter.Interfaces(SDMRouter.Interfaces.IndexOf(SDMRouter.GetInterface(Me.SelectedInterface))).CryptoMap = Me.NewCryptoMap

        ' The wizard closes once the delivery has returned (a Close while Delivery is on top does
        ' nothing under Mono); FormClosed then clears the shared temp lists read above.
        Me.DialogResult = DialogResult.OK

    End Function

    ''' <summary>
    ''' Appends every IKE policy, transform set, crypto map and ACL from the router to the matching
    ''' temp list without clearing first, so it relies on FormClosed having emptied the lists.
    ''' </summary>
    Public Sub LoadRealData() Implements NetSimSDM.IDelivery.LoadRealData

        Dim myIkePol As New IKEPolicy
        For Each myIkePol In SDMRouter.Crypto.IKEPolicies
            Me.TempIKEs.Add(myIkePol)
        Next

        Dim myTS As New TransformSet
        For Each myTS In SDMRouter.Crypto.TransformSets
            Me.TempTransformSets.Add(myTS)
        Next

        Dim myCrypto As New CryptoStaticMap
        For Each myCrypto In SDMRouter.Crypto.CryptoStaticMaps
            Me.TempCryptoMaps.Add(myCrypto)
        Next

        Dim myACL As New AccessList
        For Each myACL In SDMRouter.AccessLists
            Me.TempACLs.Add(myACL)
        Next

    End Sub

    ''' <summary>
    ''' Runs only the checks for the page currently shown. It returns Nothing when the data is
    ''' acceptable, a message when it is not, or "ALERT-GO" or "ALERT-STOP" after asking the user
    ''' about IKE priorities.
    ''' </summary>
    Public Overrides Function IsValidData() As String
        If Me.CurrentUC.Name = "s2svpn_conn" Then
            'Check for a valid IP Address or Hostname
            If Me.PeerType = "static" Then
                Dim myIPAddress As New IPAddress
                ' SetIP returns False for text it cannot parse as an address.
                If myIPAddress.SetIP(Me.StaticIP) = False Then
                    Return "Please enter a valid IP address for the remote device for this vpn connection."
                End If
            End If

            'If we are using the pre-shared keys, check for the length and matching passwords.
            If Me.AuthType = "pre-shared" Then
                ' The match is tested before emptiness, so an empty key with an empty confirmation
                ' passes this check and is caught by the next one.
                If Me.PreSharedKey <> Me.RePreSharedKey Then
                    Return "Confirmation does not match the pre-shared key entered."
                End If

                If Me.PreSharedKey = "" Then
                    Return "Please enter a pre-shared key."
                End If
            End If


        End If

        'Check the Traffic Flow
        If Me.CurrentUC.Name = "s2svpn_traffic" Then
            Dim myIPAddress As New IPAddress
            If myIPAddress.SetIP(Me.TrafficOriginates.IP) = False Or myIPAddress.IP = "0.0.0.0" Then
                Return "Please specify a valid source IP address."
            End If
            If myIPAddress.SetIP(Me.TrafficDestination.IP) = False Or myIPAddress.IP = "0.0.0.0" Then
                Return "Please specify a valid destination IP address."
            End If
            ' The masks are validated separately from the addresses.
            If IPAddress.IsSubnetValid(Me.TrafficOriginates.SubnetMask) = False Then
                Return "Please specify a valid source network mask."
            End If
            If IPAddress.IsSubnetValid(Me.TrafficDestination.SubnetMask) = False Then
                Return "Please specify a valid destination networkmask."
            End If
        End If

        If Me.CurrentUC.Name = "s2svpn_ikeprop" Then
            ' And is not short-circuiting, so DoesRsaSigExist runs for every auth type, but its
            ' result only matters when AuthType is "digital".
            If Me.AuthType = "digital" And IKEPolicy.DoesRsaSigExist(Me.TempIKEs) = False Then
                Return "You have selected Digital Certificates for authentication. You should" & vbCrLf & _
                    "select at least one IKE policy with RSA_SIG as authentication. click on" & vbCrLf & _
                    "Add button to create a new IKE Policy."
            End If

            ' Reached only when an RSA_SIG policy exists but, by CheckRsaSigPriority, a pre-shared
            ' policy has higher priority.
            If Me.AuthType = "digital" And IKEPolicy.CheckRsaSigPriority(Me.TempIKEs) = False Then
                Dim msgBuilder As New System.Text.StringBuilder
                msgBuilder.Append("You have selected Digital Certificates as the authentication method." & vbCrLf)
                msgBuilder.Append("However, there is an IKE policy with a 'higher priority' and Pre-Shared Key" & vbCrLf)
                msgBuilder.Append("as the authentication. It is recommended that you edit and lower the" & vbCrLf)
                msgBuilder.Append("priority of the IKE policy which has Pre-Shared Key as authentication." & vbCrLf & vbCrLf)
                msgBuilder.Append("If you wish to edit the policy Yes or click No to continue.")

                ' No lets the wizard continue with "ALERT-GO"; Yes returns "ALERT-STOP" so the
                ' user can edit the policy.
                If MessageBox.Show(msgBuilder.ToString, "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    Return "ALERT-GO"
                Else

                    Return "ALERT-STOP"
                End If

            End If
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' A fixed name for this wizard, returned for BaseWizard's exit message.
    ''' </summary>
    Public Overrides ReadOnly Property ExitMessage() As String
        Get
            Return "Site-to-Site VPN"
        End Get
    End Property

End Class
