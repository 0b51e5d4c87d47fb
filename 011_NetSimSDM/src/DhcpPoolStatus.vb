Imports SDMClasses

''' <summary>
''' Shows the state of one of the router's DHCP pools: its network, its address range and how
''' many addresses that range holds, and its lease.
''' </summary>
Public Class DhcpPoolStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two columns, a parameter name and its value; LoadForm fills one row per parameter.
    ''' </summary>
    Friend ListView_Status As New ListView

    Public Sub New()
        Text = "DHCP Pool Status"
        Icon = My.Resources.netsim
        ClientSize = New Size(420, 200)
        ListView_Status.View = View.Details
        ListView_Status.Dock = DockStyle.Fill
        ListView_Status.Columns.Add("Parameter", 170)
        ListView_Status.Columns.Add("Value", 230)
        Controls.Add(ListView_Status)
    End Sub

    Public Sub LoadForm(ByVal poolName As String)
        ' The pool is found by name through its index in the router's pool list.
        Dim pool As DhcpPool = SDMRouter.DhcpPools(SDMRouter.GetIndexOfDhcpPoolByName(poolName))
        Dim lease As String = "Never expires"
        ' A lease is formatted only when the pool defines one; for example 1 day, 2 hours and 0
        ' minutes shows as "1 days 2 hours 0 minutes".
        If pool.IsLeaseDefined Then lease = pool.LeaseExpiration.Days & " days " & pool.LeaseExpiration.Hours & " hours " & pool.LeaseExpiration.Minutes & " minutes"

        Text = "DHCP Pool Status - " & poolName
        ' Cleared so that loading the form again does not stack rows from an earlier pool.
        ListView_Status.Items.Clear()
        ListView_Status.Items.Add("Pool Network").SubItems.Add(pool.PoolNetwork & " / " & pool.PoolMask)
        ListView_Status.Items.Add("Address Range").SubItems.Add(pool.StartingIP & " - " & pool.EndingIP)
        ListView_Status.Items.Add("Addresses in Range").SubItems.Add(CStr(IPAddress.IPToDecimal(pool.EndingIP) - IPAddress.IPToDecimal(pool.StartingIP) + 1))
        ListView_Status.Items.Add("Lease Time").SubItems.Add(lease)
        ' Modal, so LoadForm returns only once the window is closed.
        Me.ShowDialog()
    End Sub

End Class
