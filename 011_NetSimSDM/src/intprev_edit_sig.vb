' Shows signature records in two grids: DataGridView2 lists the signatures passed to
' RefreshSignatureSource, and DataGridView1 lists signatures marked as deleted.
' RefreshSignatureSource drives the data path: CreateSignatureSource copies each ISignatureEngine
' into a SignaturesDGV row object, RefreshSource rebuilds a grid's columns and a DataTable with
' status icons stored as image bytes, and FormatColumnHeaders then sets column widths. A click on
' DataGridView2 stores the row's hidden UniqueID in SelectedUniqueID, and the edit, enable,
' disable and context-menu handlers act on that value; after a re-sort the same row is selected
' again. The remaining handlers swap button images on hover and show, hide or resize the details
' panel of SplitContainer1.
Imports SDMClasses

Public Class intprev_edit_sig
    'Contains all the signatures that are not marked for deletion
    Private SignatureListDGV As New List(Of SignaturesDGV)
    'Contains all the signatures that are marked for deletion
    Private DeletedSignatureListDGV As New List(Of SignaturesDGV)
    'contains the signatures that are in the signature list (contains tons of metadata)
    Private CurrentSigDGVList As List(Of ISignatureEngine)

    ''' <summary>
    ''' Not assigned anywhere in this class; while it is Nothing, the edit and assign-action paths
    ''' do nothing.
    ''' </summary>
    Public SigTreeData As SignatureTree

    ''' <summary>
    ''' Holds the UniqueID of the last clicked row in DataGridView2, and is reset to -1 on every
    ''' RefreshSignatureSource so an ID from the old grid contents is not reused.
    ''' </summary>
    Private SelectedUniqueID As Integer

    ''' <summary>
    ''' Index of the hidden UniqueID column; it must match the first column that RefreshSource adds,
    ''' Column0.
    ''' </summary>
    Private IdColumn As Integer = 0
    ''' <summary>
    ''' Starts True, but Load calls ToggleDetails once, so after loading the details panel is
    ''' collapsed and this flag is False; after each later toggle, True means Panel2 is visible.
    ''' </summary>
    Private IsDetailsShowing As Boolean = True
    ''' <summary>
    ''' False at start, so the first ToggleDetailsCollapse moves the splitter to 100 pixels and sets
    ''' this to True.
    ''' </summary>
    Private IsExpandedDetails As Boolean = False

    Private TableMade As Boolean = False

    ''' <summary>
    ''' The single ToggleDetails call here sets the starting layout: it collapses Panel2 and gives
    ''' Button_Details its 66-pixel "details" look.
    ''' </summary>
    Private Sub intprev_edit_sig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        RefreshAll()

        ComboBox_Criteria.SelectedIndex = 0
        ComboBox_ViewBy.SelectedIndex = 0

        ToggleDetails()

    End Sub

    Private Sub RefreshAll()

    End Sub

    ''' <summary>
    ''' The list is kept in CurrentSigDGVList so ToolStripMenuItem1_Click can rebuild both grids
    ''' from the same source after an edit.
    ''' </summary>
    Public Sub RefreshSignatureSource(ByVal listOfSignatures As List(Of ISignatureEngine))

        CurrentSigDGVList = listOfSignatures

        ' RefreshSource must run before FormatColumnHeaders, because RefreshSource clears and
        ' recreates the columns, which would discard any widths set earlier.
        SignatureListDGV = CreateSignatureSource(listOfSignatures)
        RefreshSource(DataGridView2, SignatureListDGV)
        DeletedSignatureListDGV = CreateDeletedSignatureSource()
        RefreshSource(DataGridView1, DeletedSignatureListDGV)
        FormatColumnHeaders(DataGridView2)
        FormatColumnHeaders(DataGridView1)

        DataGridView2.ClearSelection()

        ' -1 means nothing is selected; the Sort below raises Sorted, and SelectRowItem then
        ' matches no row unless a row's UniqueID is -1.
        SelectedUniqueID = -1

        Try
            ' Column 3 is the Int32 "Sig ID" column, so rows sort numerically: 9 comes before
            ' 30000, not after it as text would order them.
            DataGridView2.Sort(DataGridView2.Columns(3), System.ComponentModel.ListSortDirection.Ascending)
        Catch ex As Exception
            'eat this. This is databound
        End Try


        DataGridView1.ClearSelection()

    End Sub

    ''' <summary>
    ''' Indices 1 to 8 match the nine columns built by RefreshSource. If any index is missing, the
    ''' exception is swallowed and the settings after it are not applied. Column 5 (Name) gets only
    ''' a minimum width, so its width stays free.
    ''' </summary>
    Private Sub FormatColumnHeaders(ByRef thedatagridview As DataGridView)
        Try
            thedatagridview.Columns(1).MinimumWidth = 50
            thedatagridview.Columns(2).MinimumWidth = 25
            thedatagridview.Columns(3).MinimumWidth = 50
            thedatagridview.Columns(4).MinimumWidth = 65
            thedatagridview.Columns(5).MinimumWidth = 120
            thedatagridview.Columns(6).MinimumWidth = 100
            thedatagridview.Columns(7).MinimumWidth = 60
            thedatagridview.Columns(8).MinimumWidth = 80

            thedatagridview.Columns(1).Width = 50
            thedatagridview.Columns(2).Width = 25
            thedatagridview.Columns(3).Width = 50
            thedatagridview.Columns(4).Width = 65
            thedatagridview.Columns(6).Width = 100
            thedatagridview.Columns(7).Width = 60
            thedatagridview.Columns(8).Width = 80

            ' Column 0 holds the UniqueID, which is read by SelectRowItem and ContentClicked but
            ' is never shown.
            thedatagridview.Columns(0).Visible = False

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Alters the columns and adds the signature information to the data grid view
    ''' </summary>
    ''' <param name="theDataGridView">Datagridview to have new data</param>
    ''' <param name="sourceList">List of signatures with metadata to add to the datagridview</param>
    ''' <remarks></remarks>
    Private Sub RefreshSource(ByRef theDataGridView As DataGridView, ByVal sourceList As List(Of SignaturesDGV))

        ' The DataTable is bound through this BindingSource once all rows are filled.
        Dim ByteColumnBS As New BindingSource
        Dim imageTemp As Bitmap
        Dim imageTemp2 As Bitmap

        ' The names Column0 to Column8 are the keys that each grid column's DataPropertyName binds
        ' to, so a name changed here must also be changed below.
        Dim ByteColumnTargetDT As New DataTable

        'Clear the columns

        theDataGridView.Columns.Clear()

        'Add columns and data tables
        ByteColumnTargetDT.Columns.Add("Column0", System.Type.GetType("System.Int32"))
        ' The two Byte[] columns hold encoded bitmaps from ConvertToByteArray, and the image
        ' columns bound to them display those bytes as pictures.
        ByteColumnTargetDT.Columns.Add("Column1", System.Type.GetType("System.Byte[]"))
        ByteColumnTargetDT.Columns.Add("Column2", System.Type.GetType("System.Byte[]"))
        ByteColumnTargetDT.Columns.Add("Column3", System.Type.GetType("System.Int32"))
        ByteColumnTargetDT.Columns.Add("Column4", System.Type.GetType("System.String"))
        ByteColumnTargetDT.Columns.Add("Column5", System.Type.GetType("System.String"))
        ByteColumnTargetDT.Columns.Add("Column6", System.Type.GetType("System.String"))
        ByteColumnTargetDT.Columns.Add("Column7", System.Type.GetType("System.String"))
        ByteColumnTargetDT.Columns.Add("Column8", System.Type.GetType("System.String"))

        'Add Columns
        Dim dgvtextbox As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim dgvimgColumn As System.Windows.Forms.DataGridViewImageColumn
        Dim dgvimgColumn2 As System.Windows.Forms.DataGridViewImageColumn

        ' Columns are built by hand in the same order as the DataTable, so grid column index N
        ' shows ColumnN; FormatColumnHeaders and IdColumn rely on this.
        dgvtextbox = New Windows.Forms.DataGridViewTextBoxColumn
        dgvtextbox.DataPropertyName = "Column0"
        dgvtextbox.HeaderText = "UniqueID"
        dgvtextbox.Visible = False
        theDataGridView.Columns.Add(dgvtextbox)
        ' Automatic sort mode lets a header click sort the grid, which raises the Sorted event
        ' used to restore the selection.
        dgvtextbox.SortMode = DataGridViewColumnSortMode.Automatic

        dgvimgColumn = New Windows.Forms.DataGridViewImageColumn
        dgvimgColumn.DataPropertyName = "Column1"
        dgvimgColumn.HeaderText = "Enabled"
        theDataGridView.Columns.Add(dgvimgColumn)
        dgvimgColumn.SortMode = DataGridViewColumnSortMode.Automatic

        dgvimgColumn2 = New Windows.Forms.DataGridViewImageColumn
        dgvimgColumn2.DataPropertyName = "Column2"
        dgvimgColumn2.HeaderText = "!"
        theDataGridView.Columns.Add(dgvimgColumn2)
        dgvimgColumn2.SortMode = DataGridViewColumnSortMode.Automatic

        dgvtextbox = New Windows.Forms.DataGridViewTextBoxColumn
        dgvtextbox.DataPropertyName = "Column3"
        dgvtextbox.HeaderText = "Sig ID"
        theDataGridView.Columns.Add(dgvtextbox)
        dgvtextbox.SortMode = DataGridViewColumnSortMode.Automatic

        dgvtextbox = New Windows.Forms.DataGridViewTextBoxColumn
        dgvtextbox.DataPropertyName = "Column4"
        dgvtextbox.HeaderText = "SubSig ID"
        theDataGridView.Columns.Add(dgvtextbox)
        dgvtextbox.SortMode = DataGridViewColumnSortMode.Automatic

        dgvtextbox = New Windows.Forms.DataGridViewTextBoxColumn
        dgvtextbox.DataPropertyName = "Column5"
        dgvtextbox.HeaderText = "Name"
        ' Wrapping is turned off both in the column style and in the cell template so long names
        ' stay on one line.
        dgvtextbox.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        dgvtextbox.CellTemplate.Style.WrapMode = DataGridViewTriState.False
        theDataGridView.Columns.Add(dgvtextbox)
        dgvtextbox.SortMode = DataGridViewColumnSortMode.Automatic

        dgvtextbox = New Windows.Forms.DataGridViewTextBoxColumn
        dgvtextbox.DataPropertyName = "Column6"
        dgvtextbox.HeaderText = "Action"
        theDataGridView.Columns.Add(dgvtextbox)
        dgvtextbox.SortMode = DataGridViewColumnSortMode.Automatic

        dgvtextbox = New Windows.Forms.DataGridViewTextBoxColumn
        dgvtextbox.DataPropertyName = "Column7"
        dgvtextbox.HeaderText = "Severity"
        theDataGridView.Columns.Add(dgvtextbox)
        dgvtextbox.SortMode = DataGridViewColumnSortMode.Automatic

        dgvtextbox = New Windows.Forms.DataGridViewTextBoxColumn
        dgvtextbox.DataPropertyName = "Column8"
        dgvtextbox.HeaderText = "Engine"
        theDataGridView.Columns.Add(dgvtextbox)
        dgvtextbox.SortMode = DataGridViewColumnSortMode.Automatic

        TableMade = True

        ' The status icon depends on two flags: enabled and deleted gives greenchecknocircle,
        ' enabled only gives greencheck, deleted only gives redx, and neither gives reddsiabled.
        For Each sigdatatable As SignaturesDGV In sourceList
            If sigdatatable.Enabled Then
                If sigdatatable.Deleted Then
                    imageTemp2 = My.Resources.greenchecknocircle
                Else
                    imageTemp2 = My.Resources.greencheck
                End If
            Else
                If sigdatatable.Deleted Then
                    imageTemp2 = My.Resources.redx
                Else
                    imageTemp2 = My.Resources.reddsiabled
                End If
            End If

            ' A changed signature gets the changed icon; every other row gets the blank image, so
            ' the column never holds a null cell.
            If sigdatatable.Changed Then
                imageTemp = My.Resources.changed
            Else
                imageTemp = My.Resources.blank
            End If

            ' SigID is stored as text in SignaturesDGV and is turned back into Int32 with CInt for
            ' numeric sorting; text that is not numeric raises an exception out of RefreshSource.
            ' Action is passed as multi-line text joined by vbCrLf.
            ByteColumnTargetDT.Rows.Add(sigdatatable.UniqueID, ConvertToByteArray(imageTemp2), ConvertToByteArray(imageTemp), CInt(sigdatatable.SigID), sigdatatable.SubSigID, _
                                        sigdatatable.Name, sigdatatable.Action, sigdatatable.Severity, sigdatatable.Engine)

        Next

        'Add Info
        ByteColumnBS.DataSource = ByteColumnTargetDT
        ' Binding happens last, so the grid shows the finished table in one step instead of row by
        ' row.
        theDataGridView.DataSource = ByteColumnBS


    End Sub

    ''' <summary>
    ''' Creates a sorted signature list
    ''' </summary>
    ''' <param name="inputList">List of engines (each engine contains signature metadata)</param>
    ''' <returns>A list of signatures that can be sent to the datagridview</returns>
    ''' <remarks></remarks>
    Private Function CreateSignatureSource(ByVal inputList As List(Of ISignatureEngine)) As List(Of SignaturesDGV)

        ' Makes one SignaturesDGV per input engine, in input order. An empty list gives an empty
        ' grid, and a Nothing list throws in the For Each. Deleted is never set here, so it keeps
        ' its default of False for every row.
        Dim returnList As New List(Of SignaturesDGV)

        Dim dgvtemp As SignaturesDGV

        For Each sigstruc As ISignatureEngine In inputList
            dgvtemp = New SignaturesDGV

            dgvtemp.UniqueID = sigstruc.UniqueID
            dgvtemp.Enabled = sigstruc.Enabled
            dgvtemp.Changed = sigstruc.Changed
            ' SigID, SubSig and AlarmSeverity are stored as strings; RefreshSource converts SigID
            ' back with CInt, while SubSigID and Severity stay text.
            dgvtemp.SigID = sigstruc.SigID.ToString
            dgvtemp.SubSigID = sigstruc.SubSig.ToString
            dgvtemp.Name = sigstruc.SigName
            ' Stores the action list; the Action getter builds its display text from it when
            ' RefreshSource reads it.
            dgvtemp.SetAction = sigstruc.EventAction
            dgvtemp.Severity = sigstruc.AlarmSeverity.ToString
            dgvtemp.Engine = sigstruc.Engine

            returnList.Add(dgvtemp)
        Next

        Return returnList

    End Function

    ''' <summary>
    ''' Makes up a list of dummy signatures to display in the deletedsignatures datagridview
    ''' </summary>
    ''' <returns>a fake list of signatures</returns>
    ''' <remarks></remarks>
    Private Function CreateDeletedSignatureSource() As List(Of SignaturesDGV)
        ' Builds one entry with Sig ID 30000. Enabled and Deleted are both True, so RefreshSource
        ' shows it with greenchecknocircle. UniqueID is left at 0, and Changed at False, so that
        ' row gets the blank change icon.
        Dim returnList As New List(Of SignaturesDGV)
        Dim dgvtemp As SignaturesDGV

        dgvtemp = New SignaturesDGV
        dgvtemp.Name = "OldAttack"
        dgvtemp.SigID = "30000"
        dgvtemp.SubSigID = "0"
        Dim looparray As New List(Of SDMClasses.ISignatureEngine.EventActionType)
        looparray.Add(SDMClasses.ISignatureEngine.EventActionType.REMOVE_THIS_PACKET)
        dgvtemp.SetAction = looparray
        dgvtemp.Severity = "high"
        dgvtemp.Engine = "ATOMIC.LP.IP"
        dgvtemp.Enabled = True
        dgvtemp.Deleted = True

        returnList.Add(dgvtemp)

        Return returnList
    End Function

    ''' <summary>
    ''' The button state is updated before the flag is flipped, because ToggleDetailsButtonState
    ''' reads the old value. Going from True: Panel2 collapses, the button becomes 66 wide and shows
    ''' "details", and the flag becomes False.
    ''' </summary>
    Private Sub ToggleDetails()
        ToggleDetailsButtonState()

        If IsDetailsShowing Then
            SplitContainer1.Panel2Collapsed = True
        Else
            SplitContainer1.Panel2Collapsed = False
        End If

        IsDetailsShowing = Not IsDetailsShowing
    End Sub

    ''' <summary>
    ''' Width and X shift by the same 11 pixels, so the right edge stays fixed: at X=100 and width
    ''' 77 the edge is at 177, and at X=111 and width 66 it is still at 177. The Details hover
    ''' handlers use the width as the state marker.
    ''' </summary>
    Private Sub ToggleDetailsButtonState()
        If Not IsDetailsShowing Then

            Button_Details.Width = 77
            Button_Details.Location = New Point(Button_Details.Location.X - 11, Button_Details.Location.Y)
            Button_Details.BackgroundImage = My.Resources.intandcon_summary_norm

        Else
            Button_Details.Width = 66
            Button_Details.Location = New Point(Button_Details.Location.X + 11, Button_Details.Location.Y)
            Button_Details.BackgroundImage = My.Resources.intandcon_details_norm
        End If
    End Sub

    ''' <summary>
    ''' When not expanded, the splitter is set to 100. When expanded, Panel2 shrinks to its minimum
    ''' size: with a height of 400 and Panel2MinSize of 25, SplitterDistance becomes 375. The button
    ''' image is chosen before the flag flips.
    ''' </summary>
    Private Sub ToggleDetailsCollapse()
        ToggleDetailsCollapseButtonState()

        If IsExpandedDetails Then
            SplitContainer1.SplitterDistance = SplitContainer1.Height - SplitContainer1.Panel2MinSize
        Else
            SplitContainer1.SplitterDistance = 100
        End If

        IsExpandedDetails = Not IsExpandedDetails
    End Sub

    Private Sub ToggleDetailsCollapseButtonState()
        If IsExpandedDetails Then
            Button_ExpandCollapse.BackgroundImage = My.Resources.expandUp
        Else
            Button_ExpandCollapse.BackgroundImage = My.Resources.collapseDown
        End If
    End Sub

    ''' <summary>
    ''' Sorting reorders the rows, so the row that holds SelectedUniqueID is found again by its ID
    ''' rather than by its index.
    ''' </summary>
    Private Sub DataGridView2_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.Sorted
        SelectRowItem(DataGridView2)
    End Sub

    ''' <summary>
    ''' Either mouse button records the clicked row's ID. A right click also replaces the selection
    ''' with that one row and opens ContextMenuStrip1 at the cursor, so the menu acts on the row
    ''' just clicked. Clicks outside cells, such as on headers, are ignored.
    ''' </summary>
    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView2.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim dgv As DataGridView = sender
            Dim hti As DataGridView.HitTestInfo = dgv.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                If hti.RowIndex <> -1 Then
                    ContentClicked(hti.RowIndex)
                End If
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    DataGridView2.ClearSelection()
                    DataGridView2.Rows.Item(hti.RowIndex).Selected = True
                    ContextMenuStrip1.Show(dgv, New Point(e.X, e.Y))
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' The hover image is shown only while the button is enabled; MouseLeave always restores the
    ''' normal image. The same pattern repeats for each toolbar button below.
    ''' </summary>
    Private Sub Button_Add_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Add.MouseEnter
        If Button_Add.Enabled = True Then
            Button_Add.BackgroundImage = My.Resources.intandcon_add_hover
        Else
            Button_Add.BackgroundImage = My.Resources.intandcon_add_norm
        End If

    End Sub

    Private Sub Button_Add_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Add.MouseLeave
        Button_Add.BackgroundImage = My.Resources.intandcon_add_norm


    End Sub

    Private Sub Button_Delete_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Delete.MouseEnter
        If Button_Delete.Enabled = True Then
            Button_Delete.BackgroundImage = My.Resources.intandcon_delete_hover
        Else
            Button_Delete.BackgroundImage = My.Resources.intandcon_delete_norm
        End If

    End Sub

    Private Sub Button_Delete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Delete.MouseLeave
        Button_Delete.BackgroundImage = My.Resources.intandcon_delete_norm


    End Sub

    Private Sub Button_Disable_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Disable.MouseEnter
        If Button_Disable.Enabled = True Then
            Me.Button_Disable.BackgroundImage = My.Resources.intandcon_disable_hover
        Else
            Me.Button_Disable.BackgroundImage = My.Resources.intandcon_disable_norm
        End If

    End Sub

    Private Sub Button_Disable_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Disable.MouseLeave
        Me.Button_Disable.BackgroundImage = My.Resources.intandcon_disable_norm


    End Sub

    Private Sub Button_Edit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Edit.MouseEnter
        If Button_Edit.Enabled = True Then
            Me.Button_Edit.BackgroundImage = My.Resources.intandcon_edit_hover
        Else
            Me.Button_Edit.BackgroundImage = My.Resources.intandcon_edit_norm
        End If
    End Sub

    Private Sub Button_Edit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Edit.MouseLeave
        Me.Button_Edit.BackgroundImage = My.Resources.intandcon_edit_norm
    End Sub

    Private Sub Button_Enable_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Enable.MouseEnter
        If Button_Enable.Enabled = True Then
            Me.Button_Enable.BackgroundImage = My.Resources.intandcon_enable_hover
        Else
            Me.Button_Enable.BackgroundImage = My.Resources.intandcon_enable_norm
        End If
    End Sub

    Private Sub Button_Enable_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Enable.MouseLeave
        Me.Button_Enable.BackgroundImage = My.Resources.intandcon_enable_norm
    End Sub

    Private Sub Button_Import_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Import.MouseEnter
        If Button_Import.Enabled = True Then
            Me.Button_Import.BackgroundImage = My.Resources.import_hover
        Else
            Me.Button_Import.BackgroundImage = My.Resources.import_norm
        End If
    End Sub

    Private Sub Button_Import_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Import.MouseLeave
        Me.Button_Import.BackgroundImage = My.Resources.import_norm
    End Sub

    ''' <summary>
    ''' A width of 66 means the button is in its "details" state (set by ToggleDetailsButtonState),
    ''' so the matching hover image is chosen; the other width uses the summary image.
    ''' </summary>
    Private Sub Button_Details_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Details.MouseEnter
        If Button_Details.Enabled = True Then
            If Button_Details.Width = 66 Then
                Me.Button_Details.BackgroundImage = My.Resources.intandcon_details_hover
            Else
                Me.Button_Details.BackgroundImage = My.Resources.intandcon_summary_hover
            End If
        End If

    End Sub

    ''' <summary>
    ''' Uses the same width test as MouseEnter, so leaving restores the normal image for whichever
    ''' state is current.
    ''' </summary>
    Private Sub Button_Details_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Details.MouseLeave
        If Button_Details.Width = 66 Then
            Me.Button_Details.BackgroundImage = My.Resources.intandcon_details_norm
        Else
            Me.Button_Details.BackgroundImage = My.Resources.intandcon_summary_norm
        End If
    End Sub

    Private Sub Button_SelectAll_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SelectAll.MouseEnter
        If Button_SelectAll.Enabled = True Then
            Me.Button_SelectAll.BackgroundImage = My.Resources.SelectAll_hover
        Else
            Me.Button_SelectAll.BackgroundImage = My.Resources.SelectAll_norm
        End If
    End Sub

    Private Sub Button_SelectAll_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SelectAll.MouseLeave
        Me.Button_SelectAll.BackgroundImage = My.Resources.SelectAll_norm
    End Sub

    Private Sub Button_UnDelete_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_UnDelete.MouseEnter
        If Button_UnDelete.Enabled = True Then
            Me.Button_UnDelete.BackgroundImage = My.Resources.undelete_hover
        Else
            Me.Button_UnDelete.BackgroundImage = My.Resources.undelete_norm
        End If
    End Sub

    Private Sub Button_UnDelete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_UnDelete.MouseLeave
        Me.Button_UnDelete.BackgroundImage = My.Resources.undelete_norm
    End Sub

    Private Sub Button_UnDeleteAll_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_UnDeleteAll.MouseEnter
        If Button_UnDeleteAll.Enabled = True Then
            Me.Button_UnDeleteAll.BackgroundImage = My.Resources.undeleteAll_hover
        Else
            Me.Button_UnDeleteAll.BackgroundImage = My.Resources.undeleteAll_norm
        End If
    End Sub

    Private Sub Button_UnDeleteAll_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_UnDeleteAll.MouseLeave
        Me.Button_UnDeleteAll.BackgroundImage = My.Resources.undeleteAll_norm
    End Sub

    Private Sub Button_Details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Details.Click
        ToggleDetails()
    End Sub

    Private Sub Button_UnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_UnDeleteAll.Click

    End Sub

    Private Sub Button_UnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_UnDelete.Click

    End Sub

    Private Sub Button_ExpandCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ExpandCollapse.Click
        ToggleDetailsCollapse()
    End Sub

    ''' <summary>
    ''' Passes the selected signature, looked up in SigTreeData, to AssignActions.LoadForm. After
    ''' LoadForm returns, both grids are rebuilt from the stored list, which also resets
    ''' SelectedUniqueID to -1.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If SigTreeData IsNot Nothing Then
            AssignActions.LoadForm(SigTreeData.GetSigByUniqueID(SelectedUniqueID))

            RefreshSignatureSource(CurrentSigDGVList)
        End If
    End Sub

    Private Sub Button_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Edit.Click
        EditSignature(SelectedUniqueID)
    End Sub

    Private Sub Button_Enable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Enable.Click
        EnableSignature(SelectedUniqueID)
    End Sub

    Private Sub Button_Disable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Disable.Click
        DisableSignature(SelectedUniqueID)
    End Sub

    ''' <summary>
    ''' Row model for one grid line. Actions are written as a list through SetAction and read as
    ''' display text through Action. Deleted defaults to False and is set only by code that builds
    ''' deleted entries.
    ''' </summary>
    Public Class SignaturesDGV
        Private _UniqueID As Integer
        Private _Enabled As Boolean
        Private _Changed As Boolean
        Private _SigID As String
        Private _SubSigID As String
        Private _Name As String
        Private _Action As List(Of SDMClasses.ISignatureEngine.EventActionType)
        Private _Severity As String
        Private _Engine As String

        Private _Deleted As Boolean = False

        Public Property UniqueID() As Integer
            Get
                Return _UniqueID
            End Get
            Set(ByVal Value As Integer)
                _UniqueID = Value
            End Set
        End Property

        Public Property Enabled() As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal Value As Boolean)
                _Enabled = Value
            End Set
        End Property

        Public Property Changed() As Boolean
            Get
                Return _Changed
            End Get
            Set(ByVal Value As Boolean)
                _Changed = Value
            End Set
        End Property

        Public Property SigID() As String
            Get
                Return _SigID
            End Get
            Set(ByVal Value As String)
                _SigID = Value
            End Set
        End Property

        Public Property SubSigID() As String
            Get
                Return _SubSigID
            End Get
            Set(ByVal Value As String)
                _SubSigID = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal Value As String)
                _Name = Value
            End Set
        End Property

        ''' <summary>
        ''' Joins the action names with vbCrLf. A list holding only REMOVE_THIS_PACKET gives
        ''' "REMOVE_THIS_PACKET", two items give two lines, and a Nothing or empty list gives "".
        ''' </summary>
        Public ReadOnly Property Action() As String
            Get
                If _Action IsNot Nothing Then
                    Dim actionText As String = ""
                    For Each item As SDMClasses.ISignatureEngine.EventActionType In _Action
                        If actionText = "" Then
                            actionText = item.ToString
                        Else
                            actionText = actionText & vbCrLf & item.ToString
                        End If
                    Next
                    Return actionText
                Else
                    Return ""
                End If
            End Get
        End Property

        ''' <summary>
        ''' Write-only, so callers always read actions through the formatted Action text.
        ''' </summary>
        Public WriteOnly Property SetAction() As List(Of SDMClasses.ISignatureEngine.EventActionType)
            Set(ByVal value As List(Of SDMClasses.ISignatureEngine.EventActionType))
                _Action = value
            End Set
        End Property

        Public Property Severity() As String
            Get
                Return _Severity
            End Get
            Set(ByVal Value As String)
                _Severity = Value
            End Set
        End Property

        Public Property Engine() As String
            Get
                Return _Engine
            End Get
            Set(ByVal Value As String)
                _Engine = Value
            End Set
        End Property

        Public Property Deleted() As Boolean
            Get
                Return _Deleted
            End Get
            Set(ByVal Value As Boolean)
                _Deleted = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Saves the bitmap in its RawFormat, so the bytes keep the encoding the resource was loaded
    ''' with. ToArray copies the buffer before Using disposes the stream. A Nothing bitmap throws.
    ''' </summary>
    Public Shared Function ConvertToByteArray(ByVal value As System.Drawing.Bitmap) As Byte()
        Using ms As New IO.MemoryStream()
            value.Save(ms, value.RawFormat)
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Scans the rows in order and stops at the first one whose hidden ID matches. It scrolls that
    ''' row to the top using cell 1, because cell 0 is hidden. If no row matches, the current
    ''' selection is left as it is.
    ''' </summary>
    Private Sub SelectRowItem(ByRef theDataGridView As DataGridView)
        For Each row As DataGridViewRow In theDataGridView.Rows
            If CInt(row.Cells(IdColumn).Value) = SelectedUniqueID Then
                theDataGridView.ClearSelection()
                row.Selected = True
                theDataGridView.FirstDisplayedCell = row.Cells(1)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the ID from the hidden column, so the value stays correct after sorting changes row
    ''' positions.
    ''' </summary>
    Private Sub ContentClicked(ByVal rowIndex As Integer)
        SelectedUniqueID = CInt(DataGridView2.Rows.Item(rowIndex).Cells(IdColumn).Value)
    End Sub

    Private Sub EnableSignature(ByVal uniqueID As Integer)
        MessageBox.Show(uniqueID.ToString)
    End Sub

    Private Sub DisableSignature(ByVal uniqueID As Integer)
        MessageBox.Show(uniqueID.ToString)
    End Sub

    ''' <summary>
    ''' The signature is looked up by SelectedUniqueID before being passed to
    ''' Form_EditSignature.LoadForm; nothing happens while SigTreeData is Nothing.
    ''' </summary>
    Private Sub EditSignature(ByVal uniqueID As Integer)
        If SigTreeData IsNot Nothing Then
            Form_EditSignature.LoadForm(SigTreeData.GetSigByUniqueID(SelectedUniqueID))
        End If
    End Sub
End Class
