' Builds a text guide for configuring the remote peer of a crypto map and shows it in a dialog
' that can also save it. LoadForm stores the map, then BuildOutput fills TempCommands in order:
' IKE policy, transform set, ACL, pre-shared key and crypto map entry. Only after that does
' ShowDialog raise the Load handler, which copies the list into the textbox. CurrentPeer is set in
' BuildOutput and read by both the crypto map lines and the Load handler.
Imports SDMClasses

Public Class GenerateMirror
    Private CurrentVPN As CryptoStaticMap
    Private TempCommands As New ArrayList
    Private CurrentPeer As String

    '
    ' Description - Show dialog and start building the content of the textbox
    Public Sub LoadForm(ByVal theVPN As CryptoStaticMap)
        Me.CurrentVPN = theVPN
        ' The order matters: BuildOutput reads CurrentVPN throughout and must finish before
        ' ShowDialog raises the Load handler that displays TempCommands.
        BuildOutput()
        Me.ShowDialog()
    End Sub

    '
    ' Description - Call the getcommands method for each type of crypto object
    Public Sub BuildOutput()
        TempCommands.Add("The mirror configuration should only be used as a guide when configuring the peer.")
        TempCommands.Add("The following configuration MUST NOT be directly applied to the peer device.")
        TempCommands.Add("")

        'Build the commands for each object

        With Me.CurrentVPN.IKEPolicy
            TempCommands.AddRange(.GetCommands(Me.CurrentVPN.IKEPolicy, New List(Of IKEPolicy)))
        End With

        With Me.CurrentVPN.TransformSet
            TempCommands.AddRange(.GetCommands(New List(Of TransformSet)))
        End With

        TempCommands.AddRange(AddACLCommands())

        '
        'CyptoMapCommands
        '===========================================================================================

        'assign an interface object to the variable 

        Dim aInterface As InterfaceZ
        ' The map's interface name is resolved to an interface object. A null Type is handled as a
        ' VTI interface, and a Type named "tunnel" in any letter case as a GRE tunnel.
        aInterface = SDMRouter.GetInterface(CurrentVPN.TheInterface)

        'test to see if an interface type exists (and is not null)
        If aInterface.Type IsNot Nothing Then

            'Test to see if the type is GRE tunnel
            If aInterface.Type.TypeName.ToLower = "tunnel" Then

                'Assign a tunnel object type to the variable aTunnel
                Dim aTunnel As New Tunnel
                aTunnel = aInterface.Type

                ' The peer's "set peer" must point back at this router, so for a GRE tunnel it is
                ' the local tunnel source address.
                Me.CurrentPeer = aTunnel.TunnelSource.IPAddress.IP

                Dim aKey As IKEKey
                ' The key is found by the tunnel destination but written against the tunnel
                ' source, because on the peer this router's source is the remote address. If no
                ' key matches, no key line is emitted.
                aKey = IKEKey.GetKeyByAddress(aTunnel.TunnelDestination.IP, SDMRouter.Crypto.IKEKeys)
                If aKey IsNot Nothing Then
                    TempCommands.Add("crypto isakmp key " & aKey.Key & " address " & aTunnel.TunnelSource.IPAddress.IP)
                End If
            End If


        Else  'this is the test for VTI tunnels

            Me.CurrentPeer = aInterface.IPAddress.IP

            Dim aKey As IKEKey
            ' Here the key is looked up by the map's peer address and mirrored onto this
            ' interface's own address.
            aKey = IKEKey.GetKeyByAddress(Me.CurrentVPN.Peer, SDMRouter.Crypto.IKEKeys)
            If aKey IsNot Nothing Then
                TempCommands.Add("crypto isakmp key " & aKey.Key & " address " & aInterface.IPAddress.IP)
            End If
        End If

        ' The map and ACL names are fixed, so "match address SDM_1" always refers to the list
        ' built by AddACLCommands.
        TempCommands.Add("crypto map " & "SDM_CMAP_1 " & "1 ipsec-isakmp")
        TempCommands.Add(" description Apply the crypto map on the peer router's interface having IP address " & Me.CurrentVPN.Peer & " that connects to this router.")
        TempCommands.Add(" set transform-set " & Me.CurrentVPN.TransformSet.Name)
        TempCommands.Add(" set peer " & Me.CurrentPeer)
        TempCommands.Add(" match address SDM_1")
        TempCommands.Add(" exit")


    End Sub
    Private Function AddACLCommands() As ArrayList
        Dim newArray As New ArrayList

        Dim aInterface As InterfaceZ

        aInterface = SDMRouter.GetInterface(CurrentVPN.TheInterface)

        If aInterface.Type IsNot Nothing Then

            'if a gre tunnel interface then take into account multiple source ip addresses
            If aInterface.Type.TypeName.ToLower = "tunnel" Then
                Dim aTunnel As New Tunnel
                aTunnel = aInterface.Type

                newArray.Add("ip access-list extended SDM_1")
                newArray.Add(" remark SDM_ACL category=4")

                newArray.Add(" permit gre host " & aTunnel.TunnelDestination.IP & " host " & aTunnel.TunnelSource.IPAddress.IP)

                newArray.Add(" exit")


            End If

        Else

            newArray.Add("ip access-list extended SDM_1")
            newArray.Add(" remark SDM_ACL category=4")
            newArray.Add(" remark IPSec Rule")
            ' If ACLLines(2) is missing or throws, the exception is swallowed and the list keeps
            ' only its header, remarks and exit.
            Try
                newArray.Add(" permit ip " & CurrentVPN.MatchAddress.ACLLines(2).DestinationIP _
                             & " " & CurrentVPN.MatchAddress.ACLLines(2).DestinationWildcard _
                             & " " & CurrentVPN.MatchAddress.ACLLines(2).SourceIP _
                             & " " & CurrentVPN.MatchAddress.ACLLines(2).SourceWildcard)
            Catch ex As Exception

            End Try

            newArray.Add(" exit")
        End If

        Return newArray
    End Function
    Private Sub GenerateMirror_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' BuildOutput only appends, so without this clear, reopening the same instance through
        ' LoadForm would repeat every command.
        TempCommands.Clear()
    End Sub

    Private Sub GenerateMirror_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.netsim

        ' The combo box only ever holds the single peer chosen in BuildOutput.
        Me.ComboBox1.Items.Add(Me.CurrentPeer)
        Me.ComboBox1.SelectedItem = Me.CurrentPeer

        'fill in the text box
        Me.TextBox1.Text = Nothing
        Try
            If Me.TempCommands.Count > 0 Then

                For Each aCommand As String In Me.TempCommands


                    Me.TextBox1.Text &= aCommand & vbCrLf
                Next
            End If

        Catch ex As Exception

        End Try

    End Sub

    'ok button
    '=================================
    Private Sub Ok_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button.Click
        Me.Close()
    End Sub

    'help button
    '============
    Private Sub Help_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_Button.Click
        GlobalFunctions.SDMHelp()
    End Sub

    'save button
    '============
    Private Sub Save_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_Button.Click
        Dim mySaveAs As SaveAs = New SaveAs

        If mySaveAs.SaveFileDialog.ShowDialog() = DialogResult.OK Then
            Try
                ' The saved text is built from TempCommands rather than the textbox. It is passed
                ' through GlobalFunctions.aTog and Delivery.FilterOutKeyTag, then joined into one
                ' string.
                SaveAs.SaveTextToFile(GlobalFunctions.ConvertArrayListToString(Delivery.FilterOutKeyTag(GlobalFunctions.aTog(Me.TempCommands))), mySaveAs.SaveFileDialog.FileName, "")
            Catch ex As Exception
                MessageBox.Show("Error: Could not save the content to file.")
            End Try
        End If
    End Sub

End Class
