Imports SDMClasses
''' <summary>
''' Dialog for a whole access rule (ACL): its name or number, type, description and entries. The
''' entries are added and edited through frmAddStandardRuleEntry or frmAddExtendedEntryRule, as
''' cmbType says.
''' </summary>
Public Class frmAddAclRule

    Private m_aclLines As New List(Of AccessListLine)

    ''' <summary>
    ''' The given lines are copied into the dialog's own list; Nothing starts an empty rule.
    ''' </summary>
    Public Sub New(ByVal aclLines As List(Of AccessListLine))
        InitializeComponent()
        If aclLines IsNot Nothing Then m_aclLines.AddRange(aclLines)
        bindEntries.DataSource = m_aclLines
        cmbType.SelectedItem = "Extended Rule"
    End Sub

    Public Function getAccessLines() As List(Of AccessListLine)
        Return m_aclLines
    End Function

    ''' <summary>
    ''' A numeric name becomes the list's number, any other text its extended name.
    ''' </summary>
    Public Function createACL() As AccessList
        Dim acl As New AccessList
        If IsNumeric(txtName.Text) Then
            acl.Number = CInt(txtName.Text)
        Else
            acl.ExtendedName = txtName.Text
        End If
        acl.Description = txtDescription.Text
        acl.ACLType = IIf(cmbType.SelectedItem.ToString = "Standard Rule", "standard", "extended")
        acl.ACLLines = getAccessLines()
        Return acl
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim line As AccessListLine = Nothing
        If cmbType.SelectedItem.ToString = "Standard Rule" Then
            Dim entryForm As New frmAddStandardRuleEntry
            If entryForm.ShowDialog() = DialogResult.OK Then line = entryForm.createRule()
        Else
            Dim entryForm As New frmAddExtendedEntryRule(m_aclLines)
            If entryForm.ShowDialog() = DialogResult.OK Then line = entryForm.createRule()
        End If
        If line IsNot Nothing AndAlso isValidLine(line) Then bindEntries.Add(line)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click, dgvEntries.CellDoubleClick
        If dgvEntries.CurrentRow Is Nothing Then Exit Sub
        Dim index As Integer = dgvEntries.CurrentRow.Index
        Dim line As AccessListLine = Nothing
        If cmbType.SelectedItem.ToString = "Standard Rule" Then
            Dim entryForm As New frmAddStandardRuleEntry(m_aclLines(index))
            If entryForm.ShowDialog() = DialogResult.OK Then line = entryForm.createRule()
        Else
            Dim entryForm As New frmAddExtendedEntryRule(m_aclLines)
            entryForm.editRule(m_aclLines(index))
            If entryForm.ShowDialog() = DialogResult.OK Then line = entryForm.createRule()
        End If
        If line IsNot Nothing AndAlso isValidLine(line) Then
            bindEntries.RemoveAt(index)
            bindEntries.Insert(index, line)
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgvEntries.CurrentRow IsNot Nothing Then bindEntries.RemoveAt(dgvEntries.CurrentRow.Index)
    End Sub

    ''' <summary>
    ''' A standard rule is kept by its number (1-99, 1300-1999); an extended rule takes a number or
    ''' a name.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim message As String = ""
        If txtName.Text.Trim = "" Then
            message = "Enter a name or number for the rule."
        ElseIf cmbType.SelectedItem.ToString = "Standard Rule" AndAlso Not (IsNumeric(txtName.Text) AndAlso _
            ((CInt(txtName.Text) >= 1 AndAlso CInt(txtName.Text) <= 99) OrElse (CInt(txtName.Text) >= 1300 AndAlso CInt(txtName.Text) <= 1999))) Then
            message = "A standard rule number must be in the range 1-99 or 1300-1999."
        ElseIf m_aclLines.Count = 0 Then
            message = "Add at least one rule entry."
        End If
        If message <> "" Then
            Dim dlgWarning As New frmWarningDialogOK(message)
            dlgWarning.ShowDialog()
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        GlobalFunctions.SDMHelp()
    End Sub

    ''' <summary>
    ''' A network needs a valid address and wildcard; a host entry may be a name but not a broken
    ''' dotted address.
    ''' </summary>
    Private Function isValidLine(ByVal line As AccessListLine) As Boolean
        Dim entries As New List(Of String())
        entries.Add(New String() {line.SourceIP, line.SourceWildcard})
        ' A standard entry has no destination.
        If cmbType.SelectedItem.ToString = "Extended Rule" Then entries.Add(New String() {line.DestinationIP, line.DestinationWildcard})
        For Each entry As String() In entries
            Dim address As String = entry(0)
            If address = "any" Then Continue For
            If Not SDMClasses.IPAddress.IsIPValid(address) AndAlso (entry(1) <> "" OrElse Not address Like "*[a-zA-Z]*") _
                OrElse (entry(1) <> "" AndAlso Not SDMClasses.IPAddress.IsIPValid(entry(1))) Then
                Dim dlgWarning As New frmWarningDialogOK("Invalid IP address or wildcard mask: " & address & " " & entry(1))
                dlgWarning.ShowDialog()
                Return False
            End If
        Next
        Return True
    End Function

End Class
