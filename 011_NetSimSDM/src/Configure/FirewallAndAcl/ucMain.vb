' Hosts the Firewall and ACL task, where three buttons switch one host panel between a create
' page, an edit page (or a warning page in its place) and an application security page. Load links
' the create page to the edit page, registers three pages in the search tree, places all four
' pages in the panel and shows the create page. Before any switch, the click handler asks the edit
' or application security page to settle pending changes, and it cancels the switch if that fails.
' `currentUC` holds the visible page between clicks.
Imports System.ComponentModel

Namespace Configure.FirewallAndAcl
Public  Class ucMain
    Inherits BaseTask

    Private createwall As New CreateFirewall.ucCreate
    Private editwall_warning As New EditFirewall.ucEditWarning
    Private editwall As New EditFirewall.ucEdit
    Private appSecurity As New AppSec.ucAppSec
    Private MyControlsList As New List(Of UserControl)
    Private currentUC As UserControl
    Public Sub New()

        MyBase.New()
        'This call is required by the designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub firewallandacl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim hostPanel As Panel = Panel6
        ' Gives the create page the same edit page instance that is registered and hosted below.
        createwall.EditPage = editwall

        GlobalFunctions.MySearchTree.addNode(CType(createwall, UserControl), "CreateFirewall", "Firewall", "Create Firewall")
        GlobalFunctions.MySearchTree.addNode(CType(editwall, UserControl), "EditFirewall", "Firewall", "Edit Firewall")
        GlobalFunctions.MySearchTree.addNode(CType(appSecurity, UserControl), "AppSec", "Firewall", "Application Security")
        Me.TaskPicture.Image = My.Resources.firewallssm
        Me.TaskLabel.Text = "Firewall and ACL"
       
        MyControlsList.Add(CType(createwall, UserControl))
        MyControlsList.Add(CType(editwall, UserControl))
        MyControlsList.Add(CType(editwall_warning, UserControl))
        MyControlsList.Add(CType(appSecurity, UserControl))

        ' All four pages are placed in the host panel at offset 0,0, so only the one passed to
        ' LoadControl is meant to be visible.
        GlobalFunctions.AddNewControls(MyControlsList, hostPanel, 0, 0)

        currentUC = createwall

        GlobalFunctions.LoadControl(currentUC, MyControlsList)


    End Sub

    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click
        Dim btn As Button = CType(sender, Button)
        ' Leaving the edit page through another button checks for unsaved edits first; a False
        ' result from ApplyOrDiscardChanges exits before any image or page changes, so the user
        ' stays where they were.
        If (currentUC.Equals(editwall) AndAlso btn.Name <> "Button2") Then
            If editwall.areChangesPending() Then
                If editwall.ApplyOrDiscardChanges() = False Then
                    Exit Sub
                End If
            End If
        End If

        If (currentUC.Equals(appSecurity) AndAlso btn.Name <> "Button3") Then
            If appSecurity.areChangesPending() Then
                If appSecurity.ApplyOrDiscardChanges() = False Then
                    Exit Sub
                End If
            End If
        End If

        ' All three buttons go back to their up image, then the Select sets only the clicked one
        ' to down.
        Button1.BackgroundImage = My.Resources.firewallandacl_create_up
        Button2.BackgroundImage = My.Resources.firewallandacl_edit_up
        Button3.BackgroundImage = My.Resources.firewallandacl_app_up

        ' Create is the default, so a sender whose name matches no case still shows the create
        ' page.
        currentUC = createwall
        Select Case btn.Name
            Case "Button1"
                currentUC = createwall
                Button1.BackgroundImage = My.Resources.firewallandacl_create_down
            Case "Button2"
                editwall.Reset()
                ' With 0 or 1 router interfaces the warning page is shown instead of the editor,
                ' though the editor is still reset.
                If GlobalFunctions.SDMRouter.Interfaces.Count < 2 Then
                    currentUC = editwall_warning
                Else
                    currentUC = editwall
                End If
                Button2.BackgroundImage = My.Resources.firewallandacl_edit_down
            Case "Button3"
                appSecurity.Reset()
                currentUC = appSecurity
                Button3.BackgroundImage = My.Resources.firewallandacl_app_down
        End Select

        GlobalFunctions.LoadControl(currentUC, MyControlsList)

    End Sub

End Class
End Namespace
