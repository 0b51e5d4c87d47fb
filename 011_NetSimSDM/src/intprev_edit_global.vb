''' <summary>
''' Shows a fixed list of global intrusion prevention settings as name/value rows in a grid when the
''' form loads. Loading binds a freshly built list to the grid, then renames the two generated
''' column headers. Indented names sit under the row before them that has an empty value.
''' </summary>
Public Class intprev_edit_global

    ''' <summary>
    ''' One grid row; its property names become the column names that FormatIPSPoliciesColumnHeaders
    ''' looks up.
    ''' </summary>
    Public Class IPSPoliciesDGV
        Public Property ItemName As String
        Public Property ItemValue As String
    End Class

    Public Class IPSPolicyDetailsDGV
        Public Property Information As String
    End Class

    Private Sub intprev_edit_global_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefresIPSPoliciesSource()

    End Sub

    ''' <summary>
    ''' Binding must come first, because the headers are renamed on columns generated from the bound
    ''' list.
    ''' </summary>
    Private Sub RefresIPSPoliciesSource()
        Me.DataGridView_IPSPolicies.DataSource = CreateSource()
        Call FormatIPSPoliciesColumnHeaders()
    End Sub


    ''' <summary>
    ''' Each call builds a new list of eleven hard-coded rows in display order.
    ''' </summary>
    Private Function CreateSource() As List(Of IPSPoliciesDGV)
        Dim IpsPoliciesDGVList As New List(Of IPSPoliciesDGV)
        Dim x As New IPSPoliciesDGV

        x.ItemName = "Syslog"
        x.ItemValue = "Enabled"
        IpsPoliciesDGVList.Add(x)

        ' A new object is needed before each Add; reusing x would add the same row again and every
        ' row would show the last values.
        x = New IPSPoliciesDGV
        x.ItemName = "SDEE"
        x.ItemValue = "Enabled"
        IpsPoliciesDGVList.Add(x)

        x = New IPSPoliciesDGV
        x.ItemName = "  SDEE Alerts"
        x.ItemValue = "200"
        IpsPoliciesDGVList.Add(x)

        x = New IPSPoliciesDGV
        x.ItemName = "  SDEE Messages"
        x.ItemValue = "200"
        IpsPoliciesDGVList.Add(x)

        x = New IPSPoliciesDGV
        x.ItemName = "  SDEE Subscription"
        x.ItemValue = "1"
        IpsPoliciesDGVList.Add(x)

        x = New IPSPoliciesDGV
        ' The empty value marks this as a heading for the two-space-indented rows after it.
        x.ItemName = "Engine Options"
        x.ItemValue = ""
        IpsPoliciesDGVList.Add(x)

        x = New IPSPoliciesDGV
        x.ItemName = "  Failed Closed"
        x.ItemValue = "Disabled"
        IpsPoliciesDGVList.Add(x)

        x = New IPSPoliciesDGV
        x.ItemName = "  Use Built-in Signatures (as backup)"
        x.ItemValue = "Enabled"
        IpsPoliciesDGVList.Add(x)

        x = New IPSPoliciesDGV
        x.ItemName = "  Deny Action on IPS interface"
        x.ItemValue = "Disabled"
        IpsPoliciesDGVList.Add(x)

        x = New IPSPoliciesDGV
        x.ItemName = "Shun Event"
        x.ItemValue = ""
        IpsPoliciesDGVList.Add(x)

        x = New IPSPoliciesDGV
        x.ItemName = "  Timeout"
        x.ItemValue = "30"
        IpsPoliciesDGVList.Add(x)


        Return IpsPoliciesDGVList

    End Function


    ''' <summary>
    ''' If a column name is not found, the empty Catch leaves the headers as generated.
    ''' </summary>
    Private Sub FormatIPSPoliciesColumnHeaders()
        Try

            Me.DataGridView_IPSPolicies.Columns("ItemName").HeaderText = "Item Name"
            Me.DataGridView_IPSPolicies.Columns("ItemValue").HeaderText = "Item Value"

        Catch ex As Exception

        End Try
    End Sub

End Class
