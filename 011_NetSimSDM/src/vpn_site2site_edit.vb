' Lists the router's static crypto maps as site-to-site VPNs in a grid and lets the user delete,
' mirror or test the selected one. On load, and whenever the form becomes visible, RefreshAll
' copies the router's maps into the working list TempVPNs and rebinds the grid to the rows that
' CreateDataSource builds from that list. Selecting a row sets SelectedVPN by row index into
' TempVPNs, so grid order must match list order. A delete runs BuildOutput, which turns the
' removal into commands and previews them through Delivery.ShowConfiguration. ChangeMyRouter is
' passed to that preview as a callback; it removes the map from the in-memory router model and
' copies TempVPNs back to it.
Option Explicit On
Imports SDMClasses

Public Class vpn_site2site_edit
    Implements IDelivery

    Private SelectedVPN As New CryptoStaticMap 'This object contains the selected VPN for Testing, Mirrors, Deleting
    Private TempVPNs As New List(Of CryptoStaticMap) 'This list holds the working copy of the VPNs
    ''' <summary>
    ''' Holds the command text of the most recent delete preview; BuildOutput empties and refills it
    ''' on each call before handing it to Delivery.ShowConfiguration.
    ''' </summary>
    Private GlobalCommandList As New List(Of String)

#Region "Main VPN Methods"

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshAll()
        ' RefreshAll is added to the shared RefreshFuncList, so it may be called from code outside
        ' this form, which is why it checks InvokeRequired.
        RefreshFuncList.Add(New RefreshFuncType(AddressOf RefreshAll))
    End Sub

    Private Sub vpn_site2site_edit_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible = True Then
            RefreshAll()
        End If
    End Sub

    Public Sub RefreshAll()
        ' When called from another thread, RefreshAll runs itself again on the form's thread
        ' through Invoke and returns, because the grid and buttons may only be changed on that
        ' thread.
        If Me.InvokeRequired Then
            Me.Invoke(New RefreshFuncType(AddressOf RefreshAll))
            Exit Sub
        End If
        LoadRealData()
        RefreshDataSource()
    End Sub

    Private Sub LoadRealData() Implements IDelivery.LoadRealData
        ' Emptied first so the working copy holds only the router's current maps. TempVPNs is the
        ' first argument here, while ChangeMyRouter passes the router list first to copy in the
        ' other direction.
        TempVPNs.Clear()
        CryptoStaticMap.CopyList(TempVPNs, SDMRouter.Crypto.CryptoStaticMaps)
    End Sub

    Private Sub RefreshDataSource()
        ' The old source is removed before rebinding, so the grid regenerates its columns from
        ' TempVPNView's properties; FormatColumns then finds those columns by property name.
        DataGridView2.DataSource = Nothing
        DataGridView2.DataSource = CreateDataSource(TempVPNs)
        SetButtonState()
        FormatColumns()
    End Sub

    Private Sub OrderDgvColumns()
        DataGridView2.AutoGenerateColumns = False
    End Sub

    Private Sub FormatColumns()
        ' Every column is looked up by a TempVPNView property name. If one lookup fails, the
        ' exception is swallowed and all formatting after it is skipped.
        Try
            DataGridView2.Columns("Status").DisplayIndex = 0
            DataGridView2.Columns("TheInterface").DisplayIndex = 1
            DataGridView2.Columns("Description").DisplayIndex = 2
            DataGridView2.Columns("IPSecPolicy").DisplayIndex = 3
            DataGridView2.Columns("SeqNo").DisplayIndex = 4
            DataGridView2.Columns("Peers").DisplayIndex = 5
            DataGridView2.Columns("TransformSet").DisplayIndex = 6
            DataGridView2.Columns("IPSecRule").DisplayIndex = 7
            DataGridView2.Columns("Type").DisplayIndex = 8

            DataGridView2.Columns("Status").MinimumWidth = 90
            DataGridView2.Columns("TheInterface").MinimumWidth = 110
            DataGridView2.Columns("TheInterface").HeaderText = "Interface"


            DataGridView2.Columns("Description").MinimumWidth = 140

            DataGridView2.Columns("IPSecPolicy").MinimumWidth = 90
            DataGridView2.Columns("IPSecPolicy").HeaderText = "IPSec Policy"

            DataGridView2.Columns("SeqNo").MinimumWidth = 50
            DataGridView2.Columns("SeqNo").HeaderText = "Seq No"

            DataGridView2.Columns("Peers").MinimumWidth = 90

            DataGridView2.Columns("TransformSet").MinimumWidth = 90
            DataGridView2.Columns("TransformSet").HeaderText = "Transform Set"

            DataGridView2.Columns("IPSecRule").MinimumWidth = 90
            DataGridView2.Columns("IPSecRule").HeaderText = "IPSec Rule"

            DataGridView2.Columns("Type").MinimumWidth = 90

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Display-only row type with one property per grid column, built by CreateDataSource from each
    ''' crypto map.
    ''' </summary>
    Private Class TempVPNView
        Private StatusObj As String
        Property Status() As String
            Get
                ' Any casing of "down", or no value at all, shows as "Down"; any other text shows
                ' as "Up". For example "DOWN" gives "Down" and "unknown" gives "Up".
                If StatusObj Is Nothing Then Return "Down"
                If StatusObj.ToLower = "down" Then
                    Return "Down"
                Else
                    Return "Up"
                End If
            End Get
            Set(ByVal value As String)
                StatusObj = value
            End Set
        End Property

        Private InterfaceObj As String
        Property TheInterface() As String
            Get
                Return InterfaceObj
            End Get
            Set(ByVal value As String)
                InterfaceObj = value
            End Set
        End Property

        Private DescriptionObj As String
        Property Description() As String
            Get
                Return DescriptionObj
            End Get
            Set(ByVal value As String)
                DescriptionObj = value
            End Set
        End Property

        Private IPSecPolicyObj As String
        Property IPSecPolicy() As String
            Get
                Return IPSecPolicyObj
            End Get
            Set(ByVal value As String)
                IPSecPolicyObj = value
            End Set
        End Property

        Private SeqNoObj As String
        Property SeqNo() As String
            Get
                Return SeqNoObj
            End Get
            Set(ByVal value As String)
                SeqNoObj = value
            End Set
        End Property

        Private PeersObj As String
        Property Peers() As String
            Get
                Return PeersObj
            End Get
            Set(ByVal value As String)
                PeersObj = value
            End Set
        End Property

        Private TransfromSetObj As String
        Property TransformSet() As String
            Get
                Return TransfromSetObj
            End Get
            Set(ByVal value As String)
                TransfromSetObj = value
            End Set
        End Property

        Private IPSecRuleObj As String
        Property IPSecRule() As String
            Get
                Return IPSecRuleObj
            End Get
            Set(ByVal value As String)
                IPSecRuleObj = value
            End Set
        End Property

        Private TypeObj As String
        Property Type() As String
            Get
                Return TypeObj
            End Get
            Set(ByVal value As String)
                TypeObj = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Builds one row per crypto map in list order, so row i always describes TempVPNs(i);
    ''' SelectionChanged depends on that match.
    ''' </summary>
    Private Function CreateDataSource(ByVal arrayList As List(Of CryptoStaticMap)) As List(Of TempVPNView)
        Dim returnList As New List(Of TempVPNView)

        For Each item As CryptoStaticMap In arrayList
            Dim temp As New TempVPNView

            Dim theinterface As InterfaceZ
            Dim idxtunnel As Integer
            theinterface = SDMRouter.GetInterface(item.TheInterface)
            'Sets the VPN Status for Display in the DataGridView
            For idxtunnel = 0 To SDMRouter.Interfaces.Count - 1
                ' Only a tunnel interface whose name matches the map's interface sets a status. Up
                ' needs both line and protocol status up, in any casing, so line up with protocol
                ' down shows Down. Maps on other interfaces never set Status, and the getter shows
                ' them as Down.
                If SDMRouter.Interfaces(idxtunnel).TypeName = "Tunnel" And item.TheInterface = SDMRouter.Interfaces(idxtunnel).Name Then
                    If LCase(SDMRouter.Interfaces(idxtunnel).LineStatus) = "up" And LCase(SDMRouter.Interfaces(idxtunnel).ProtocolStatus) = "up" Then
                        temp.Status = "Up"
                    Else
                        temp.Status = "Down"
                    End If
                End If
            Next

            ' A tunnel with a source is shown as both names joined, e.g. "Tunnel0 / Serial0". A
            ' tunnel without a source shows only its name, and any other interface shows the map's
            ' own interface text.
            If theinterface.Type IsNot Nothing Then
                If theinterface.Type.TypeName.ToLower = "tunnel" Then
                    Dim thistunnel As New Tunnel
                    thistunnel = CType(theinterface.Type, Tunnel)
                    If thistunnel.TunnelSource Is Nothing Then
                        temp.TheInterface = theinterface.Name
                    Else
                        temp.TheInterface = theinterface.Name & " / " & thistunnel.TunnelSource.Name
                    End If
                Else : temp.TheInterface = item.TheInterface
                End If
            Else : temp.TheInterface = item.TheInterface
            End If
            temp.Description = item.Description
            temp.IPSecPolicy = item.Name
            temp.SeqNo = item.Sequence.ToString

            temp.Peers = item.Peer

            ' Prefers the name of the linked transform set object and falls back to
            ' TransformSetText when there is no object or it has no name.
            If item.TransformSet IsNot Nothing Then
                If item.TransformSet.Name Is Nothing Then
                    temp.TransformSet = item.TransformSetText
                Else : temp.TransformSet = item.TransformSet.Name
                End If
            Else
                temp.TransformSet = item.TransformSetText
            End If
            temp.IPSecRule = item.MatchAddress.Name
            ' Every row is labelled Static because the rows come only from the router's static
            ' crypto map list.
            temp.Type = "Static"

            returnList.Add(temp)

        Next

        Return returnList

    End Function

    Private Sub DataGridView2_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs)
    End Sub

    Private Sub FormatHeaders()
        Try
            DataGridView2.Columns(1).HeaderText = "Interface"
            DataGridView2.Columns(3).HeaderText = "IPSec Policy"
            DataGridView2.Columns(4).HeaderText = "Seq No"
            DataGridView2.Columns(6).HeaderText = "Transform Set"
            DataGridView2.Columns(7).HeaderText = "IPSec Rule"

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The current row index picks the map from TempVPNs. If CurrentCell is Nothing, for example
    ''' while the grid rebinds, the exception is swallowed and SelectedVPN keeps its previous value.
    ''' </summary>
    Private Sub DataGridView2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.SelectionChanged
        Try
            If TempVPNs.Count > 0 Then
                Dim temp As Integer = DataGridView2.CurrentCell.RowIndex
                Me.SelectedVPN = TempVPNs(temp)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' RefreshAll reloads TempVPNs from the router after the preview. This drops the Remove that
    ''' BuildOutput made on the working copy, and the deleted map is gone only if ChangeMyRouter
    ''' ran.
    ''' </summary>
    Private Sub DeleteVPN()
        BuildOutput()
        RefreshAll()
    End Sub

    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete.Click
        If TempVPNs.Count > 0 Then
            DeleteVPN()
        End If
    End Sub

    Private Sub GenerateMirror_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Mirror.Click
        If TempVPNs.Count > 0 Then
            GenerateMirror.LoadForm(Me.SelectedVPN)
        End If
    End Sub

    Private Sub TestTunnel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Test.Click
        If TempVPNs.Count > 0 Then
            VPNTroubleshooting.LoadForm(Me.SelectedVPN)
            RefreshAll() 'Clears VPN status and non applicable fields
        End If
    End Sub

    Private Sub ClearConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        If TempVPNs.Count > 0 Then
        End If
    End Sub

    ''' <summary>
    ''' All four action buttons are enabled exactly when at least one VPN is listed.
    ''' </summary>
    Public Sub SetButtonState()
        Dim ButtonState As Boolean
        If TempVPNs.Count = 0 Then ButtonState = False Else ButtonState = True
        Button_Clear.Enabled = ButtonState
        Button_Delete.Enabled = ButtonState
        Button_Mirror.Enabled = ButtonState
        Button_Test.Enabled = ButtonState
    End Sub

#End Region

#Region "Protocol Builders"

    Public Function BuildOutput() As Boolean Implements IDelivery.BuildOutput

        Dim CommandList As New ArrayList

        Dim deleteVpn As New CryptoStaticMap
        Dim deleteInterface As InterfaceZ = Nothing
        Dim deleteTunnel As Tunnel
        Dim tunnelInt As InterfaceZ

        ' The interface is matched by name against SelectedVPN.TheInterface. If nothing matches,
        ' no commands are built and no preview is shown.
        For Idx As Integer = 0 To SDMRouter.Interfaces.Count - 1
            If SDMRouter.Interfaces(Idx).Name = SelectedVPN.TheInterface Then
                deleteInterface = SDMRouter.Interfaces(Idx)
                Exit For
            End If
        Next

        If Not deleteInterface Is Nothing Then
            ' For a tunnel the crypto map is removed from the tunnel source first and then from the
            ' tunnel itself; any other interface only loses its own. ChangeMyRouter later clears the
            ' same interfaces.
            If TypeOf deleteInterface.Type Is Tunnel Then
                deleteTunnel = CType(deleteInterface.Type, Tunnel) 'Cast the interface to a tunnel

                tunnelInt = deleteTunnel.TunnelSource

                CommandList.Add("interface " & tunnelInt.Name)
                CommandList.Add(" no crypto map " & SelectedVPN.Name)
                CommandList.Add(" exit")
            End If

            CommandList.Add("interface " & deleteInterface.Name)
            CommandList.Add(" no crypto map " & SelectedVPN.Name)
            CommandList.Add(" exit")

            ' Removing the map from the working list first lets GetCommands, called on a fresh
            ' empty map, compare the reduced list with the router's live list. Its output is
            ' appended after the interface commands, so the unbinding lines come first in the
            ' preview.
            TempVPNs.Remove(SelectedVPN)

            CommandList.AddRange(deleteVpn.GetCommands(TempVPNs, SDMRouter.Crypto.CryptoStaticMaps))

            ' Emptied so that commands from an earlier delete do not appear in this preview.
            GlobalCommandList.Clear()
            GlobalCommandList.AddRange(aTog(CommandList))

            ' ChangeMyRouter runs only if the previewed configuration is applied. Otherwise the
            ' router still holds the deleted policy, and DeleteVPN reloads it into TempVPNs.
            Delivery.ShowConfiguration(AddressOf ChangeMyRouter, GlobalCommandList)

        End If
    End Function

    ''' <summary>
    ''' Repeats the interface search from BuildOutput, so both methods act on the same interface
    ''' only while SelectedVPN is still the map chosen when the preview opened.
    ''' </summary>
    Public Function ChangeMyRouter() As Boolean Implements IDelivery.ChangeMyRouter
        Dim deleteInterface As InterfaceZ = Nothing
        Dim deleteTunnel As Tunnel
        Dim tunnelInt As InterfaceZ

        For Idx As Integer = 0 To SDMRouter.Interfaces.Count - 1
            If SDMRouter.Interfaces(Idx).Name = SelectedVPN.TheInterface Then
                deleteInterface = SDMRouter.Interfaces(Idx)
                Exit For
            End If
        Next

        If Not deleteInterface Is Nothing Then
            ' For a tunnel, the map is cleared from the tunnel source's CryptoMap and from the
            ' tunnel's AppliedCryptoMap, matching the two command blocks in BuildOutput. Any other
            ' interface only has its own CryptoMap cleared.
            If TypeOf deleteInterface.Type Is Tunnel Then
                deleteTunnel = CType(deleteInterface.Type, Tunnel) 'Cast the interface to a tunnel

                tunnelInt = deleteTunnel.TunnelSource

                tunnelInt.CryptoMap = Nothing
                deleteTunnel.AppliedCryptoMap = Nothing
            Else
                deleteInterface.CryptoMap = Nothing
            End If

            ' SelectedVPN stays Nothing until SelectionChanged assigns another row.
            SelectedVPN = Nothing

            ' Writes the working list, which no longer holds the deleted map, back into the router
            ' model; the RefreshAll in DeleteVPN then reads the reduced list back into the grid.
            CryptoStaticMap.CopyList(SDMRouter.Crypto.CryptoStaticMaps, TempVPNs)
        End If
    End Function

#End Region

End Class
