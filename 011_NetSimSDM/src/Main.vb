''' <summary>
''' The main window. It loads the router from the simulator through DataGateway, and shows one
''' task page (a BaseTask) at a time: the task bar on the left has a button per task area, the
''' toolbar reloads the router, saves the delivered commands, searches the pages and opens help.
''' </summary>
Public Class Main
    Inherits System.Windows.Forms.Form

    Public Shared DataGateway As New IPCGateway

    Friend ToolBar As New ToolStrip
    Friend SearchBox As New TextBox
    Private SidePanel As New Panel
    Private TaskBar As New FlowLayoutPanel
    Friend WithEvents SearchResults As New ListBox
    Private TaskPanel As New Panel

    Friend AddTasksPage As New addtasks
    Friend VpnPage As New vpn
    Friend IntAndConPage As New intandcon
    Friend IntPrevPage As New intprev
    Friend QosPage As New qosconfig
    Friend RoutingPage As New routing
    Friend FirewallPage As New Configure.FirewallAndAcl.ucMain

    ''' <summary>
    ''' The router is loaded before the first window creates its pages, so they open with it.
    ''' </summary>
    Shared Sub New()
        Try
            DataGateway.LoadRouter()
        Catch ex As Exception
            MessageBox.Show("The simulator could not be reached at " & My.Settings.SimulatorHost & ":" & My.Settings.SimulatorPort & ". " & ex.Message)
        End Try
    End Sub

    Public Sub New()
        Text = My.Resources.ApplicationTitle
        Icon = My.Resources.netsim
        ClientSize = New Size(897, 641)

        ToolBar.Items.Add("Refresh", My.Resources.refresh, AddressOf Refresh_Click)
        ToolBar.Items.Add("Save", My.Resources.save, AddressOf Save_Click)
        ToolBar.Items.Add("Search", My.Resources.search, AddressOf Search_Click)
        ToolBar.Items.Add("Help", My.Resources.help, AddressOf Help_Click)
        SidePanel.Dock = DockStyle.Left
        SidePanel.Width = 116
        TaskBar.Dock = DockStyle.Fill
        TaskBar.AutoScroll = True
        SearchResults.Dock = DockStyle.Bottom
        SearchResults.Height = 120
        SearchResults.FormattingEnabled = True
        SidePanel.Controls.Add(TaskBar)
        SearchBox.Dock = DockStyle.Bottom
        SidePanel.Controls.Add(SearchBox)
        SidePanel.Controls.Add(SearchResults)
        TaskPanel.Dock = DockStyle.Fill
        Controls.Add(TaskPanel)
        Controls.Add(SidePanel)
        Controls.Add(ToolBar)

        ' One line per task area: its page, its search-tree node, its task-bar caption and icon,
        ' and the page's refresh method if it has one.
        AddTask(AddTasksPage, "AddTasks", "Additional Tasks", My.Resources.addtasks, AddressOf AddTasksPage.RefreshAll)
        AddTask(IntAndConPage, "intandcon", "Interfaces and Connections", My.Resources.intandcon)
        AddTask(IntPrevPage, "intprev", "Intrusion Prevention", My.Resources.intprev)
        AddTask(QosPage, "qos", "Quality of Service", My.Resources.qos, AddressOf QosPage.RefreshAll)
        AddTask(RoutingPage, "routing", "Routing", My.Resources.routing, AddressOf RoutingPage.RefreshAll)
        AddTask(FirewallPage, "Firewall", "Firewall and ACL", My.Resources.firewallandacl)
        AddTask(VpnPage, "vpn", "VPN", My.Resources.vpn, AddressOf VpnPage.RefreshAll)
    End Sub

    Private Sub AddTask(ByVal page As BaseTask, ByVal nodeName As String, ByVal caption As String, ByVal image As Image, Optional ByVal refresh As RefreshFuncType = Nothing)
        MySearchTree.addNode(page, nodeName, "root", caption)
        If refresh IsNot Nothing Then RefreshFuncList.Add(refresh)
        AddNewControl(page, TaskPanel, 0, 0)
        Dim taskButton As New Button
        taskButton.Text = caption
        taskButton.Image = image
        taskButton.TextImageRelation = TextImageRelation.ImageAboveText
        taskButton.Size = New Size(104, 56)
        AddHandler taskButton.Click, Sub() LoadControl(page)
        TaskBar.Controls.Add(taskButton)
    End Sub

    Private Sub Refresh_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DataGateway.RequestRouter()
        Catch ex As Exception
            MessageBox.Show("The simulator could not be reached. " & ex.Message)
        End Try
    End Sub

    Private Sub Save_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim mySaveFile As New SaveAs
        If mySaveFile.SaveFileDialog.ShowDialog() = DialogResult.OK Then
            SaveAs.SaveTextToFile(ConvertArrayListToString(DataGateway.SentCommands), mySaveFile.SaveFileDialog.FileName)
        End If
    End Sub

    Private Sub Search_Click(ByVal sender As Object, ByVal e As EventArgs)
        SearchResults.Items.Clear()
        For Each found As String In MySearchTree.searchNodeInfo(SearchBox.Text)
            SearchResults.Items.Add(found)
        Next
    End Sub

    ''' <summary>
    ''' Each result is "index_description"; the list shows the page's path instead.
    ''' </summary>
    Private Sub SearchResults_Format(ByVal sender As Object, ByVal e As ListControlConvertEventArgs) Handles SearchResults.Format
        e.Value = MySearchTree.BuildSearchString(CInt(CStr(e.ListItem).Split("_"c)(0)))
    End Sub

    Private Sub SearchResults_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SearchResults.SelectedIndexChanged
        If SearchResults.SelectedItem IsNot Nothing Then
            MySearchTree.loadNode(CInt(CStr(SearchResults.SelectedItem).Split("_"c)(0)))
        End If
    End Sub

    Private Sub Help_Click(ByVal sender As Object, ByVal e As EventArgs)
        SDMHelp()
    End Sub

End Class
