''' <summary>
''' Builds the Additional Tasks pane. It registers four task user controls in MySearchTree under
''' "AddTasks" with display labels, then places all of them in Panel2 at x 197 and raises RP first.
''' A tree selection compares the node text against those same labels and brings the matching
''' control forward.
''' </summary>
Public Class addtasks
    Inherits BaseTask

    Dim currentTask As UserControl

    Public RP As New addtasks_rp
    Public RPLogging As New addtasks_rp_logging
    Public Dhcp As New addtasks_dhcp
    Public DhcpPools As New addtasks_dhcppools
    Private Sub addtasks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim targetPanel As Panel = Panel2


        ' --------------------------------------
        ' Adds the various tasks to the GlobalFunctions
        ' node collection.
        ' --------------------------------------
        MySearchTree.addNode(RP, "RP", "AddTasks", "Router Properties")
        MySearchTree.addNode(RPLogging, "RPLogging", "AddTasks", "Logging")
        MySearchTree.addNode(Dhcp, "Dhcp", "AddTasks", "DHCP")
        MySearchTree.addNode(DhcpPools, "DhcpPools", "AddTasks", "DHCP Pools")


        ' --------------------------------------
        ' Sets up some aesthetics on the addTasks pane
        ' --------------------------------------
        TaskPicture.Image = My.Resources.addtaskssm
        TaskLabel.Text = "Additional Tasks"

        'Add all the User Controls to the Task Window
        AddNewControl(RP, targetPanel, 197, 9)
        AddNewControl(RPLogging, targetPanel, 197, 9)
        AddNewControl(Dhcp, targetPanel, 197, 0)
        AddNewControl(DhcpPools, targetPanel, 197, 9)

        ' All controls share one position, so only the control brought to the front is visible.
        currentTask = RP
        currentTask.BringToFront()

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' --------------------------------------
        ' Brings the correct task to the front.
        ' --------------------------------------
        If e.Node.Text = "Logging" Then
            currentTask = RPLogging
        ElseIf e.Node.Text = "Router Properties" Then
            currentTask = RP
        ElseIf e.Node.Text = "DHCP" Then
            currentTask = Dhcp
        ElseIf e.Node.Text = "DHCP Pools" Then
            currentTask = DhcpPools
        End If

        currentTask.BringToFront()
    End Sub

    Sub RefreshAll()
        ' Of the four controls, only RP is refreshed.
        RP.RefreshData()
    End Sub
End Class
