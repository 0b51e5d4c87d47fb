''' <summary>
''' The wizard's transform set page: the transform sets of the wizard's working list, and the
''' one chosen for the VPN (s2svpn.SelectedTransformSet).
''' </summary>
Public Class s2svpn_trans
    Inherits BaseWizard_Panel

    Friend DgV_TransformSets1 As New DGV_TransformSets
    Friend Button_Add As New Button
    Friend Button_Edit As New Button
    ''' <summary>
    ''' DgV_TransformSets1 is not WithEvents, so its inner DataGridView is held here WithEvents to
    ''' handle its SelectionChanged.
    ''' </summary>
    Private WithEvents Grid As DataGridView

    Public Sub New()
        Name = "s2svpn_trans"
        Dim text As New Label
        text.Text = "A transform set specifies the encryption and the integrity algorithms that protect the" & vbCrLf & _
            "data in the VPN tunnel. Select the transform set for this VPN, or add one."
        text.SetBounds(19, 9, 490, 40)
        Button_Add.Text = "Add..."
        Button_Add.SetBounds(19, 52, 75, 23)
        Button_Edit.Text = "Edit..."
        Button_Edit.SetBounds(100, 52, 75, 23)
        DgV_TransformSets1.AddButton = Button_Add
        DgV_TransformSets1.EditButton = Button_Edit
        DgV_TransformSets1.ForWizard = True
        DgV_TransformSets1.SetBounds(19, 82, 490, 370)
        Controls.AddRange(New Control() {text, Button_Add, Button_Edit, DgV_TransformSets1})
    End Sub

    Private Sub s2svpn_trans_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        DgV_TransformSets1.TSetCollection = s2svpn.TempTransformSets
        ' Grid is assigned before RefreshDataSource, so selection changes made while the data is
        ' reloaded already reach the handler.
        Grid = DgV_TransformSets1.DataGridView
        DgV_TransformSets1.RefreshDataSource()
        ' The direct call records the grid's initial selection in s2svpn.
        Grid_SelectionChanged(Nothing, Nothing)
    End Sub

    Private Sub Grid_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Grid.SelectionChanged
        Dim selected As SDMClasses.TransformSet = DgV_TransformSets1.GetSelected
        ' If nothing is selected, the previous SelectedTransformSet is kept rather than cleared.
        If selected IsNot Nothing Then s2svpn.SelectedTransformSet = selected
    End Sub

End Class
