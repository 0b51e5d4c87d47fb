' Shows a dialog that offers three ways to handle a conflict between an existing access list and a
' proposed one: preview both, merge them, or replace. The caller sets ConflictingACL and
' ProposedACL before showing it, then reads buttonClicked and, after a merge, MergedACL. Merge and
' Replace close the dialog with OK, while Preview leaves it open.
Namespace Configure.FirewallAndAcl.EditFirewall
Public Class frmMergeReplacePreview

    Private m_buttonClicked As String 'One of three values - preview, merge, replace
    ''' <summary>
    ''' Preview and Merge both use the conflicting and proposed lists, so these must be set before
    ''' either button is clicked.
    ''' </summary>
    Private m_ConflictingACL, m_ProposedACL, m_MergedACL As SDMClasses.AccessList

    Public ReadOnly Property buttonClicked() As String
        Get
            Return m_buttonClicked
        End Get
    End Property

    Public Property ConflictingACL() As SDMClasses.AccessList
        Get
            Return m_ConflictingACL
        End Get
        Set(ByVal value As SDMClasses.AccessList)
            m_ConflictingACL = value
        End Set
    End Property

    Public Property ProposedACL() As SDMClasses.AccessList
        Get
            Return m_ProposedACL
        End Get
        Set(ByVal value As SDMClasses.AccessList)
            m_ProposedACL = value
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing unless a merge was confirmed in the add-rule dialog.
    ''' </summary>
    Public ReadOnly Property MergedACL() As SDMClasses.AccessList
        Get
            Return m_MergedACL
        End Get
    End Property

    Sub New(ByVal message As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtMessage.Text = message
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        m_buttonClicked = "preview"
        ' DialogResult is not set here, so this form stays open after the preview closes.
        Dim frmPreview As New frmPreviewAccessRules(m_ConflictingACL, m_ProposedACL)
        frmPreview.ShowDialog()
    End Sub

    Private Sub btnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMerge.Click
        m_buttonClicked = "merge"

        'Merge the ACL - open the add ACL form, prepopulate the existing ACL line and then merged ACL line
        Dim mergedRules As New List(Of SDMClasses.AccessListLine)
        ' Conflicting lines go first and proposed lines after them, with duplicates kept.
        mergedRules.AddRange(m_ConflictingACL.ACLLines)
        mergedRules.AddRange(m_ProposedACL.ACLLines)
        Dim addACLDialog As New frmAddAclRule(mergedRules)
        ' The merged list keeps the existing list's name and extended type, and the user cannot
        ' change either.
        addACLDialog.txtName.Text = m_ConflictingACL.Name
        addACLDialog.txtName.Enabled = False
        addACLDialog.cmbType.SelectedItem = "Extended Rule"
        addACLDialog.cmbType.Enabled = False
        addACLDialog.btnAssociate.Enabled = False
        addACLDialog.btnCancel.Enabled = False
        ' If the add-rule dialog does not return OK, this form stays open and MergedACL keeps its
        ' earlier value.
        If addACLDialog.ShowDialog = DialogResult.OK Then
            m_MergedACL = addACLDialog.createACL
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        m_buttonClicked = "replace"
        ' Closes without building a merged list.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
End Namespace
