''' <summary>
''' Hosts the two QoS policy panels. On load it registers both panels with MySearchTree and stacks
''' them in Panel4. The two buttons then hide both panels, swap button images to mark the chosen
''' one, and pass that panel to LoadControl.
''' </summary>
Public Class qosconfig

  Public createpolUC As New qosconfig_create
  Public editpolUC As New qosconfig_edit
  Dim currentpolUC As UserControl

  Private Sub qosconfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    With Panel4
      MySearchTree.addNode(createpolUC, "createpolUC", "qos", "Create QoS Policy")
      MySearchTree.addNode(editpolUC, "editpolUC", "qos", "Edit QoS Policy")

      TaskPicture.Image = My.Resources.qossm
      TaskLabel.Text = "Quality of Service"

      AddNewControl(createpolUC, Panel4, 0, 0)
      AddNewControl(editpolUC, Panel4, 0, 0)

      ' Both controls sit at 0,0 in Panel4, so bringing createpolUC to the front makes it the one
      ' seen first.
      createpolUC.BringToFront()
    End With
  End Sub

  Sub IntandCon_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles createpol.Click, editpol.Click

    createpolUC.Visible = False
    editpolUC.Visible = False
    Dim control As Button = sender
    ' Any other sender, which can only be editpol, takes the Else branch.
    If control.Equals(createpol) Then
      currentpolUC = createpolUC

      createpol.BackgroundImage = My.Resources.qos_createpolicy_down
      editpol.BackgroundImage = My.Resources.qos_editpolicy_norm

    Else
      currentpolUC = editpolUC

      createpol.BackgroundImage = My.Resources.qos_createpolicy_norm
      editpol.BackgroundImage = My.Resources.qos_editpolicy_down

    End If

    LoadControl(currentpolUC)

  End Sub

  ''' <summary>
  ''' Only the edit panel is refreshed; the create panel is left as it is.
  ''' </summary>
  Public Sub RefreshAll()
    editpolUC.RefreshData()
  End Sub

End Class
