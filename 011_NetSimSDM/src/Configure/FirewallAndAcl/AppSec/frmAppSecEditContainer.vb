Imports NetSimSDM.Configure
Namespace Configure.FirewallAndAcl.AppSec
Public Class frmAppSecEditContainer

    Private m_ucAppSecEdit As New ucAppSecEdit
    Private m_policy As SDMClasses.AppSec.Policy

#Region "Constructors"
    Public Sub New()

        ' This call is required by designer
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'Call new user control and add it to the panel
        AddNewControl(m_ucAppSecEdit, pnlAppSec, 0, 0)
        LoadControl(m_ucAppSecEdit)
    End Sub

    Public Sub New(ByVal policy As SDMClasses.AppSec.Policy)

        ' This call is required by designer
        InitializeComponent()

        'Assign a new Policy
        m_policy = policy
        ' The control gets the policy before it is added to the panel and loaded.
        m_ucAppSecEdit.setPolicy(m_policy)

        'Call new user control and add it to the panel
        AddNewControl(m_ucAppSecEdit, pnlAppSec, 0, 0)
        LoadControl(m_ucAppSecEdit)

    End Sub
#End Region

#Region "Button Handlers"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' A freshly initialized policy is the empty baseline; if the edited policy still equals
        ' it, nothing was configured, so the warning shows and DialogResult stays unset, keeping
        ' the dialog open.
        Dim policy As New SDMClasses.AppSec.Policy
        policy.Initialize()
        If m_policy.ValueEquals(policy) Then
            Dim f As New frmWarningDialogOK("No configuration detected for this rule. Click 'Cancel' to exit.")
            f.ShowDialog()
            Return
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        SDMHelp()
    End Sub
#End Region

End Class
End Namespace
