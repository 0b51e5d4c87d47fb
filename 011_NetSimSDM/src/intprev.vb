''' <summary>
''' The Intrusion Prevention task: the Create IPS page (which launches the IPS rule wizard) and the
''' Edit IPS page (IPS policies, global settings, signatures) on two tabs, as intandcon hosts its
''' pages.
''' </summary>
Public Class intprev
    Inherits BaseTask

    ''' <summary>
    ''' The two pages are created once and reused each time a tab is switched.
    ''' </summary>
    Dim CreateIPS As New intprev_create
    Dim EditIPS As New intprev_edit
    ''' <summary>
    ''' Passed to GlobalFunctions with each page change, along with the page to show.
    ''' </summary>
    Dim MyControlsList As New List(Of UserControl)
    Friend WithEvents Button_CreateIPS As New Button
    Friend WithEvents Button_EditIPS As New Button
    Friend UserControl_TabTable1 As New UserControl_TabTable

    ''' <summary>
    ''' The panel fills the task and is brought to the front, so it covers the base layout. The tab
    ''' table is anchored on all sides and resizes with it.
    ''' </summary>
    Public Sub New()
        Dim Panel1 As New Panel
        Panel1.BackColor = Color.FromArgb(212, 208, 200)
        Panel1.SetBounds(0, 20, 781, 596)
        Panel1.Dock = DockStyle.Fill
        Button_CreateIPS.SetBounds(12, 14, 120, 23)
        Button_CreateIPS.Text = "Create IPS"
        ' The starting images show Create IPS pressed, which matches the page that Load shows
        ' first.
        Button_CreateIPS.BackgroundImage = My.Resources.intprev_create_down
        Button_EditIPS.SetBounds(130, 14, 120, 23)
        Button_EditIPS.Text = "Edit IPS"
        Button_EditIPS.BackgroundImage = My.Resources.intprev_edit_up
        UserControl_TabTable1.SetBounds(12, 35, 757, 549)
        UserControl_TabTable1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Panel1.Controls.AddRange(New Control() {Button_EditIPS, Button_CreateIPS, UserControl_TabTable1})
        Controls.Add(Panel1)
        Panel1.BringToFront()
    End Sub

    Private Sub intprev_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TaskLabel.Text = "Intrusion Prevention"
        TaskPicture.Image = My.Resources.intropreventionsm
        ' Both pages are registered in the search tree under "intprev".
        MySearchTree.addNode(CreateIPS, "intprev_create", "intprev", "Create IPS")
        MySearchTree.addNode(EditIPS, "intprev_edit", "intprev", "Edit IPS")
        MyControlsList.Add(CreateIPS)
        MyControlsList.Add(EditIPS)
        ' Both pages are added to the tab panel once; the Create page is then shown first.
        GlobalFunctions.AddNewControls(MyControlsList, UserControl_TabTable1.Task_Panel, 0, 0)
        GlobalFunctions.LoadControl(CreateIPS, MyControlsList)
    End Sub

    ''' <summary>
    ''' One handler serves both buttons. The clicked one gets the pressed image, the other the
    ''' raised one, and its page is shown.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CreateIPS.Click, Button_EditIPS.Click
        If sender Is Button_CreateIPS Then
            Button_CreateIPS.BackgroundImage = My.Resources.intprev_create_down
            Button_EditIPS.BackgroundImage = My.Resources.intprev_edit_up
            GlobalFunctions.LoadControl(CreateIPS, MyControlsList)
        Else
            Button_CreateIPS.BackgroundImage = My.Resources.intprev_create_up
            Button_EditIPS.BackgroundImage = My.Resources.intprev_edit_down
            GlobalFunctions.LoadControl(EditIPS, MyControlsList)
        End If
    End Sub

End Class
