' Fills the from- and to-interface drop-downs when the control loads and disables the view-option
' and go buttons. Each list starts with a prompt entry, followed by the interfaces of the shared
' router in GlobalFunctions.SDMRouter.
Namespace Configure.FirewallAndAcl.EditFirewall
    Public Class ucEditWarning
        Private Sub firewallandacl_edit_warning_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Dim oFromInterface As SDMClasses.InterfaceZ, oToInterface As SDMClasses.InterfaceZ
            ' Batching both lists between BeginUpdate and EndUpdate stops repainting per item, and
            ' clearing first keeps a reload from duplicating entries.
            boxFrom.BeginUpdate()
            boxTo.BeginUpdate()
            boxFrom.Items.Clear()
            boxTo.Items.Clear()
            ' The prompt text takes index 0, so interface objects start at index 1.
            boxFrom.Items.Add("Select from an Interface")
            boxTo.Items.Add("Select from an Interface")
            For Each oFromInterface In GlobalFunctions.SDMRouter.Interfaces
                boxFrom.Items.Add(oFromInterface)
            Next
            For Each oToInterface In GlobalFunctions.SDMRouter.Interfaces
                boxTo.Items.Add(oToInterface)
            Next
            boxFrom.EndUpdate()
            boxTo.EndUpdate()
            btnViewOption.Enabled = False
            btnGo.Enabled = False

        End Sub
    End Class
End Namespace
