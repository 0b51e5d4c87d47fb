' Shows the router's crypto map setup in three grids: one row per distinct policy name, one row
' per static map entry and one row per dynamic map entry. When the control loads, and each time it
' becomes visible, it takes the static and dynamic lists from GlobalFunctions.SDMRouter.Crypto and
' stores them. It then rebuilds each grid by copying the entries into small row classes and
' binding the result as DataSource. Header text and widths are set after each binding, because the
' grid creates its columns from the row class property names.
Imports SDMClasses

Public Class vpn_ipsecpolicies

    ''' <summary>
    ''' The parameterized RefreshControl swaps both fields to the caller's lists by reference; the
    ''' parameterless overload rebuilds all three grids from whatever the fields hold at that
    ''' moment.
    ''' </summary>
    Private StaticMapSource As List(Of CryptoStaticMap) = New List(Of CryptoStaticMap)
    Private DynamicMapSource As List(Of CryptoDynamicMap) = New List(Of CryptoDynamicMap)


    Private Sub vpn_ipsecpolicies_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshControl(GlobalFunctions.SDMRouter.Crypto.CryptoStaticMaps, GlobalFunctions.SDMRouter.Crypto.CryptoDynamicMaps)
    End Sub

    Private Sub vpn_ipsecpolicies_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Rebuilding on every show lets changes made elsewhere to the router's crypto maps appear
        ' without recreating the control.
        If Me.Visible Then RefreshControl(GlobalFunctions.SDMRouter.Crypto.CryptoStaticMaps, GlobalFunctions.SDMRouter.Crypto.CryptoDynamicMaps)
    End Sub

    Public Sub RefreshControl()
        RefreshIPSecSource()
        RefreshStaticSource()
        RefreshDynamicSource()
    End Sub

    Public Sub RefreshControl(staticSourceList As List(Of CryptoStaticMap), dynamicSourceList As List(Of CryptoDynamicMap))
        StaticMapSource = staticSourceList
        DynamicMapSource = dynamicSourceList
        RefreshControl()
    End Sub

    Private Sub RefreshIPSecSource()
        DataGridView_IPSecPolicies.DataSource = CreateIPSecSource(StaticMapSource, DynamicMapSource)
    End Sub

    ''' <summary>
    ''' Static names are added first, then dynamic names, and a name already in the list is skipped.
    ''' A static map and a dynamic map both named "VPN" therefore give one row, and every row is
    ''' typed "IKE".
    ''' </summary>
    Private Function CreateIPSecSource(staticSoureList As List(Of CryptoStaticMap), dynamicSourceList As List(Of CryptoDynamicMap)) As List(Of IPSecPoliciesDGV)
        Dim NewList As New List(Of IPSecPoliciesDGV)
        For Each SM As CryptoStaticMap In staticSoureList
            If (CheckForName(SM.Name, NewList) = False) Then
                Dim DGVEntry As New IPSecPoliciesDGV
                DGVEntry.Name = SM.Name
                DGVEntry.Type = "IKE"
                NewList.Add(DGVEntry)
            End If
        Next
        For Each DM As CryptoDynamicMap In dynamicSourceList
            If (CheckForName(DM.Name, NewList) = False) Then
                Dim DGVEntry As New IPSecPoliciesDGV
                DGVEntry.Name = DM.Name
                DGVEntry.Type = "IKE"
                NewList.Add(DGVEntry)
            End If
        Next
        Return NewList
    End Function

    ''' <summary>
    ''' Uses a linear, case-sensitive String.Equals scan. A Nothing name returns False, so every map
    ''' without a name gets its own blank-named row.
    ''' </summary>
    Private Function CheckForName(theName As String, searchList As List(Of IPSecPoliciesDGV)) As Boolean
        If (theName Is Nothing) Then Return False
        For Each Entry As IPSecPoliciesDGV In searchList
            If (theName.Equals(Entry.Name) = True) Then Return True
        Next
        Return False
    End Function

    Private Sub RefreshStaticSource()
        DataGridView_StaticMaps.DataSource = CreateStaticSource(StaticMapSource)
        FormatStaticColumnHeaders()
    End Sub

    ''' <summary>
    ''' Unlike the policy list, entries are not merged here: two sequences of one map, such as 10
    ''' and 20, give two rows.
    ''' </summary>
    Private Function CreateStaticSource(sourceList As List(Of CryptoStaticMap)) As List(Of StaticMapsDGV)
        Dim NewList As New List(Of StaticMapsDGV)
        For Each CSM As CryptoStaticMap In sourceList
            Dim DGVEntry As New StaticMapsDGV
            DGVEntry.Name = CSM.Name
            DGVEntry.SeqNo = CSM.Sequence.ToString
            DGVEntry.Peers = CSM.Peer
            ' Uses the linked transform set's name, falling back to TransformSetText when there is
            ' no linked object or its name is Nothing.
            If (CSM.TransformSet IsNot Nothing) Then
                If (CSM.TransformSet.Name Is Nothing) Then
                    DGVEntry.TransformSet = CSM.TransformSetText
                Else
                    DGVEntry.TransformSet = CSM.TransformSet.Name
                End If
            Else
                DGVEntry.TransformSet = CSM.TransformSetText
            End If
            ' With no linked match address, IPSecRule stays Nothing and shows as an empty cell;
            ' Pfs is always blank.
            If (CSM.MatchAddress IsNot Nothing) Then
                DGVEntry.IPSecRule = CSM.MatchAddress.Name
            End If
            DGVEntry.Pfs = ""
            NewList.Add(DGVEntry)
        Next
        Return NewList
    End Function

    ''' <summary>
    ''' Columns are found by StaticMapsDGV property names. If a property is renamed, the lookup
    ''' returns Nothing and throws, the Catch swallows it, and the settings after that line are not
    ''' applied.
    ''' </summary>
    Private Sub FormatStaticColumnHeaders()
        Try
            DataGridView_StaticMaps.Columns("SeqNo").HeaderText = "Seq No."
            DataGridView_StaticMaps.Columns("TransformSet").HeaderText = "Transform Set"
            DataGridView_StaticMaps.Columns("IPSecRule").HeaderText = "IPSec Rule"
            DataGridView_StaticMaps.Columns("Pfs").HeaderText = "PFS"
            DataGridView_StaticMaps.Columns("SeqNo").MinimumWidth = 60
            DataGridView_StaticMaps.Columns("SeqNo").Width = 60
        Catch ex As Exception
            ' Do nothing, formatting failed but the table still displays correctly.
        End Try
    End Sub

    Private Sub RefreshDynamicSource()
        DataGridView_DynamicMaps.DataSource = CreateDynamicSource(DynamicMapSource)
        FormatDynamicColumnHeaders()
    End Sub

    ''' <summary>
    ''' Name comes from DynamicMapName.Name when the map's own Name is Nothing, and stays blank if
    ''' both are missing. Type is never filled, so its column shows empty.
    ''' </summary>
    Private Function CreateDynamicSource(sourceList As List(Of CryptoDynamicMap)) As List(Of DynamicMapsDGV)
        Dim NewList As New List(Of DynamicMapsDGV)
        For Each CDM As CryptoDynamicMap In sourceList
            Dim DGVEntry As New DynamicMapsDGV
            If (CDM.Name Is Nothing) Then
                If (CDM.DynamicMapName IsNot Nothing) Then
                    DGVEntry.Name = CDM.DynamicMapName.Name
                End If
            Else
                DGVEntry.Name = CDM.Name
            End If
            DGVEntry.SeqNo = CDM.Sequence.ToString
            NewList.Add(DGVEntry)
        Next
        Return NewList
    End Function

    ''' <summary>
    ''' Relies on the DynamicMapsDGV property names, just as the static header formatting relies on
    ''' StaticMapsDGV.
    ''' </summary>
    Private Sub FormatDynamicColumnHeaders()
        Try
            DataGridView_DynamicMaps.Columns("Name").HeaderText = "Dynamic Crypto Map Set Name"
            DataGridView_DynamicMaps.Columns("SeqNo").HeaderText = "Seq No."
            DataGridView_DynamicMaps.Columns("Name").MinimumWidth = 200
            DataGridView_DynamicMaps.Columns("Name").Width = 300
        Catch ex As Exception
            ' Do nothing, formatting failed but the table still displays correctly.
        End Try
    End Sub

    ''' <summary>
    ''' Grid row shapes: each public property becomes a bound column, and the formatting methods
    ''' look columns up by these property names.
    ''' </summary>
    Public Class IPSecPoliciesDGV
        Public Property Name As String
        Public Property Type As String
    End Class

    Public Class StaticMapsDGV
        Public Property Name As String
        Public Property SeqNo As String
        Public Property Peers As String
        Public Property TransformSet As String
        Public Property IPSecRule As String
        Public Property Pfs As String
    End Class

    Public Class DynamicMapsDGV
        Public Property Name As String
        Public Property SeqNo As String
        Public Property Type As String
    End Class

End Class
