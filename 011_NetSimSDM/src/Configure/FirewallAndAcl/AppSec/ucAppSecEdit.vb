' Hosts the application-security policy editor: a row of image buttons, each paired with one
' sub-editor user control shown in pnlEdit, plus a tree of protocol categories tied to the
' applications grid. _ucCurrent records the active section, and each sub-editor's Tag points back
' to its button, so a click can put the old button back to its "up" image before marking the new
' one "down". Selecting a tree node decides which category list of the current policy the
' applications grid binds to. Check marks flow both ways between tree leaves and grid rows. The
' setPolicy overloads hand one policy to every sub-editor and should run before the tree is used.
Imports NetSimSDM.GlobalFunctions
Imports System.Runtime.InteropServices


Namespace Configure.FirewallAndAcl.AppSec
Public Class ucAppSecEdit


#Region "UserControls"
    ''' <summary>
    ''' Each sub-editor is created once, as a field initializer, and never reassigned. Switching
    ''' sections changes which instance is loaded; it does not build new ones, so edits made in a
    ''' section stay on that instance.
    ''' </summary>
    Private WithEvents _ucApplications As New NetSimSDM.Configure.FirewallAndAcl.AppSec.Edit.ucApplicationsAndProtocols
    Private _ucEmail As New NetSimSDM.Configure.FirewallAndAcl.AppSec.Edit.ucEmail
    Private _ucIM As New NetSimSDM.Configure.FirewallAndAcl.AppSec.Edit.ucInstantMessaging
    Private _ucP2P As New NetSimSDM.Configure.FirewallAndAcl.AppSec.Edit.ucPeerToPeer
    Private _ucURLFiltering As New NetSimSDM.Configure.FirewallAndAcl.AppSec.Edit.ucFiltering
    Private _ucFilterServers As New NetSimSDM.Configure.FirewallAndAcl.AppSec.Edit.ucFilterServers
    Private _ucHeaderOptions As New NetSimSDM.Configure.FirewallAndAcl.AppSec.Edit.ucHeader
    Private _ucContentOptions As New NetSimSDM.Configure.FirewallAndAcl.AppSec.Edit.ucContent
    Private _ucHTTP As New NetSimSDM.Configure.FirewallAndAcl.AppSec.Edit.ucHttp

    ''' <summary>
    ''' Holds all nine sub-editors. The constructor passes this list to AddNewControls, and most
    ''' click handlers pass it to the two-argument LoadControl.
    ''' </summary>
    Private UserControls As New List(Of UserControl)

#End Region

    ''' <summary>
    ''' Tracks the active section. MouseLeave handlers read it to keep the active button pressed.
    ''' Click handlers read its Tag to find the button to release, so every control stored here must
    ''' carry its button in Tag.
    ''' </summary>
    Private _ucCurrent As UserControl

    ''' <summary>
    ''' A WithEvents alias of the applications grid, so this class can handle that grid's
    ''' CurrentCellDirtyStateChanged and CellValueChanged events.
    ''' </summary>
    Private WithEvents _dgv As DataGridView

#Region "Properties"
    ''' <summary>
    ''' Read-only accessors for the nine sub-editors. The handlers below also use them in place of
    ''' the private fields, so both names refer to the same instance.
    ''' </summary>
    Public ReadOnly Property ucEmail() As Edit.ucEmail
        Get
            Return _ucEmail
        End Get
    End Property

    Public ReadOnly Property ucIM() As Edit.ucInstantMessaging
        Get
            Return _ucIM
        End Get
    End Property

    Public ReadOnly Property ucP2P() As Edit.ucPeerToPeer
        Get
            Return _ucP2P
        End Get
    End Property

    Public ReadOnly Property ucApplications() As Edit.ucApplicationsAndProtocols
        Get
            Return _ucApplications
        End Get
    End Property

    Public ReadOnly Property ucURLFiltering() As Edit.ucFiltering
        Get
            Return _ucURLFiltering
        End Get
    End Property

    Public ReadOnly Property ucFilterServers() As Edit.ucFilterServers
        Get
            Return _ucFilterServers
        End Get
    End Property

    Public ReadOnly Property ucHeaderOptions() As Edit.ucHeader
        Get
            Return _ucHeaderOptions
        End Get
    End Property

    Public ReadOnly Property ucContentOptions() As Edit.ucContent
        Get
            Return _ucContentOptions
        End Get
    End Property

    Public ReadOnly Property ucHTTP() As Edit.ucHttp
        Get
            Return _ucHTTP
        End Get
    End Property

#End Region

    Public Sub New()
        ' Assigned before InitializeComponent. This works because _ucApplications already exists
        ' from its field initializer, and assigning a WithEvents field hooks the Handles _dgv
        ' handlers.
        Me._dgv = _ucApplications.dgvApplications

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._ucApplications.Tag = btnApplications
        ' The Tags are set after InitializeComponent because the buttons are created there. Each
        ' Tag gives the sub-editor its button, which SetButtonImageUp later resolves by Name.
        Me._ucContentOptions.Tag = btnContentOptions
        Me._ucEmail.Tag = btnEmail
        Me._ucFilterServers.Tag = btnURLFilterServers
        Me._ucHeaderOptions.Tag = btnHeaderOptions
        Me._ucHTTP.Tag = btnHTTP
        Me._ucIM.Tag = btnIM
        Me._ucP2P.Tag = btnP2P
        Me._ucURLFiltering.Tag = btnURLFiltering

        With Me.UserControls
            .Add(_ucEmail)
            .Add(_ucIM)
            .Add(_ucP2P)
            .Add(_ucURLFiltering)
            .Add(_ucFilterServers)
            .Add(_ucHTTP)
            .Add(_ucHeaderOptions)
            .Add(_ucContentOptions)
            .Add(_ucApplications)
        End With

        ' The whole list is handed over with pnlEdit and two zero arguments, before any section is
        ' loaded.
        AddNewControls(UserControls, pnlEdit, 0, 0)

        ' The e-mail section is the starting section, so _ucCurrent is never Nothing once
        ' construction ends. The MouseLeave and Click handlers dereference it without a check.
        Me._ucCurrent = ucEmail
        LoadControl(_ucCurrent)


    End Sub

#Region "MouseEnter"

    ''' <summary>
    ''' Each MouseEnter shows that button's "down" image as a hover effect, whatever section is
    ''' active.
    ''' </summary>
    Private Sub btnApplications_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApplications.MouseEnter
        btnApplications.BackgroundImage = My.Resources.appsec_applications_down
    End Sub

    ''' <summary>
    ''' Each MouseLeave restores the "up" image only when the button's own section isn't active, so
    ''' the active button stays pressed. Equals is not overridden by these controls, so it compares
    ''' references.
    ''' </summary>
    Private Sub btnApplications_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApplications.MouseLeave
        If Not _ucCurrent.Equals(ucApplications) Then btnApplications.BackgroundImage = My.Resources.appsec_applications_up
    End Sub

    Private Sub btnEmail_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.MouseEnter
        btnEmail.BackgroundImage = My.Resources.appsec_email_down
    End Sub

    Private Sub btnEmail_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.MouseLeave
        If Not _ucCurrent.Equals(ucEmail) Then btnEmail.BackgroundImage = My.Resources.appsec_email_up
    End Sub

    Private Sub btnContentOptions_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContentOptions.MouseEnter
        btnContentOptions.BackgroundImage = My.Resources.appsec_content_down
    End Sub

    Private Sub btnContentOptions_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContentOptions.MouseLeave
        If Not _ucCurrent.Equals(ucContentOptions) Then btnContentOptions.BackgroundImage = My.Resources.appsec_content_up
    End Sub

    Private Sub btnHeaderOptions_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHeaderOptions.MouseEnter
        btnHeaderOptions.BackgroundImage = My.Resources.appsec_header_down
    End Sub

    Private Sub btnHeaderOptions_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHeaderOptions.MouseLeave
        If Not _ucCurrent.Equals(ucHeaderOptions) Then btnHeaderOptions.BackgroundImage = My.Resources.appsec_header_up
    End Sub

    Private Sub btnHTTP_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHTTP.MouseEnter
        btnHTTP.BackgroundImage = My.Resources.appsec_http_down
    End Sub

    Private Sub btnHTTP_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHTTP.MouseLeave
        If Not _ucCurrent.Equals(ucHTTP) Then btnHTTP.BackgroundImage = My.Resources.appsec_http_up
    End Sub

    Private Sub btnIM_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIM.MouseEnter
        btnIM.BackgroundImage = My.Resources.appsec_im_down
    End Sub

    Private Sub btnIM_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIM.MouseLeave
        If Not _ucCurrent.Equals(ucIM) Then btnIM.BackgroundImage = My.Resources.appsec_im_up
    End Sub

    Private Sub btnP2P_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP2P.MouseEnter
        btnP2P.BackgroundImage = My.Resources.appsec_p2p_down
    End Sub

    Private Sub btnP2P_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP2P.MouseLeave
        If Not _ucCurrent.Equals(ucP2P) Then btnP2P.BackgroundImage = My.Resources.appsec_p2p_up
    End Sub

    Private Sub btnURLFiltering_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnURLFiltering.MouseEnter
        btnURLFiltering.BackgroundImage = My.Resources.appsec_url_filtering_down
    End Sub

    Private Sub btnURLFiltering_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnURLFiltering.MouseLeave
        If Not _ucCurrent.Equals(ucURLFiltering) Then btnURLFiltering.BackgroundImage = My.Resources.appsec_url_filtering_up
    End Sub

    Private Sub btnURLFilterServers_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnURLFilterServers.MouseEnter
        btnURLFilterServers.BackgroundImage = My.Resources.appsec_url_filter_servers_down
    End Sub

    Private Sub btnURLFilterServers_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnURLFilterServers.MouseLeave
        If Not _ucCurrent.Equals(ucFilterServers) Then btnURLFilterServers.BackgroundImage = My.Resources.appsec_url_filter_servers_up
    End Sub

#End Region

#Region "Clickables"

    ''' <summary>
    ''' Unlike the other buttons, this handler loads no panel itself. It only shows the tree, and
    ''' the applications editor is loaded when a tree node is selected
    ''' (trvApplications_AfterSelect).
    ''' </summary>
    Private Sub btnApplications_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplications.Click

        ' Releases whichever button belongs to the section that was active, found through its Tag.
        ' For example, leaving HTTP casts ucHTTP.Tag to btnHTTP and sets appsec_http_up.
        SetButtonImageUp(CType(_ucCurrent.Tag, Button))
        btnApplications.BackgroundImage = My.Resources.appsec_applications_down

        _ucCurrent = ucApplications
        trvApplications.Visible = True

    End Sub

    ''' <summary>
    ''' Every section except Applications hides the tree, since only the applications editor is
    ''' driven by it. The steps are the same in each: release the old button, press this one, then
    ''' load the new section.
    ''' </summary>
    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        SetButtonImageUp(CType(_ucCurrent.Tag, Button))
        btnEmail.BackgroundImage = My.Resources.appsec_email_down

        Me.trvApplications.Visible = False
        _ucCurrent = ucEmail
        ' Called with the full list here. The constructor and the tree handler call LoadControl
        ' with only the control.
        GlobalFunctions.LoadControl(_ucCurrent, UserControls)
    End Sub

    Private Sub btnHTTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHTTP.Click
        SetButtonImageUp(CType(_ucCurrent.Tag, Button))
        btnHTTP.BackgroundImage = My.Resources.appsec_http_down

        trvApplications.Visible = False

        _ucCurrent = ucHTTP
        GlobalFunctions.LoadControl(_ucCurrent, UserControls)
    End Sub

    Private Sub btnP2P_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP2P.Click
        SetButtonImageUp(CType(_ucCurrent.Tag, Button))
        btnP2P.BackgroundImage = My.Resources.appsec_p2p_down

        trvApplications.Visible = False
        _ucCurrent = ucP2P
        LoadControl(_ucCurrent, UserControls)
    End Sub

    Private Sub btnIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIM.Click
        SetButtonImageUp(CType(_ucCurrent.Tag, Button))
        btnIM.BackgroundImage = My.Resources.appsec_im_down

        trvApplications.Visible = False
        _ucCurrent = ucIM
        LoadControl(_ucCurrent, UserControls)
    End Sub

    Private Sub btnContentOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContentOptions.Click
        SetButtonImageUp(CType(_ucCurrent.Tag, Button))
        btnContentOptions.BackgroundImage = My.Resources.appsec_content_down

        trvApplications.Visible = False

        _ucCurrent = ucContentOptions
        LoadControl(_ucCurrent, UserControls)

    End Sub

    Private Sub btnHeaderOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHeaderOptions.Click
        SetButtonImageUp(CType(_ucCurrent.Tag, Button))
        btnHeaderOptions.BackgroundImage = My.Resources.appsec_header_down

        trvApplications.Visible = False

        _ucCurrent = ucHeaderOptions
        LoadControl(_ucCurrent, UserControls)

    End Sub

    Private Sub btnURLFilterServers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnURLFilterServers.Click
        SetButtonImageUp(CType(_ucCurrent.Tag, Button))
        btnURLFilterServers.BackgroundImage = My.Resources.appsec_url_filter_servers_down

        trvApplications.Visible = False

        _ucCurrent = ucFilterServers
        LoadControl(_ucCurrent, UserControls)

    End Sub

    Private Sub btnURLFiltering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnURLFiltering.Click
        SetButtonImageUp(CType(_ucCurrent.Tag, Button))
        btnURLFiltering.BackgroundImage = My.Resources.appsec_url_filtering_down

        trvApplications.Visible = False

        _ucCurrent = ucURLFiltering
        LoadControl(_ucCurrent, UserControls)

    End Sub

    ''' <summary>
    ''' Picks the "up" image by the button's Name, not by reference. A button whose Name matches no
    ''' case is left unchanged, so renaming a button means updating this Select.
    ''' </summary>
    Private Sub SetButtonImageUp(ByRef ButtonToChange As Button)
        Select Case ButtonToChange.Name
            Case "btnApplications"
                btnApplications.BackgroundImage = My.Resources.appsec_applications_up
            Case "btnContentOptions"
                btnContentOptions.BackgroundImage = My.Resources.appsec_content_up
            Case "btnHeaderOptions"
                btnHeaderOptions.BackgroundImage = My.Resources.appsec_header_up
            Case "btnHTTP"
                btnHTTP.BackgroundImage = My.Resources.appsec_http_up
            Case "btnEmail"
                btnEmail.BackgroundImage = My.Resources.appsec_email_up
            Case "btnP2P"
                btnP2P.BackgroundImage = My.Resources.appsec_p2p_up
            Case "btnIM"
                btnIM.BackgroundImage = My.Resources.appsec_im_up
            Case "btnURLFilterServers"
                btnURLFilterServers.BackgroundImage = My.Resources.appsec_url_filter_servers_up
            Case "btnURLFiltering"
                btnURLFiltering.BackgroundImage = My.Resources.appsec_url_filtering_up
        End Select

    End Sub

#End Region

#Region "TreeView"

    ''' <summary>
    ''' Keeps the tree in step with the grid. It takes the bound item at the grid's current row and
    ''' finds a tree node whose key equals the item's lowercased name, searching every level. A
    ''' match must exist, because the first element of the result is used directly.
    ''' </summary>
    Private Sub dgv_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv.CellValueChanged
        Dim sourceApp As SDMClasses.AppSec.Application
        sourceApp = CType(Me._ucApplications.srcDGVApplications.Item(Me._dgv.CurrentRow.Index), SDMClasses.AppSec.Application)
        ' Setting Checked raises trvApplications_AfterCheck, which writes the same value back to
        ' the item and resets bindings. The round trip writes an unchanged value, so it settles.
        trvApplications.Nodes.Find(sourceApp.Name.ToLower, True)(0).Checked = sourceApp.IsChecked

    End Sub

#Region "Events"

    ''' <summary>
    ''' A checkbox cell normally commits its value only when the cell loses focus. Committing on the
    ''' dirty-state change makes CellValueChanged fire as soon as the box is clicked, so the tree
    ''' updates at once.
    ''' </summary>
    Private Sub dgv_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dgv.CurrentCellDirtyStateChanged
        _dgv.CommitEdit(DataGridViewDataErrorContexts.LeaveControl)
    End Sub

    ''' <summary>
    ''' Keeps the grid in step with the tree. It handles a leaf by updating its bound item, and a
    ''' category node by pushing its state down to each child.
    ''' </summary>
    Private Sub trvApplications_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvApplications.AfterCheck
        ' Selecting the node first raises AfterSelect, which binds the grid to this node's
        ' category list. The index lookup below then reads the right list.
        Me.trvApplications.SelectedNode = e.Node
        If e.Node.Nodes.Count = 0 Then
            Dim currentApp As SDMClasses.AppSec.Application
            ' Maps the leaf to a list item by position, not by name. The Nth child of a category
            ' node must correspond to the Nth item of that category's list.
            currentApp = CType(Me._ucApplications.srcDGVApplications.List(e.Node.Index), SDMClasses.AppSec.Application)
            currentApp.IsChecked = e.Node.Checked
            ' False means the item schema is unchanged. The grid only re-reads values, so the new
            ' IsChecked shows up in its checkbox column.
            Me._ucApplications.srcDGVApplications.ResetBindings(False)
        Else
            ' Each child's Checked assignment raises AfterCheck again for that child. The update
            ' therefore cascades down to the leaves, where the items are changed.
            For Each node As TreeNode In e.Node.Nodes
                node.Checked = e.Node.Checked
            Next
        End If
    End Sub

    ''' <summary>
    ''' Maps a category node or any of its leaf protocols to one category list of the current
    ''' policy. It loads the applications editor, binds its grid to that list and sets the title.
    ''' For example, selecting "ntp" or "Time Protocols" binds
    ''' ApplicationsAndProtocols.TimeProtocols and shows "Time Protocols".
    ''' </summary>
    Private Sub trvApplications_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvApplications.AfterSelect

        ' Matches on the node's display text. Renaming a node in the tree needs the same change
        ' here, or the node falls through to Case Else.
        Select Case e.Node.Text
            Case "General", "tcp", "udp"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ' This reads ucApplications.CurrentPolicy, so one of the setPolicy overloads must
                ' have run before any node is selected.
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.General
                ucApplications.lblTitle.Text = "General"
            Case "Tunneling", "pptp", "l2tp", "gtpv0", "gtpv1"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Tunneling
                ucApplications.lblTitle.Text = "Tunneling"
            Case "Naming Services", "ddns-v3", "dns", "dnsix", "ldap-admin", "ldap", "ldaps", "netbios-ns", "wins"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.NamingServices
                ucApplications.lblTitle.Text = "Naming Services"
            Case "Time Protocols", "daytime", "ntp", "time", "timed"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.TimeProtocols
                ucApplications.lblTitle.Text = "Time Protocols"
            Case "Routing", "bgp", "hsrp", "router"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Routing
                ucApplications.lblTitle.Text = "Routing"
            Case "Network Management", "icmp", "fragment", "snmp", "snmptrap", "syslog", "syslog-conn"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.NetworkManagement
                ucApplications.lblTitle.Text = "Network Management"
            Case "Authentication/Authorization", "tacacs", "kerberos", "radius", "tacacs-ds", "ident", "ace-svr"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Authentication
                ucApplications.lblTitle.Text = "Authentication/Authorization"
            Case "Miscellaneous", "bootpc", "bootps", "dhcp-failover", "discard", "echo", "finger", "gopher", "igmpv3lite", "ipx", "pwdgen", "rsvp_encap", "rsvp_tunnel", "socks", "vqp"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Misc
                ucApplications.lblTitle.Text = "Miscellaneous"
            Case "Microsoft", "microsoft-ds", "ms-sql", "ms-cluster-net", "ms-dotnetster", "ms-sna", "ms-sql-m", "msexch-routing", "netbios-dgm", "netbios-ssn", "r-winsock"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Microsoft
                ucApplications.lblTitle.Text = "Microsoft"
            Case "Cisco", "clp", "cisco-net-mgmt", "cisco-sys", "cisco-tna", "cisco-fna", "cisco-tdp", "cisco-svcs", "stun", "tr-rsrb"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Cisco
                ucApplications.lblTitle.Text = "Cisco"
            Case "Oracle", "dbcontrol_agent", "giop", "net8_cman", "orasrv", "oem_agent", "oracle", "oraclenames", "oracle_em_vp", "rdb_dbs_disp", "rtc_pm_port", "ttc"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Oracle
                ucApplications.lblTitle.Text = "Oracle"
            Case "Citrix", "citrix", "citriximacclient", "ica", "icabrowser"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Citrix
                ucApplications.lblTitle.Text = "Citrix"
            Case "Database", "cddbp", "dbase", "mysql", "sqlsrv", "sqlserv", "sqlnet"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Database
                ucApplications.lblTitle.Text = "Database"
            Case "File Transfer", "ftp", "ftps", "kermit", "uucp", "tftp", "nfs"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.FileTransfer
                ucApplications.lblTitle.Text = "File Transfer"
            ' Remote Access and User Defined are the only branches that show btnAdd, each with its
            ' own caption. Every other category hides it, so the button never carries over from a
            ' previous selection.
            Case "Remote Access", "exec", "telnet", "telnets", "rtelnet", "login", "rcmd", "ssh", "shell", "sshell", "pcanywheredata", "pcanywherestat", "x11", "xdmcp"
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.btnAdd.Visible = True
                ucApplications.btnAdd.Text = "Add More RPC Entries"
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.RemoteAccess
                ucApplications.lblTitle.Text = "Remote Access"
            Case "Security Server", "entrust-svcs", "n2h2server", "realsecure"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.SecurityServer
                ucApplications.lblTitle.Text = "Security Server"
            Case "Others", "creativeserver", "creativepartnr", "cifs", "fcip_port", "hp_alarm_mgr", "hp_collector", "hp_managed_node", "irc", "irc_serv", "ircs", "ircu", "ipass", "netstat", "nntp", "tarantella", "iscsi_target", "iscsi", "sms", "webster", "who"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Others
                ucApplications.lblTitle.Text = "Others"
            Case "Voice", "h323", "h323callsigalt", "h323gatestat", "skinny", "sip-tls", "sip"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Voice
                ucApplications.lblTitle.Text = "Voice"
            Case "Multimedia", "appleqtc", "cuseeme", "netshow", "realaudio", "rtsp", "streamworks", "vdolive"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Multimedia
                ucApplications.lblTitle.Text = "Multimedia"
            Case "IPSec/VPN", "gdoi", "isakmp", "ipsec-msft", "ssp"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.IPSec
                ucApplications.lblTitle.Text = "IPSec/VPN"
            Case "Wireless", "802-11-iapp"
                ucApplications.btnAdd.Visible = False
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.Wireless
                ucApplications.lblTitle.Text = "Wireless"
            Case "User Defined"
                _ucCurrent = ucApplications
                LoadControl(_ucCurrent)
                ucApplications.btnAdd.Visible = True
                ucApplications.btnAdd.Text = "Add Custom Protocol"
                ucApplications.srcDGVApplications.DataSource = ucApplications.CurrentPolicy.ApplicationsAndProtocols.UserDefined
                ucApplications.lblTitle.Text = "User Defined"
            ' Nodes with unlisted text, such as a root node, change nothing: the current section
            ' and the binding stay as they were.
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' A node whose first child has no children of its own is treated as a category of leaf
    ''' protocols, and those leaves get image index 100. The node itself takes image 0 when
    ''' collapsed and image 1 in BeforeExpand. The check reads FirstNode.FirstNode, so it depends on
    ''' the node having at least one child.
    ''' </summary>
    Private Sub trvApplications_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvApplications.BeforeCollapse
        If e.Node.FirstNode.FirstNode Is Nothing Then
            For Each tn As TreeNode In e.Node.Nodes
                hideNodeIcon(tn)
            Next
        End If
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    Private Sub trvApplications_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvApplications.BeforeExpand
        If e.Node.FirstNode.FirstNode Is Nothing Then
            For Each tn As TreeNode In e.Node.Nodes
                hideNodeIcon(tn)
            Next
        End If
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub

    ''' <summary>
    ''' Raised only when the tree uses an owner-draw mode. The node named "Root" has its checkbox
    ''' stripped on every paint, and DrawDefault lets the control draw the node normally.
    ''' </summary>
    Private Sub trvApplications_DrawNode(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles trvApplications.DrawNode
        If e.Node.Name = "Root" Then
            hideNodeCheckBox(e.Node)
        End If
        e.DrawDefault = True
    End Sub

#End Region

#End Region

#Region "Removing checkbox and icon"
    ''' <summary>
    ''' Removes a node's checkbox through the native tree control. Setting the state-image bits to 0
    ''' selects no state image, and the checkbox is drawn from that state image.
    ''' </summary>
    Private Sub hideNodeCheckBox(ByVal node As TreeNode)
        Dim hNode As IntPtr
        Dim item As New TVITEM
        item.hItem = node.Handle
        item.mask = TVIF_STATE
        item.stateMask = TVIS_STATEIMAGEMASK
        item.state = 0
        ' The struct is copied into unmanaged memory so SendMessage can receive a pointer as
        ' lParam. False means the block is fresh, with no old contents to release first.
        hNode = Marshal.AllocHGlobal(Marshal.SizeOf(item))
        Marshal.StructureToPtr(item, hNode, False)
        Try
            SendMessage(trvApplications.Handle, TVM_SETITEM, IntPtr.Zero, hNode)
        Catch ex As DllNotFoundException
            ' Without user32 (Mono on Linux) the Root node keeps its checkbox.
        Catch ex As EntryPointNotFoundException
        End Try
        ' Runs after the message is sent, or after either caught exception, so the block is
        ' released in both cases.
        Marshal.FreeHGlobal(hNode)

    End Sub
    ''' <summary>
    ''' Sets both the normal and the selected index, so the node shows the same value whether or not
    ''' it is selected.
    ''' </summary>
    Private Sub hideNodeIcon(ByVal node As TreeNode)
        node.ImageIndex = 100
        node.SelectedImageIndex = 100
    End Sub
    ''' <summary>
    ''' Win32 tree-view values. TVM_SETITEM works out to &amp;H1100 + 63 = &amp;H113F, the
    ''' wide-character form of the set-item message.
    ''' </summary>
    Public Const TVIF_STATE As Integer = &H8
    Public Const TVIS_STATEIMAGEMASK As Integer = &HF000
    Public Const TV_FIRST As Integer = &H1100
    Public Const TVM_SETITEM As Integer = TV_FIRST + 63

    ''' <summary>
    ''' The handle arguments are IntPtr so the declaration works with both 32-bit and 64-bit handle
    ''' sizes. TVM_SETITEM is passed as an Integer and widened to UInteger implicitly.
    ''' </summary>
    Public Declare Function SendMessage _
       Lib "user32.dll" Alias "SendMessage" ( _
       ByVal hWnd As IntPtr, _
       ByVal Msg As UInteger, _
       ByVal wParam As IntPtr, _
       ByVal lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' The fields follow the native TVITEM order, and Sequential layout keeps that order when
    ''' marshalled. With mask set to TVIF_STATE only, the control reads just hItem, state and
    ''' stateMask, and the other fields stay at their defaults.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Structure TVITEM
        Public mask As Integer
        Public hItem As IntPtr
        Public state As Integer
        Public stateMask As Integer
        <MarshalAs(UnmanagedType.LPTStr)> _
        Public lpszText As String
        Public cchTextMax As Integer
        Public iImage As Integer
        Public iSelectedImage As Integer
        Public cChildren As Integer
        Public lParam As IntPtr
    End Structure
#End Region
#Region "Set Policy"
    ''' <summary>
    ''' Loads the policy stored under key in the router. Unlike the other two overloads, it gives
    ''' the header and content editors the policy through CurrentPolicy instead of binding their
    ''' option lists here.
    ''' </summary>
    Public Sub setPolicy(ByVal key As String, ByVal router As SDMClasses.Router)
        Me._ucApplications.CurrentPolicy = router.AppSecPolicies(key)
        Me._ucHeaderOptions.CurrentPolicy = router.AppSecPolicies(key)
        Me._ucContentOptions.CurrentPolicy = router.AppSecPolicies(key)
        Me._ucURLFiltering.CurrentPolicy = router.AppSecPolicies(key)
        Me._ucHTTP.CurrentPolicy = router.AppSecPolicies(key)

        ' The list-based editors are bound directly to that policy's collections, so edits in
        ' their grids change the policy object itself.
        Me._ucEmail.bindEmail.DataSource = router.AppSecPolicies(key).Email.Protocols
        Me._ucFilterServers.bindFilterServers.DataSource = router.AppSecPolicies(key).UrlFilterServers.Servers

        Me._ucIM.bindIM.DataSource = router.AppSecPolicies(key).IM.Protocols
        Me._ucP2P.bindP2P.DataSource = router.AppSecPolicies(key).P2P.Protocols

    End Sub
    ''' <summary>
    ''' Same as the policy overload, after looking up key in the dictionary. A missing key makes the
    ''' Dictionary indexer throw KeyNotFoundException before any editor changes.
    ''' </summary>
    Public Sub setPolicy(ByVal sourcePolicies As Dictionary(Of String, SDMClasses.AppSec.Policy), ByVal key As String)
        Me._ucApplications.CurrentPolicy = sourcePolicies(key)
        Me._ucHeaderOptions.bindHeaderOptionsEXT.DataSource = sourcePolicies(key).HeaderOptions.HttpHeaderOptionEXT
        Me._ucHeaderOptions.bindHeaderOptionsRFC.DataSource = sourcePolicies(key).HeaderOptions.HttpHeaderOptionRFC
        Me._ucContentOptions.bindContentOptions.DataSource = sourcePolicies(key).ContentOptions.HttpContentOption
        Me._ucURLFiltering.CurrentPolicy = sourcePolicies(key)
        Me._ucHTTP.CurrentPolicy = sourcePolicies(key)

        Me._ucEmail.bindEmail.DataSource = sourcePolicies(key).Email.Protocols
        Me._ucFilterServers.bindFilterServers.DataSource = sourcePolicies(key).UrlFilterServers.Servers

        Me._ucIM.bindIM.DataSource = sourcePolicies(key).IM.Protocols
        Me._ucP2P.bindP2P.DataSource = sourcePolicies(key).P2P.Protocols
    End Sub
    ''' <summary>
    ''' Puts one policy into every sub-editor. Five get it through CurrentPolicy, and the rest have
    ''' their binding sources pointed at the matching option collections.
    ''' </summary>
    Public Sub setPolicy(ByVal policy As SDMClasses.AppSec.Policy)
        Me._ucApplications.CurrentPolicy = policy
        Me._ucHeaderOptions.bindHeaderOptionsEXT.DataSource = policy.HeaderOptions.HttpHeaderOptionEXT
        Me._ucHeaderOptions.bindHeaderOptionsRFC.DataSource = policy.HeaderOptions.HttpHeaderOptionRFC
        Me._ucContentOptions.bindContentOptions.DataSource = policy.ContentOptions.HttpContentOption
        Me._ucURLFiltering.CurrentPolicy = policy
        Me._ucHTTP.CurrentPolicy = policy

        Me._ucEmail.bindEmail.DataSource = policy.Email.Protocols
        Me._ucFilterServers.bindFilterServers.DataSource = policy.UrlFilterServers.Servers

        Me._ucIM.bindIM.DataSource = policy.IM.Protocols
        Me._ucP2P.bindP2P.DataSource = policy.P2P.Protocols
    End Sub
#End Region
End Class
End Namespace
