' Shows a grid of the router's addressed interfaces for choosing where an application security
' policy is attached inbound and outbound. The constructor builds one row per interface, ticking
' each direction that already carries a non-empty policy and locking those ticked cells.
' associatePolicy then reads the grid and assigns the held policy to each newly ticked,
' still-editable direction.
Imports SDMClasses

Namespace Configure.FirewallAndAcl.AppSec
Public Class frmAssociate

    Private m_policy As SDMClasses.AppSec.Policy
    Public ReadOnly Property Policy() As SDMClasses.AppSec.Policy
        Get
            Return m_policy
        End Get
    End Property

    ''' <summary>
    ''' The passed policy is kept in m_policy; associatePolicy assigns this same reference to every
    ''' chosen interface.
    ''' </summary>
    Public Sub New(ByRef policy As SDMClasses.AppSec.Policy)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_policy = policy

        Dim intIf As InterfaceZ
        Dim bInbound, bOutbound As Boolean


        For Each intIf In SDMRouter.Interfaces
            If intIf.IPAddress.IP <> "0.0.0.0" Then
                ' A direction counts as taken only if its policy is set and differs from a new
                ' default Policy. For example, an AppSecPolicyIn of Nothing gives an unchecked
                ' inbound cell.
                bInbound = CBool(IIf(intIf.AppSecPolicyIn Is Nothing OrElse intIf.AppSecPolicyIn.ValueEquals(New SDMClasses.AppSec.Policy), False, True))
                bOutbound = CBool(IIf(intIf.AppSecPolicyOut Is Nothing OrElse intIf.AppSecPolicyOut.ValueEquals(New SDMClasses.AppSec.Policy), False, True))
                Me.dgvAssociate.Rows.Add(intIf.Name, bInbound, bOutbound)
            End If
        Next

        Dim aRow As DataGridViewRow
        ' Locking checked cells stops an existing association being unticked or overwritten; if
        ' both directions are checked, the whole row locks.
        For Each aRow In dgvAssociate.Rows
            If aRow.Cells("clmInbound").Value.Equals(True) AndAlso aRow.Cells("clmOutbound").Value.Equals(True) Then
                'Disallow edits to grid cells
                aRow.ReadOnly = True
            ElseIf aRow.Cells("clmInbound").Value.Equals(True) Then
                aRow.Cells("clmInbound").ReadOnly = True
            ElseIf aRow.Cells("clmOutbound").Value.Equals(True) Then
                aRow.Cells("clmOutbound").ReadOnly = True
            End If
        Next
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        SDMHelp()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The caller attaches the policy to its working router, which Apply then delivers. The
        ' OK button has no DialogResult of its own, so setting it here is what closes the dialog.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub associatePolicy()
        Dim row As DataGridViewRow
        For Each row In dgvAssociate.Rows
            ' The ReadOnly test skips directions that were already taken when the dialog opened.
            If row.Cells("clmInbound").Value.Equals(True) AndAlso Not row.Cells("clmInbound").ReadOnly Then
                SDMRouter.GetInterface(row.Cells("clmInterface").Value.ToString).AppSecPolicyIn = m_policy
            End If
            If row.Cells("clmOutbound").Value.Equals(True) AndAlso Not row.Cells("clmOutbound").ReadOnly Then
                SDMRouter.GetInterface(row.Cells("clmInterface").Value.ToString).AppSecPolicyOut = m_policy
            End If
        Next
    End Sub

End Class
End Namespace
