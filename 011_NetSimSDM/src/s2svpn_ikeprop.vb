''' <summary>
''' The wizard's IKE page: the IKE policies of the wizard's working list, and the one chosen for
''' the VPN (s2svpn.SelectedIKE).
''' </summary>
Public Class s2svpn_ikeprop
    Inherits BaseWizard_Panel

    ''' <summary>
    ''' WithEvents is required for the IKESelected handler below to be attached to this grid.
    ''' </summary>
    Friend WithEvents DgV_IKEPolicies1 As New DGV_IKEPolicies
    Friend Button_Add As New Button
    Friend Button_Edit As New Button

    Public Sub New()
        Name = "s2svpn_ikeprop"
        Dim text As New Label
        text.Text = "IKE proposals specify the encryption, the hash and the Diffie-Hellman group with which" & vbCrLf & _
            "the peers authenticate each other. Select the proposal for this VPN, or add one."
        text.SetBounds(19, 9, 490, 40)
        Button_Add.Text = "Add..."
        Button_Add.SetBounds(19, 52, 75, 23)
        Button_Edit.Text = "Edit..."
        Button_Edit.SetBounds(100, 52, 75, 23)
        ' The grid is handed the Add and Edit buttons; this page handles no Click itself.
        DgV_IKEPolicies1.AddButton = Button_Add
        DgV_IKEPolicies1.EditButton = Button_Edit
        DgV_IKEPolicies1.SetBounds(19, 82, 490, 370)
        Controls.AddRange(New Control() {text, Button_Add, Button_Edit, DgV_IKEPolicies1})
    End Sub

    Private Sub s2svpn_ikeprop_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The grid works on the wizard's working list s2svpn.TempIKEs. ForWizard is set before
        ' RefreshDataSource, so the refresh sees both settings.
        DgV_IKEPolicies1.IKEPolicyCollection = s2svpn.TempIKEs
        DgV_IKEPolicies1.ForWizard = True
        DgV_IKEPolicies1.RefreshDataSource()
    End Sub

    Private Sub DgV_IKEPolicies1_IKESelected(ByVal pIkeSelected As SDMClasses.IKEPolicy) Handles DgV_IKEPolicies1.IKESelected
        ' SelectedIKE changes only when the grid raises IKESelected; Load sets no value of its
        ' own.
        s2svpn.SelectedIKE = pIkeSelected
    End Sub

End Class
