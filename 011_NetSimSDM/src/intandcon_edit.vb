' Shows the router's interfaces in a list grid, shows details for the selected one, lets the user
' flip its protocol status between Up and Down, and switches between a summary layout and a
' details layout. LoadMe fills the list and selects the first interface. A click on the list
' replaces CurrentInterface, and the status button acts on whichever interface that field holds.
' ViewState records the active layout, and the hover and leave handlers read it to choose between
' the pressed and the plain image sets.
Imports SDMClasses
Public Class intandcon_edit
    Private CurrentButton As Button
    ''' <summary>
    ''' Shared by every handler; it stays Nothing until LoadMe finds an interface or the user clicks
    ''' one, which is why the status handlers check it first.
    ''' </summary>
    Private CurrentInterface As InterfaceZ
    Private SummaryDisplaying As Boolean = False
#Region "Form Level Enums"
    ''' <summary>
    ''' Starts as Summary, the enum's zero value, until ChangeView is first called.
    ''' </summary>
    Private ViewState As eInterfaceView
    Private Enum eInterfaceView
        Summary
        Details
    End Enum
#End Region

#Region "Form Events"
    Private Sub intandcon_edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadMe()
        ' Registering LoadMe lets it be run again later through RefreshFuncList, and LoadMe
        ' marshals itself onto the UI thread when needed.
        RefreshFuncList.Add(New RefreshFuncType(AddressOf LoadMe))
    End Sub


#Region "Custom Events"
    Private Sub DgV_InterfaceList1_InterfaceClicked(ByVal interfaceName As String) Handles DgV_InterfaceList1.InterfaceClicked
        ' If the lookup returns Nothing, the previous selection, label and details grid are left
        ' as they were.
        CurrentInterface = SDMRouter.GetInterface(interfaceName)
        If CurrentInterface IsNot Nothing Then
            Label_InterfaceName.Text = "Details about Interface: " & CurrentInterface.Name
            DgV_InterfaceDetails1.RefreshSource(CurrentInterface)
            ChangeStatusButton()
        End If
    End Sub

#End Region
#Region "Button Events"
    Private Sub Button_ChangeStatus_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_ChangeStatus.MouseEnter
        ' Does nothing until CurrentInterface is set. This picks the hover image for whichever action a
        ' click would take.
        If CurrentInterface Is Nothing Then Exit Sub
        ' The comparison ignores case, so "Up" and "UP" both count as up; any other value,
        ' including an empty status, selects the enable image.
        If CurrentInterface.ProtocolStatus.ToLower = "up" Then
            Button_ChangeStatus.BackgroundImage = My.Resources.intandcon_disable_hover
        Else
            Button_ChangeStatus.BackgroundImage = My.Resources.intandcon_enable_hover
        End If
    End Sub


    Private Sub Button_ChangeStatus_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_ChangeStatus.MouseLeave
        If CurrentInterface Is Nothing Then Exit Sub
        ' Puts back the normal image matching the interface's current status.
        ChangeStatusButton()
    End Sub
    Private Sub Button_Summary_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_Summary.MouseDown
        Button_Summary.BackgroundImage = My.Resources.intandcon_summary_down
    End Sub


    ''' <summary>
    ''' Handling both MouseHover and MouseEnter only sets the same image twice.
    ''' </summary>
    Private Sub Button_Summary_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Summary.MouseHover, Button_Summary.MouseEnter
        ChangeSummaryButtonEvent("Enter")
    End Sub


    Private Sub Button_Summary_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Summary.MouseLeave
        ChangeSummaryButtonEvent("Leave")
    End Sub

    ''' <summary>
    ''' Always sets the pressed-highlight image, whatever the current view.
    ''' </summary>
    Private Sub Button_Details_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_Details.MouseUp
        Button_Details.BackgroundImage = My.Resources.intandcon_details_down_highlight
    End Sub

    Private Sub Button_Details_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_Details.MouseDown
        Button_Details.BackgroundImage = My.Resources.intandcon_details_down
    End Sub

    Private Sub Button_Details_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Details.MouseHover, Button_Details.MouseEnter
        ChangeDetailsButtonEvent("Enter")
    End Sub

    Private Sub Button_Details_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Details.MouseLeave
        ChangeDetailsButtonEvent("Leave")
    End Sub
    Private Sub Button_ChangeStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ChangeStatus.Click
        If CurrentInterface Is Nothing Then Exit Sub
        SwitchInterfaceStatus(CurrentInterface)
        ' The list is refreshed so its status column shows the flipped value; the button image
        ' changes when the pointer leaves and ChangeStatusButton runs.
        DgV_InterfaceList1.RefreshSource()
    End Sub


    Private Sub Button_Summary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Summary.Click
        ChangeView(eInterfaceView.Summary)
    End Sub
    Private Sub Button_Summary_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_Summary.MouseUp
        Button_Summary.BackgroundImage = My.Resources.intandcon_summary_down_highlight
    End Sub

    Private Sub Button_Details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Details.Click
        ChangeView(eInterfaceView.Details)
    End Sub
#End Region

#End Region


#Region "Sub Routines"
    Public Sub LoadMe()

        ' Invoke reruns LoadMe on the form's thread and waits, so the Else branch always touches
        ' controls from the right thread.
        If Me.InvokeRequired Then
            Me.Invoke(New RefreshFuncType(AddressOf LoadMe))
        Else


            ' In release builds the status button is disabled, so Click never reaches
            ' SwitchInterfaceStatus.
            If ReleaseBuild Then
                Button_ChangeStatus.Enabled = False
            End If


            DgV_InterfaceList1.InterfaceList = SDMRouter.Interfaces
            DgV_InterfaceList1.RefreshSource()

            ' With, say, three interfaces, the name in row 0 is looked up and becomes current;
            ' with none, CurrentInterface keeps whatever it held.
            If DgV_InterfaceList1.InterfaceList.Count > 0 Then
                CurrentInterface = SDMRouter.GetInterface(DgV_InterfaceList1.InterfaceName(0))
                Label_InterfaceName.Text = "Details about Interface: " & CurrentInterface.Name
                DgV_InterfaceDetails1.RefreshSource(CurrentInterface)
                ChangeStatusButton()
            End If
        End If
    End Sub

    Private Sub ChangeView(ByVal pChangeViewTo As eInterfaceView)
        ' ViewState is set first so later hover and leave events pick images for the new view;
        ' Summary collapses Panel2 and hides the name label.
        ViewState = pChangeViewTo
        If pChangeViewTo = eInterfaceView.Details Then
            Button_Details.BackgroundImage = My.Resources.intandcon_details_down
            Button_Summary.BackgroundImage = My.Resources.intandcon_summary_norm
            SplitContainer1.Panel2Collapsed = False
            Label_InterfaceName.Visible = True
        Else
            Button_Details.BackgroundImage = My.Resources.intandcon_details_norm
            Button_Summary.BackgroundImage = My.Resources.intandcon_summary_down
            SplitContainer1.Panel2Collapsed = True
            Label_InterfaceName.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Two inputs select one of four images: in Summary view, Enter gives down_highlight; in
    ''' Details view, Leave gives summary_norm. Any eventName other than "Enter" counts as Leave.
    ''' </summary>
    Private Sub ChangeSummaryButtonEvent(ByVal eventName As String)
        If ViewState = eInterfaceView.Summary Then
            If eventName = "Enter" Then
                Button_Summary.BackgroundImage = My.Resources.intandcon_summary_down_highlight
            Else
                Button_Summary.BackgroundImage = My.Resources.intandcon_summary_down
            End If
        Else
            If eventName = "Enter" Then
                Button_Summary.BackgroundImage = My.Resources.intandcon_summary_hover
            Else
                Button_Summary.BackgroundImage = My.Resources.intandcon_summary_norm
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors ChangeSummaryButtonEvent with Details as the pressed view.
    ''' </summary>
    Private Sub ChangeDetailsButtonEvent(ByVal eventName As String)
        If ViewState = eInterfaceView.Details Then
            If eventName = "Enter" Then
                Button_Details.BackgroundImage = My.Resources.intandcon_details_down_highlight
            Else
                Button_Details.BackgroundImage = My.Resources.intandcon_details_down
            End If
        Else
            If eventName = "Enter" Then
                Button_Details.BackgroundImage = My.Resources.intandcon_details_hover
            Else
                Button_Details.BackgroundImage = My.Resources.intandcon_details_norm
            End If
        End If
    End Sub
    ''' <summary>
    ''' Requires CurrentInterface to be set; every caller checks it or has just assigned it.
    ''' </summary>
    Private Sub ChangeStatusButton()
        If CurrentInterface.ProtocolStatus.ToLower = "up" Then
            Button_ChangeStatus.BackgroundImage = My.Resources.intandcon_disable_norm
        Else
            Button_ChangeStatus.BackgroundImage = My.Resources.intandcon_enable_norm
        End If
    End Sub
    Private Sub SwitchInterfaceStatus(ByVal theInterface As InterfaceZ)
        ' The interface is looked up again by name, and the object the router returns is the one
        ' changed. "Up" becomes "Down", while "DOWN" or any other non-up value becomes "Up".
        Dim currentInt As InterfaceZ = SDMRouter.GetInterface(theInterface.Name)
        If currentInt.ProtocolStatus.ToLower = "up" Then
            currentInt.ProtocolStatus = "Down"
        Else
            currentInt.ProtocolStatus = "Up"
        End If
    End Sub


#End Region


End Class
