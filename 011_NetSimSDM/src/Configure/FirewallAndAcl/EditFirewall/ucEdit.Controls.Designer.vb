Imports SDMClasses

Namespace Configure.FirewallAndAcl.EditFirewall
Partial Class ucEdit
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents btnServicesEdit As System.Windows.Forms.Button
    Friend WithEvents btnServicesAdd As System.Windows.Forms.Button
    Friend WithEvents btnServicesPaste As System.Windows.Forms.Button
    Friend WithEvents btnServicesCopy As System.Windows.Forms.Button
    Friend WithEvents tlpLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents splRadialSplit As System.Windows.Forms.SplitContainer
    Friend WithEvents radReturningTraffic As System.Windows.Forms.RadioButton
    Friend WithEvents radOriginatingTraffic As System.Windows.Forms.RadioButton
    Friend WithEvents lblFirewallStatus As System.Windows.Forms.Label
    Friend WithEvents lblInterfaceTo As System.Windows.Forms.Label
    Friend WithEvents lblInterfaceFrom As System.Windows.Forms.Label
    Friend WithEvents picTrafficFlow As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnTo As System.Windows.Forms.Button
    Friend WithEvents boxTo As System.Windows.Forms.ComboBox
    Friend WithEvents btnFrom As System.Windows.Forms.Button
    Friend WithEvents boxFrom As System.Windows.Forms.ComboBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblAvailability As System.Windows.Forms.Label
    Friend WithEvents lblFirewallFeatureAvailability As Label
    Friend WithEvents lblInspectionRule As Label
    Friend WithEvents picInspectionRuleIcon As PictureBox
    Friend WithEvents picAccessRuleIcon As PictureBox
    Friend WithEvents lblAccessRule As Label
    Friend WithEvents splDGVLayout As SplitContainer
    Friend WithEvents splDGVServices As SplitContainer
    Friend WithEvents btnServicesCut As Button
    Friend WithEvents boxServicesInterfaceList As ComboBox
    Friend WithEvents btnApplyFirewall As Button
    Friend WithEvents lblServices As Label
    Friend WithEvents UserControl_SunkenTable_AccessLists As UserControl_SunkenTable
    Friend WithEvents dgvServices As DataGridView
    Friend WithEvents splDGVApplicationss As SplitContainer
    Friend WithEvents btnApplicationsDelete As Button
    Friend WithEvents btnApplicationsAdd As Button
    Friend WithEvents btnApplicationsDetails As Button
    Friend WithEvents btnApplicationsSummary As Button
    Friend WithEvents btnApplicationsEdit As Button
    Friend WithEvents btnGlobalSettings As Button
    Friend WithEvents lblApplications As Label
    Friend WithEvents UserControl_SunkenTable_Applications As UserControl_SunkenTable
End Class

End Namespace
