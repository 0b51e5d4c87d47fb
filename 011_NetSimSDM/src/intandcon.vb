''' <summary>
''' Hosts a create-connection control and an edit-connection control in one task panel and switches
''' between them. On load both go into a shared list that is added to the panel, and the create
''' control is shown first. Each button click calls LoadTab, which sets the two button images,
''' records the chosen control in CurrentUC and asks GlobalFunctions to show it from the list.
''' </summary>
Public Class intandcon

    Dim CreateConnection As New intandcon_create
    Dim EditConnection As New intandcon_edit
    Dim CurrentUC As UserControl
    Dim MyControlsList As New Generic.List(Of UserControl)

    Private Sub intandcon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TaskLabel.Text = "Interfaces and Connections"
        TaskPicture.Image = My.Resources.intandconsm
        MyControlsList.Add(CreateConnection)
        MyControlsList.Add(EditConnection)

        ' Both controls must already be in MyControlsList, since the list is what gets added to
        ' the panel.
        GlobalFunctions.AddNewControls(MyControlsList, UserControl_TabTable1.Task_Panel, 0, 0)

        CurrentUC = CreateConnection
        'load default control
        GlobalFunctions.LoadControl(CurrentUC, MyControlsList)

    End Sub
    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_EditConnection.Click, Button_CreateConnection.Click
        Dim tempButton As Button = CType(sender, Button)

        ' Any button whose name differs from the create button's falls through to the edit tab.
        If tempButton.Name = Button_CreateConnection.Name Then
            LoadTab(CreateConnection)
        Else
            LoadTab(EditConnection)
        End If

    End Sub

    Private Sub LoadTab(ByVal theUserControl As UserControl)

        ' The match is by Name, so any other control takes the edit branch.
        If theUserControl.Name = CreateConnection.Name Then
            Button_CreateConnection.BackgroundImage = My.Resources.intandcon_createconnection_down
            Button_EditConnection.BackgroundImage = My.Resources.intandcon_editconnection_norm
            CurrentUC = CreateConnection
        Else
            Button_CreateConnection.BackgroundImage = My.Resources.intandcon_createconnection_norm
            Button_EditConnection.BackgroundImage = My.Resources.intandcon_editconnection_down
            CurrentUC = EditConnection
        End If

        'load default control
        GlobalFunctions.LoadControl(CurrentUC, MyControlsList)
    End Sub

End Class
