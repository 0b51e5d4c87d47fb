''' <summary>
''' Lists the router's DHCP pools in one grid and shows the selected pool's pushed parameters in a
''' second grid, with buttons that open dialogs to add a pool, edit it or view its status.
''' RefreshData rebuilds both grids from GlobalFunctions.SDMRouter.DhcpPools and then selects the
''' first row through DhcpPoolSelected. DhcpPoolSelected fills the details grid and stores a clone
''' of that pool in _SelectedPool for the buttons to use. RefreshData is also registered in the
''' shared GlobalFunctions.RefreshFuncList so other code can ask for a reload, and such calls are
''' marshalled onto the UI thread.
''' </summary>
Public Class addtasks_dhcppools

    Private Class DhcpPoolDGV
        Property PoolName As String
        Property PoolInterface As String
    End Class

    Private Class DhcpPoolDetailsDGV
        Property ParametersPushed As String
        Property Value As String
    End Class

    ''' <summary>
    ''' Clone of the pool shown in the details grid, or Nothing until a pool has been selected;
    ''' every button handler checks for Nothing before using it.
    ''' </summary>
    Private _SelectedPool As SDMClasses.DhcpPool

    Private Sub Button_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add.Click
        Dim frm As New AddDhcpPool
        frm.LoadForm()

        ' Rebuilds the grids from the router's list once LoadForm returns, so a pool added there
        ' can appear.
        RefreshData()
    End Sub

    Private Sub Button_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Edit.Click
        If _SelectedPool Is Nothing = False Then
            Dim frm As New AddDhcpPool
            frm.LoadForm(_SelectedPool)
        End If
    End Sub

    Private Sub Button_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete.Click
        If _SelectedPool Is Nothing = False Then
            Dim frm As New frmWarningDialogYesNo("")
            frm.Message = "Are you sure you want to delete this DHCP Pool (" & _SelectedPool.Name & ")?"
            If frm.ShowDialog() = Windows.Forms.DialogResult.Yes Then

            End If
        End If
    End Sub

    Private Sub Button_PoolStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PoolStatus.Click
        If _SelectedPool Is Nothing = False Then
            Dim frm As New DhcpPoolStatus
            frm.LoadForm(_SelectedPool.Name)
        End If
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Initialize()
    End Sub

    Private Sub Initialize()
        RefreshData()

        ' Initialize runs once from the constructor, and the delegate is removed again when the
        ' control is disposed.
        GlobalFunctions.RefreshFuncList.Add(New GlobalFunctions.RefreshFuncType(AddressOf RefreshData))
    End Sub

    Private Sub addtasks_dhcppools_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        GlobalFunctions.RefreshFuncList.Remove(New GlobalFunctions.RefreshFuncType(AddressOf RefreshData))
    End Sub

    Public Sub RefreshData()
        If Me.InvokeRequired = True Then
            ' Invoke runs RefreshData again on the UI thread and waits for it, where
            ' InvokeRequired is False and the grids can be touched.
            Me.Invoke(New GlobalFunctions.RefreshFuncType(AddressOf RefreshData))
        Else
            DhcpPoolsDGV.DataSource = GetDhcpPoolSource(GlobalFunctions.SDMRouter.DhcpPools)
            ' An empty typed list clears the old details while still giving the grid the
            ' ParametersPushed column that FormatDhcpPoolDetailsDgv renames.
            DhcpPoolsDetailsDGV.DataSource = New List(Of DhcpPoolDetailsDGV)

            FormatDhcpPoolDgv(DhcpPoolsDGV)
            FormatDhcpPoolDetailsDgv(DhcpPoolsDetailsDGV)

            If DhcpPoolsDGV.Rows.Count > 0 Then
                ' Cell at column 0, row 0 is the first pool's name, so the first pool is selected
                ' after every refresh.
                DhcpPoolSelected(CStr(DhcpPoolsDGV.Item(0, 0).Value))
            Else
                Button_Delete.Enabled = False
                Button_Edit.Enabled = False
                Button_PoolStatus.Enabled = False
            End If
        End If
    End Sub

    Private Sub DhcpPoolSelected(ByVal pPoolName As String)

        Dim index As Integer = GlobalFunctions.SDMRouter.GetIndexOfDhcpPoolByName(pPoolName)
        ' An index of -1 means no pool has that name; the details, label and _SelectedPool then
        ' keep whatever they held before.
        If index <> -1 Then
            DhcpPoolsDetailsDGV.DataSource = GetDhcpPoolDetailSource(GlobalFunctions.SDMRouter.DhcpPools(index))
            FormatDhcpPoolDetailsDgv(DhcpPoolsDetailsDGV)

            Button_Delete.Enabled = False
            Button_Edit.Enabled = False
            Button_PoolStatus.Enabled = True

            ' A clone, so later changes to _SelectedPool do not alter the pool held in the
            ' router's list.
            _SelectedPool = CType(GlobalFunctions.SDMRouter.DhcpPools(index).Clone, SDMClasses.DhcpPool)

            Label_PoolName.Text = _SelectedPool.Name
        End If

    End Sub

    Private Function GetDhcpPoolSource(ByVal pData As List(Of SDMClasses.DhcpPool)) As List(Of DhcpPoolDGV)
        Dim Source As New List(Of DhcpPoolDGV)

        ' A Nothing or empty list yields an empty source, which leaves the grid with no rows and
        ' RefreshData disables the buttons.
        If pData Is Nothing = False AndAlso pData.Count > 0 Then
            For Each dhcpPool As SDMClasses.DhcpPool In pData
                Dim Temp As New DhcpPoolDGV
                Temp.PoolName = dhcpPool.Name
                ' Only the name is filled, so the Interface column stays blank.
                Source.Add(Temp)
            Next
        End If

        Return Source
    End Function

    Private Function GetDhcpPoolDetailSource(ByVal pData As SDMClasses.DhcpPool) As List(Of DhcpPoolDetailsDGV)
        Dim Source As New List(Of DhcpPoolDetailsDGV)
        Dim Temp As DhcpPoolDetailsDGV

        '############# DHCP Pool Range ################
        Temp = New DhcpPoolDetailsDGV
        Temp.ParametersPushed = "DHCP Pool Range"
        Temp.Value = pData.StartingIP & "-" & pData.EndingIP
        Source.Add(Temp)

        '################ Default Router IP Address ####################
        Temp = New DhcpPoolDetailsDGV
        Temp.ParametersPushed = "Default router IP address"
        ' A Nothing or empty router address is shown as "<None>" rather than a blank cell.
        If String.IsNullOrEmpty(pData.DefaultRouter) = True Then
            Temp.Value = "<None>"
        Else
            Temp.Value = pData.DefaultRouter
        End If
        Source.Add(Temp)

        '############ DNS Servers -  NOT SUPPORTED ##########
        Temp = New DhcpPoolDetailsDGV
        Temp.ParametersPushed = "DNS Servers"
        Temp.Value = "<None>"
        Source.Add(Temp)

        '############ WINS Servers - NOT SUPPORTED ##########
        Temp = New DhcpPoolDetailsDGV
        Temp.ParametersPushed = "WINS Servers"
        Temp.Value = "<None>"
        Source.Add(Temp)

        '############ Domain Name - NOT SUPPORTED ##########
        Temp = New DhcpPoolDetailsDGV
        Temp.ParametersPushed = "Domain Name"
        Temp.Value = "<None>"
        Source.Add(Temp)

        '############ Lease Time - NOT SUPPORTED ##########
        Temp = New DhcpPoolDetailsDGV
        Temp.ParametersPushed = "Lease Time"
        Temp.Value = "<None>"
        Source.Add(Temp)

        '############ Import All ##########
        Temp = New DhcpPoolDetailsDGV
        Temp.ParametersPushed = "Import All"
        If pData.ImportEnabled = True Then
            Temp.Value = "True"
        Else
            Temp.Value = "False"
        End If
        Source.Add(Temp)


        Return Source

    End Function

    Private Sub FormatDhcpPoolDgv(ByRef pDgv As DataGridView)
        ' Columns must already exist, or the lookup returns Nothing and setting HeaderText throws.
        pDgv.Columns("PoolName").HeaderText = "Pool Name"
        pDgv.Columns("PoolInterface").HeaderText = "Interface"
    End Sub

    Private Sub FormatDhcpPoolDetailsDgv(ByRef pDgv As DataGridView)
        pDgv.Columns("ParametersPushed").HeaderText = "Parameters Pushed to client"

    End Sub
End Class
