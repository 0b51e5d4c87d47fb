' Edits the URL filtering list of an application-security policy. On Load the grid's binding
' source is pointed at the policy's UrlFiltering collection, and the checkbox mirrors and writes
' back FilteringEnabled. Entries are added, or have their action changed, through frmAddLocalUrl.
' They can also be read from a text file, staged in frmImportUrlList, and then appended to or
' replace the current list. Every entry created here gets the same defaults: unchecked, "default"
' alert and audit, zero timeout, empty options and description.
Imports System.IO
Namespace Configure.FirewallAndAcl.AppSec.Edit
Public Class ucFiltering
    ''' <summary>
    ''' Starts as an empty policy so the handlers have something to read. Set CurrentPolicy before
    ''' Load: the grid is bound once, at Load, to whatever collection the policy holds at that
    ''' moment.
    ''' </summary>
    Private _CurrentPolicy As New SDMClasses.AppSec.Policy
    Public Property CurrentPolicy() As SDMClasses.AppSec.Policy
        Get
            Return _CurrentPolicy
        End Get
        Set(ByVal value As SDMClasses.AppSec.Policy)
            _CurrentPolicy = value
        End Set
    End Property

    Private Sub appsec_uc_filtering_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bindUrlFiltering.DataSource = CurrentPolicy.UrlFiltering.UrlFiltering
    End Sub
    ''' <summary>
    ''' Re-syncs the checkbox from the policy on every repaint. Setting Checked raises
    ''' CheckedChanged only when the value actually changes, and that handler then writes the same
    ''' value back.
    ''' </summary>
    Private Sub appsec_uc_filtering_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        chkEnableURLFiltering.Checked = CurrentPolicy.UrlFiltering.FilteringEnabled
    End Sub

    ''' <summary>
    ''' Keeps the add, edit and import buttons in step with the checkbox, then stores the state in
    ''' the policy so the two never disagree.
    ''' </summary>
    Private Sub chkEnableURLFiltering_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableURLFiltering.CheckedChanged
        Dim s As CheckBox = sender
        If s.Checked Then
            btnAddURL.Enabled = True
            btnEditURL.Enabled = True
            btnImportURL.Enabled = True
        Else
            btnAddURL.Enabled = False
            btnEditURL.Enabled = False
            btnImportURL.Enabled = False
        End If
        CurrentPolicy.UrlFiltering.FilteringEnabled = chkEnableURLFiltering.Checked
    End Sub

    Private Sub btnAddURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddURL.Click
        Dim frm As New frmAddLocalUrl
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            AddURL(frm)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing on an empty grid. The dialog is preset from the current row: an action of
    ''' "Permit" or "permit" selects permit, and any other text selects deny. The domain box is
    ''' disabled, so only the action can be changed.
    ''' </summary>
    Private Sub btnEditURL_Click(ByVal sedner As System.Object, ByVal e As System.EventArgs) Handles btnEditURL.Click
        If dgvURLFiltering.RowCount > 0 Then
            Dim DomainName As String = dgvURLFiltering.CurrentRow.Cells("NameDataGridViewTextBoxColumn").Value.ToString
            Dim Action As String = dgvURLFiltering.CurrentRow.Cells("ActionDataGridViewTextBoxColumn").Value.ToString
            Dim frm As New frmAddLocalUrl
            If Action = "Permit" Or Action = "permit" Then
                frm.radPermit.Checked = True
            Else
                frm.radDeny.Checked = True
            End If
            frm.txtDomainName.Text = DomainName
            frm.txtDomainName.Enabled = False
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                EditURL(frm)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Creates an entry with the standard defaults and adds it without checking for duplicates. The
    ''' add goes to the underlying list and bypasses the binding source, so ResetBindings(False)
    ''' makes the grid re-read it.
    ''' </summary>
    Private Sub AddURL(ByRef AddURL As frmAddLocalUrl)
        Dim Domain As String = AddURL.txtDomainName.Text
        Dim Action As String
        If AddURL.radPermit.Checked Then
            Action = "permit"
        Else
            Action = "deny"
        End If
        Dim s As New SDMClasses.AppSec.Application
        With s
            .IsChecked = False
            .Name = Domain
            .Alert = "default"
            .Audit = "default"
            .Timeout = 0
            .Options = ""
            .Action = Action
            .Description = ""
        End With
        CurrentPolicy.UrlFiltering.UrlFiltering.Add(s)
        bindUrlFiltering.ResetBindings(False)
    End Sub
    Private Sub EditURL(ByRef EditURL As frmAddLocalUrl)
        Dim Action As String
        If EditURL.radPermit.Checked Then
            Action = "permit"
        Else
            Action = "deny"
        End If
        ' Writes only the action into the grid cell, and the binding carries it to the current
        ' row's entry. The name stays as it was.
        dgvURLFiltering.CurrentRow.Cells("ActionDataGridViewTextBoxColumn").Value = Action
    End Sub
    ''' <summary>
    ''' Merges the ticked import rows into an existing list. When the grid is empty, this is simply
    ''' a replace.
    ''' </summary>
    Private Sub AppendURLList(ByRef ImportURLList As frmImportUrlList)
        If dgvURLFiltering.RowCount = 0 Then
            ReplaceURLList(ImportURLList)
            Exit Sub
        End If
        ' Drops each ticked import row whose name exactly equals an existing entry's name. Exit
        ' For is needed because a row was just removed from the collection being enumerated.
        ' Example: existing "a.com" and ticked imports "a.com" and "b.com" leave only "b.com" to
        ' be added.
        For Each row As DataGridViewRow In dgvURLFiltering.Rows
            For Each importrow As DataGridViewRow In ImportURLList.dgvURLList.Rows
                If importrow.Cells("clmImport").FormattedValue.Equals(True) Then
                    If importrow.Cells("NameDataGridViewTextBoxColumn").Value.Equals(row.Cells("NameDataGridViewTextBoxColumn").Value) Then
                        ImportURLList.dgvURLList.Rows.Remove(importrow)
                        Exit For
                    End If
                End If
            Next
        Next

        ' Only the ticked rows that survived the duplicate pass are added, and their action is
        ' taken from the import grid.
        For Each row As DataGridViewRow In ImportURLList.dgvURLList.Rows
            If row.Cells("clmImport").FormattedValue.Equals(True) Then
                Dim s As New SDMClasses.AppSec.Application
                With s
                    .IsChecked = False
                    .Name = row.Cells("NameDataGridViewTextBoxColumn").Value
                    .Alert = "default"
                    .Audit = "default"
                    .Timeout = 0
                    .Description = ""
                    .Options = ""
                    .Action = row.Cells("ActionDataGridViewTextBoxColumn").Value
                End With
                CurrentPolicy.UrlFiltering.UrlFiltering.Add(s)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Clears the policy list first, so unticked rows are discarded. If no rows are ticked, the
    ''' list ends up empty.
    ''' </summary>
    Private Sub ReplaceURLList(ByRef ImportURLList As frmImportUrlList)
        CurrentPolicy.UrlFiltering.UrlFiltering.Clear()
        For Each row As DataGridViewRow In ImportURLList.dgvURLList.Rows
            If row.Cells("clmImport").FormattedValue.Equals(True) Then
                Dim s As New SDMClasses.AppSec.Application
                With s
                    .IsChecked = False
                    .Name = row.Cells("NameDataGridViewTextBoxColumn").Value
                    .Alert = "default"
                    .Audit = "default"
                    .Timeout = 0
                    .Options = ""
                    .Description = ""
                    .Action = row.Cells("ActionDataGridViewTextBoxColumn").Value
                End With
                CurrentPolicy.UrlFiltering.UrlFiltering.Add(s)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the file into parallel domain and action lists, stages them in the import dialog, and
    ''' then applies the user's choice.
    ''' </summary>
    Private Sub btnImportURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportURL.Click
        If ofdImportURLList.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dr As New StreamReader(ofdImportURLList.FileName)
            Dim line, splitLine() As String
            Dim _domain, _action As New List(Of String)
            line = dr.ReadLine
            ' The first line must match this header exactly. An empty file also fails the check
            ' and only shows the warning.
            If Not line = "#Domain Name, Action" Then
                Dim frm As New frmWarningDialogOK("The file you have selected is either empty or not a valid URL list. Please select a valid URL list file.")
                frm.ShowDialog()
                dr.Close()
                Exit Sub
            End If

            Try
                Do While Not dr.EndOfStream
                    line = dr.ReadLine
                    ' Splits on commas. A line with fewer than two fields is skipped, and any
                    ' field after the second is ignored. For example, "example.com, permit" yields
                    ' "example.com" and "permit".
                    splitLine = line.Split(",")
                    If splitLine.Length < 2 Then Continue Do
                    _domain.Add(splitLine(0).Trim)
                    _action.Add(splitLine(1).Trim)
                Loop
            Finally
                dr.Close()
            End Try
            Dim ImportDialog As New frmImportUrlList
            ImportDialog.bindUrlList.DataSource = New List(Of SDMClasses.AppSec.Application)
            For i As Integer = 0 To _domain.Count - 1
                ' Only an exact, case-sensitive "permit" or "deny" is kept. Any other action, such
                ' as "Permit" or "allow", is staged as "deny".
                If _action(i).Equals("permit") Or _action(i).Equals("deny") Then
                    Dim s As New SDMClasses.AppSec.Application
                    With s
                        .IsChecked = False
                        .Name = _domain(i)
                        .Alert = "default"
                        .Audit = "default"
                        .Timeout = 0
                        .Options = ""
                        .Description = ""
                        .Action = _action(i)
                    End With
                    ImportDialog.bindUrlList.Add(s)
                Else
                    Dim s As New SDMClasses.AppSec.Application
                    With s
                        .IsChecked = False
                        .Name = _domain(i)
                        .Alert = "default"
                        .Audit = "default"
                        .Timeout = 0
                        .Description = ""
                        .Options = ""
                        .Action = "deny"
                    End With
                    ImportDialog.bindUrlList.Add(s)
                End If
            Next
            ' Only the "append" and "replace" choices change the policy. Any other value, or a
            ' cancelled dialog, leaves the list untouched, although the bindings are still reset
            ' afterwards.
            If ImportDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ImportDialog.ButtonClicked = "append" Then
                    AppendURLList(ImportDialog)
                ElseIf ImportDialog.ButtonClicked = "replace" Then
                    ReplaceURLList(ImportDialog)
                End If
            End If
            'cause refresh above update causes not to refresh. BindingSource being evil.
            bindUrlFiltering.ResetBindings(False)
        End If
    End Sub

End Class
End Namespace
