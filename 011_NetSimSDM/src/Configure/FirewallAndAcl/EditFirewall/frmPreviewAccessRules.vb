' Dialog that lets the user switch a preview between a proposed access rule, the rule it conflicts
' with, and a merge of the two, built once in the constructor and chosen from a combo box.
Option Explicit On 
Option Strict On

Namespace Configure.FirewallAndAcl.EditFirewall
Public Class frmPreviewAccessRules

    Private m_ConflictingRule As SDMClasses.AccessList
    Private m_ProposedRule As SDMClasses.AccessList
    Private m_MergedRule As New SDMClasses.AccessList

    Public Sub New(ByRef conflicting_rule As SDMClasses.AccessList, _
                   ByRef proposed_rule As SDMClasses.AccessList)
        InitializeComponent()
        Me.m_ConflictingRule = conflicting_rule
        Me.m_ProposedRule = proposed_rule
        ' Merged list holds the proposed lines first, then the conflicting rule's lines, so
        ' proposed entries come ahead in the preview.
        m_MergedRule.ACLLines.AddRange(m_ProposedRule.ACLLines)
        m_MergedRule.ACLLines.AddRange(m_ConflictingRule.ACLLines)
        ' Item texts here must match the strings tested in the selection handler.
        cmbPreview.Items.Add("Proposed Access Rule")
        cmbPreview.Items.Add(m_ConflictingRule.Name)
        cmbPreview.Items.Add("New rule after merge (proposed rule + " & m_ConflictingRule.Name & " )")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cmbPreview_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPreview.SelectionChangeCommitted
        If cmbPreview.SelectedItem.ToString = "Proposed Access Rule" Then
            bindPreview.DataSource = Me.m_ProposedRule.ACLLines
        ElseIf cmbPreview.SelectedItem.ToString = Me.m_ConflictingRule.Name Then
            bindPreview.DataSource = Me.m_ConflictingRule.ACLLines
        Else
            ' Reached for the third entry, the merged preview, since it matches neither earlier
            ' text.
            bindPreview.DataSource = Me.m_MergedRule.ACLLines
        End If
    End Sub

End Class
End Namespace
