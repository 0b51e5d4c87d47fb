' Shows the router's QoS policy maps in one grid and the class maps of the selected policy in a
' second grid. RefreshData runs on load, on visibility changes and through the global
' RefreshFuncList. It points QoSPolicies at SDMRouter.PolicyMap, rebuilds the QoSDGV row list,
' rebinds the policy grid and then rebuilds the details grid. Selecting a policy row maps the row
' index back to a policy name, finds the matching PolicyMap and fills DetailsDGV rows from its
' ClassMapList. Each grid binds to an ArrayList of row objects whose property names become the
' column names that the format routines look up.
Imports SDMClasses

Public Class qosconfig_edit

    'Backend List objects for QoS policies -----------
    Dim QoSPolicies As New List(Of PolicyMap)
    ''' <summary>
    ''' Rows shown in the policy grid, one QoSDGV per entry of QoSPolicies and in the same order.
    ''' The selection handler relies on that order when it indexes this list by grid row.
    ''' </summary>
    Dim QoSPoliciesForDG As New ArrayList

    ''' <summary>
    ''' Policy whose class maps fill the details grid; a fresh empty PolicyMap means nothing is
    ''' selected. It keeps its value across RefreshData, so a refresh redraws the details of the
    ''' last selection.
    ''' </summary>
    Dim SelectedQoSPolicy As New PolicyMap

    ''' <summary>
    ''' Rows for the details grid, one DetailsDGV per entry of SelectedQoSPolicy.ClassMapList.
    ''' </summary>
    Dim PolicyDetailsForDG As New ArrayList

#Region "QoS General"

    ''' <summary>
    ''' Registering RefreshData lets other parts of the application redraw this form when router
    ''' data changes; since it may then be called from another thread, RefreshData marshals itself
    ''' back to the UI thread.
    ''' </summary>
    Private Sub QoSEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Call routine to load QoS data from router
        RefreshData()

        'Add data refresh routine to global refresh list
        RefreshFuncList.Add(AddressOf RefreshData)

    End Sub

    ''' <summary>
    ''' VisibleChanged fires when the form is hidden as well as shown, so the grids are rebuilt in
    ''' both cases.
    ''' </summary>
    Private Sub qosconfig_edit_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        'Reload datagrid
        RefreshData()

    End Sub

    ''' <summary>
    ''' Order matters: the policy row list must be cleared before RefreshQoSDG appends to it, or
    ''' each refresh would add a second copy of every row. Invoke blocks the calling thread until
    ''' the UI thread has run this routine.
    ''' </summary>
    Public Sub RefreshData()

        'This test is needed for multithreaded refresh
        If Me.InvokeRequired Then

            'This line is for multithreaded refresh
            Me.Invoke(New RefreshFuncType(AddressOf RefreshData))

        Else

            'This routine will establish the QoS policy list from the main application list
            ReLoadTempQoS()

            'Refresh QoS data
            RefreshQoSDG()

            RefreshDetailsDG()

        End If

    End Sub

    ''' <summary>
    ''' Only the policy row list is cleared here; RefreshDetailsDG clears its own list.
    ''' </summary>
    Private Sub ReLoadTempQoS()

        'Get QoS Policies from software router object
        QoSPolicies = SDMRouter.PolicyMap

        'Clear out temporary objects
        QoSPoliciesForDG.Clear()

    End Sub

    Private Sub RefreshQoSDG()

        'Load the ArrayList for display
        CreateQoSSource()

        'Create datagridview data sources from list-based containers
        Dim QoSBS As New BindingSource
        QoSBS.ResetBindings(False)
        QoSBS.DataSource = QoSPoliciesForDG

        'Clear out old columns
        QoSPoliciesDGV.Columns.Clear()

        'Load the data into the datagridview
        QoSPoliciesDGV.DataSource = Nothing
        ' Clearing the columns and setting the source to Nothing first makes the grid generate its
        ' columns afresh from the QoSDGV properties.
        QoSPoliciesDGV.DataSource = QoSBS

        ' An empty ArrayList gives the grid no item type to generate columns from, so the four
        ' columns are added by hand under the same names; without them FormatQoSDG would fail on
        ' its first lookup by name. QoSPolicies.Count equals the row count because CreateQoSSource
        ' adds one row per policy.
        If QoSPolicies.Count = 0 Then

            QoSPoliciesDGV.Columns.Add("Name", "Policy Name")
            QoSPoliciesDGV.Columns.Add("Type", "Policy Type")
            QoSPoliciesDGV.Columns.Add("InterfaceName", "Applied to Interface")
            QoSPoliciesDGV.Columns.Add("IPAddress", "IP Address")

        End If

        FormatQoSDG()

    End Sub

    Private Sub CreateQoSSource()
        For Each QoS As PolicyMap In QoSPolicies
            Dim QoSDGVItem As New QoSDGV
            QoSDGVItem.Name = QoS.PolicyName
            QoSDGVItem.Type = QoS.PolicyType
            QoSDGVItem.InterfaceName = QoS.InterfaceName
            QoSDGVItem.IPAddress = QoS.IPAddress

            'Add to DataGridView datasource
            QoSPoliciesForDG.Add(QoSDGVItem)
        Next

    End Sub

    Private Sub FormatQoSDG()
        QoSPoliciesDGV.Columns.Item("Name").HeaderText = "Policy Name"
        QoSPoliciesDGV.Columns.Item("Type").HeaderText = "Policy Type"
        QoSPoliciesDGV.Columns.Item("InterfaceName").HeaderText = "Applied to Interface"
        QoSPoliciesDGV.Columns.Item("IPAddress").HeaderText = "IP Address"

        ' The four widths add up to 727 pixels, the same total as the details grid's eight
        ' columns.
        QoSPoliciesDGV.Columns.Item("Name").Width = 182
        QoSPoliciesDGV.Columns.Item("Type").Width = 181
        QoSPoliciesDGV.Columns.Item("InterfaceName").Width = 182
        QoSPoliciesDGV.Columns.Item("IPAddress").Width = 182

    End Sub

#End Region

    ''' <summary>
    ''' Row object for the policy grid. Its property names become the column names that FormatQoSDG
    ''' and the empty-list case look up, so renaming a property means changing those strings too.
    ''' </summary>
    Public Class QoSDGV
        Private NameObj As String
        Private TypeObj As String
        Private InterfaceNameObj As String
        Private IPAddressObj As String

        Public Property Name() As String
            Get
                Return NameObj
            End Get
            Set(ByVal Value As String)
                NameObj = Value
            End Set
        End Property

        Public Property Type() As String
            Get
                Return TypeObj
            End Get
            Set(ByVal Value As String)
                TypeObj = Value
            End Set
        End Property

        Public Property InterfaceName() As String
            Get
                Return InterfaceNameObj
            End Get
            Set(ByVal Value As String)
                InterfaceNameObj = Value
            End Set
        End Property

        Public Property IPAddress() As String
            Get
                Return IPAddressObj
            End Get
            Set(ByVal Value As String)
                IPAddressObj = Value
            End Set
        End Property

    End Class

#Region "QoS Policies Selected"

    ''' <summary>
    ''' Selection changes also fire while the grid is being rebound, when the current cell may be
    ''' missing or point past the rebuilt list. The guard below handles those cases, and the empty
    ''' Catch swallows any other failure, leaving the previous selection in place.
    ''' </summary>
    Private Sub QoSPoliciesDGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QoSPoliciesDGV.SelectionChanged
        Dim CurrentRow As Integer
        Dim SelectedDGQoSObj As New QoSDGV

        Try

            ' With no current cell, or one on a row the rebuilt list no longer has, no policy is
            ' selected.
            If QoSPoliciesDGV.CurrentCell Is Nothing OrElse QoSPoliciesDGV.CurrentCell.RowIndex >= QoSPoliciesForDG.Count Then
                SelectedQoSPolicy = New PolicyMap
                ' Exit Try skips the details rebuild, so the details grid keeps its rows until the
                ' next RefreshDetailsDG call.
                Exit Try
            End If

            'Get the data from the DGV row
            CurrentRow = QoSPoliciesDGV.CurrentCell.RowIndex
            ' Rows sit in QoSPolicies order, so the row index picks the right QoSDGV. The policy
            ' is then found again by name, so two policies with the same name resolve to whichever
            ' one GetPolicyByName returns.
            SelectedDGQoSObj = QoSPoliciesForDG.Item(CurrentRow)

            'Use the name from the DGV row to select the backend QoS object
            SelectedQoSPolicy = QoSPolicies.Item(PolicyMap.GetPolicyByName(SelectedDGQoSObj.Name, QoSPolicies))

            RefreshDetailsDG()

        Catch ex As Exception


        End Try
    End Sub

    Private Sub RefreshDetailsDG()

        'Clear out temporary objects
        PolicyDetailsForDG.Clear()

        'Load the ArrayList for display
        CreateDetailsSource()

        'Create datagridview data sources from list-based containers
        Dim DetailsBS As New BindingSource
        DetailsBS.ResetBindings(False)
        DetailsBS.DataSource = PolicyDetailsForDG

        'Clear out old columns
        PolicyDetailsDGV.Columns.Clear()

        'Load the data into the datagridview
        PolicyDetailsDGV.DataSource = Nothing
        PolicyDetailsDGV.DataSource = DetailsBS

        ' As with the policy grid, an empty list yields no generated columns, so all eight are
        ' added by name for FormatDetailsDG to find.
        If PolicyDetailsForDG.Count = 0 Then

            PolicyDetailsDGV.Columns.Add("TrafficType", "Traffic Type")
            PolicyDetailsDGV.Columns.Add("Name", "Class Name")
            PolicyDetailsDGV.Columns.Add("Enabled", "Enabled")
            PolicyDetailsDGV.Columns.Add("Protocols", "Protocols")
            PolicyDetailsDGV.Columns.Add("Queuing", "Queuing")
            PolicyDetailsDGV.Columns.Add("Percent", "Percent")
            PolicyDetailsDGV.Columns.Add("RemainingPercent", "Remaining Percent")
            PolicyDetailsDGV.Columns.Add("DSCP", "DSCP")

        End If

        FormatDetailsDG()

    End Sub

    Private Sub CreateDetailsSource()

        ' Each entry pairs a ClassMap, which supplies the traffic type, name, enabled flag and
        ' protocols, with the queuing, percent and DSCP values the policy applies to it.
        For Each PolicySub As PolicyMapSubclass In SelectedQoSPolicy.ClassMapList
            Dim ClassMapItem As ClassMap = PolicySub.ClassMap

            Dim DetailsDGVItem As New DetailsDGV
            DetailsDGVItem.TrafficType = ClassMapItem.TrafficType
            DetailsDGVItem.Name = ClassMapItem.MapName

            If ClassMapItem.Enabled = True Then
                DetailsDGVItem.Enabled = "Yes"
            Else
                DetailsDGVItem.Enabled = "No"
            End If

            DetailsDGVItem.Protocols = ClassMapItem.ProtocolsString
            DetailsDGVItem.Queuing = PolicySub.Queuing
            ' Percentages are stored as text. The DetailsDGV getters turn "0" into an empty cell,
            ' so a class with Percent 0 and RemainingPercent 40 shows a blank cell and "40".
            DetailsDGVItem.Percent = PolicySub.Percent.ToString
            DetailsDGVItem.RemainingPercent = PolicySub.RemainingPercent.ToString
            DetailsDGVItem.DSCP = PolicySub.DSCP

            PolicyDetailsForDG.Add(DetailsDGVItem)

        Next

    End Sub

    Private Sub FormatDetailsDG()

        ' Only three headers are set because the other five property names already read the same
        ' as their headers.
        PolicyDetailsDGV.Columns.Item("TrafficType").HeaderText = "Traffic Type"
        PolicyDetailsDGV.Columns.Item("Name").HeaderText = "Class Name"
        PolicyDetailsDGV.Columns.Item("RemainingPercent").HeaderText = "Remaining Percent"

        PolicyDetailsDGV.Columns.Item("TrafficType").Width = 100
        PolicyDetailsDGV.Columns.Item("Name").Width = 170
        PolicyDetailsDGV.Columns.Item("Enabled").Width = 64
        PolicyDetailsDGV.Columns.Item("Protocols").Width = 74
        PolicyDetailsDGV.Columns.Item("Queuing").Width = 64
        PolicyDetailsDGV.Columns.Item("Percent").Width = 64
        PolicyDetailsDGV.Columns.Item("RemainingPercent").Width = 128
        PolicyDetailsDGV.Columns.Item("DSCP").Width = 63

    End Sub

    ''' <summary>
    ''' Row object for the details grid. Every value is a string so that the percent getters can
    ''' show a zero as a blank cell.
    ''' </summary>
    Public Class DetailsDGV
        Private TrafficTypeObj As String
        Private NameObj As String
        Private EnabledObj As String
        Private ProtocolsObj As String
        Private QueuingObj As String
        Private PercentObj As String
        Private RemainingPercentObj As String
        Private DSCPObj As String

        Public Property TrafficType() As String
            Get
                Return TrafficTypeObj
            End Get
            Set(ByVal Value As String)
                TrafficTypeObj = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return NameObj
            End Get
            Set(ByVal Value As String)
                NameObj = Value
            End Set
        End Property

        Public Property Enabled() As String
            Get
                Return EnabledObj
            End Get
            Set(ByVal Value As String)
                EnabledObj = Value
            End Set
        End Property

        Public Property Protocols() As String
            Get
                Return ProtocolsObj
            End Get
            Set(ByVal Value As String)
                ProtocolsObj = Value
            End Set
        End Property

        Public Property Queuing() As String
            Get
                Return QueuingObj
            End Get
            Set(ByVal Value As String)
                QueuingObj = Value
            End Set
        End Property

        Public Property Percent() As String
            Get
                ' Only the exact text "0" is hidden; a value such as "0.5" or "00" is shown as is.
                If PercentObj = "0" Then
                    Return ""
                Else
                    Return PercentObj
                End If
            End Get
            Set(ByVal Value As String)
                PercentObj = Value
            End Set
        End Property

        Public Property RemainingPercent() As String
            Get
                If RemainingPercentObj = "0" Then
                    Return ""
                Else
                    Return RemainingPercentObj
                End If
            End Get
            Set(ByVal Value As String)
                RemainingPercentObj = Value
            End Set
        End Property

        Public Property DSCP() As String
            Get
                Return DSCPObj
            End Get
            Set(ByVal Value As String)
                DSCPObj = Value
            End Set
        End Property

    End Class

#End Region

End Class
