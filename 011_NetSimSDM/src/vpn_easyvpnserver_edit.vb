''' <summary>
''' Shows Easy VPN server crypto maps in a grid and keeps the action buttons in step with it. Load
''' draws the grid once and adds RefreshAll to the shared refresh list so other code can redraw it
''' from any thread. Each redraw turns TempVPNs into display rows, rebinds them, labels and sizes
''' the columns, then sets the buttons by whether any maps exist.
''' </summary>
Public Class vpn_easyvpnserver_edit

    Private SelectedVPN As SDMClasses.CryptoStaticMap
    ''' <summary>
    ''' Source for the grid; it starts empty, so until maps are added the grid has no rows and
    ''' Delete, Edit, Restrict and Test stay disabled.
    ''' </summary>
    Private TempVPNs As New List(Of SDMClasses.CryptoStaticMap)

    Public Sub RefreshAll()
        ' Calls from other threads are re-posted to the UI thread through Invoke, and the early
        ' exit keeps the redraw from running twice.
        If Me.InvokeRequired Then
            Me.Invoke(New GlobalFunctions.RefreshFuncType(AddressOf RefreshAll))
            Exit Sub
        End If
        RefreshDGV()

    End Sub

    Private Sub vpn_easyvpnserver_edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshAll()
        GlobalFunctions.RefreshFuncList.Add(New GlobalFunctions.RefreshFuncType(AddressOf RefreshAll))
    End Sub


    Private Sub Button_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add.Click

    End Sub

    Private Sub Button_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Edit.Click


    End Sub

    Private Sub Button_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete.Click


    End Sub

    Private Sub Button_Restrict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Restrict.Click

    End Sub

    Private Sub Button_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Test.Click

    End Sub

    Public Sub ChangeButtonStates()
        Dim AreThereItems As Boolean
        AreThereItems = Not (TempVPNs.Count = 0)
        Button_Delete.Enabled = AreThereItems
        Button_Edit.Enabled = AreThereItems
        Button_Restrict.Enabled = AreThereItems
        Button_Test.Enabled = AreThereItems
    End Sub

#Region "DGV"
    Private Sub RefreshDGV()
        ' Clearing DataSource first makes the grid rebuild its rows and columns even when a list
        ' of the same type is bound again.
        DataGridView2.DataSource = Nothing
        DataGridView2.DataSource = CreateSource(TempVPNs)
        FormatHeaders()
        ChangeButtonStates()
    End Sub
    Private Function CreateSource(ByVal VPNList As List(Of SDMClasses.CryptoStaticMap)) As List(Of CryptoDGV)
        Dim List As New List(Of CryptoDGV)
        For Each _Map As SDMClasses.CryptoStaticMap In VPNList
            Dim dgv As New CryptoDGV
            dgv.Name = _Map.Name
            dgv.TheInterface = _Map.TheInterface
            ' Both authentication columns show empty text for every map.
            dgv.GroupAuth = ""
            dgv.UserAuth = ""
            dgv.ModeConfiguration = _Map.Type
            List.Add(dgv)
        Next
        Return List
    End Function
    Private Class CryptoDGV
        Public Property Name As String
        Public Property TheInterface As String
        Public Property GroupAuth As String
        Public Property UserAuth As String
        Public Property ModeConfiguration As String
    End Class
    Private Sub FormatHeaders()
        ' If a named column is missing, the exception is swallowed and the header and width
        ' settings after it are skipped.
        Try
            DataGridView2.Columns("TheInterface").HeaderText = "Interface"
            DataGridView2.Columns("UserAuth").HeaderText = "User Authentication"
            DataGridView2.Columns("GroupAuth").HeaderText = "Group Authentication"
            DataGridView2.Columns("ModeConfiguration").HeaderText = "Mode Configuration"
            DataGridView2.Columns(0).MinimumWidth = 90
            DataGridView2.Columns(1).MinimumWidth = 90
            DataGridView2.Columns("GroupAuth").MinimumWidth = 120
            DataGridView2.Columns("UserAuth").MinimumWidth = 120
            DataGridView2.Columns("ModeConfiguration").MinimumWidth = 120
        Catch ex As Exception
        End Try
    End Sub
#End Region
   
End Class
