' Shows the access-list rules that a flow between two interfaces passes through, in one grid for
' the inbound list and one for the outbound list. The constructor chooses which interface's ACL
' feeds each binding source, based on a direction string. The two CellFormatting handlers then
' replace the raw values as each cell is painted: a permit/deny icon, address plus wildcard text,
' and a logging icon. Each handler fetches the rule for a row from its own binding source by row
' index.
Imports SDMClasses

Namespace Configure.FirewallAndAcl.EditFirewall
Public Class frmAclTrafficFlow

    Public Property InboundInterface As New InterfaceZ

    Public Property OutboundInterface As New InterfaceZ

    Private m_trafficDirection As String

    ''' <summary>
    ''' One empty image is reused for every rule that is not logged, so the log column shows nothing
    ''' for those rows.
    ''' </summary>
    Private ReadOnly m_blankLogImage As New Bitmap(16, 16)


    ''' <summary>
    ''' With this constructor no data source is assigned, so both grids stay empty unless their
    ''' binding sources are set elsewhere.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()
    End Sub


    Public Sub New(ByRef inboundInterface As InterfaceZ, ByRef outboundInterface As InterfaceZ, _
                   ByVal direction As String)
        Me.InitializeComponent()
        Me.InboundInterface = inboundInterface
        Me.OutboundInterface = outboundInterface
        Me.m_trafficDirection = direction
        ' Only the exact string "originating" takes this branch. Any other value, including
        ' Nothing, swaps the roles: the inbound grid shows the outbound interface's in-ACL, and
        ' the outbound grid shows the inbound interface's out-ACL.
        If Me.m_trafficDirection = "originating" Then
            Me.bindInbound.DataSource = Me.InboundInterface.AccessRuleIn.ACLLines
            Me.bindOutbound.DataSource = Me.OutboundInterface.AccessRuleOut.ACLLines
        Else
            Me.bindInbound.DataSource = Me.OutboundInterface.AccessRuleIn.ACLLines
            Me.bindOutbound.DataSource = Me.InboundInterface.AccessRuleOut.ACLLines
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub dgvInbound_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvInbound.CellFormatting

        If (Me.dgvInbound.Columns.Item(e.ColumnIndex).Name = "clmInboundIcon") Then

            ' Any handling value other than "permit" gets the red X, so deny and every other value
            ' look the same.
            If (Me.dgvInbound.Rows(e.RowIndex).Cells("HandlePacketDataGridViewTextBoxColumn").Value.Equals("permit")) Then
                e.Value = My.Resources.firewallandacl_green_check
            Else
                e.Value = My.Resources.firewallandacl_red_x
            End If
        End If
        If (dgvInbound.Columns.Item(e.ColumnIndex).Name = "SourceIPDataGridViewTextBoxColumn") Then
            Dim line As AccessListLine = Me.bindInbound.List(e.RowIndex)
            If (Not line.SourceWildcard Is Nothing) Then
                e.Value = line.SourceIP & "/" & line.SourceWildcard
            End If
        End If
        If (Me.dgvInbound.Columns.Item(e.ColumnIndex).Name = "DestinationIPDataGridViewTextBoxColumn") Then
            Dim line As AccessListLine = Me.bindInbound.List(e.RowIndex)
            If (Not line.DestinationWildcard Is Nothing) Then
                e.Value = line.DestinationIP & "/" & line.DestinationWildcard
            End If
        End If
        If (dgvInbound.Columns.Item(e.ColumnIndex).Name = "clmInboundLog") Then
            Dim line As AccessListLine = Me.bindInbound.List(e.RowIndex)
            ' Logged rules show the logging icon, and all others show the shared blank image.
            If (line.IsLogged) Then
                e.Value = My.Resources.firewallandacl_logging
            Else
                e.Value = Me.m_blankLogImage
            End If
        End If
    End Sub

   
    ''' <summary>
    ''' Mirrors the inbound handler for the outbound grid, whose column names end in "1".
    ''' </summary>
    Private Sub dgvOutbound_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvOutbound.CellFormatting

        If (Me.dgvOutbound.Columns(e.ColumnIndex).Name = "clmOutboundIcon") Then

            If (Me.dgvOutbound.Rows(e.RowIndex).Cells("HandlePacketDataGridViewTextBoxColumn1").Value.Equals("permit")) Then
                e.Value = My.Resources.firewallandacl_green_check
            Else
                e.Value = My.Resources.firewallandacl_red_x
            End If
        End If
        If (Me.dgvOutbound.Columns.Item(e.ColumnIndex).Name = "SourceIPDataGridViewTextBoxColumn1") Then
            Dim line As AccessListLine = Me.bindOutbound.List(e.RowIndex)
            If (Not line.SourceWildcard Is Nothing) Then
                e.Value = line.SourceIP & "/" & line.SourceWildcard
            End If
        End If
        If (Me.dgvOutbound.Columns.Item(e.ColumnIndex).Name = "DestinationIPDataGridViewTextBoxColumn1") Then
            Dim line As AccessListLine = Me.bindOutbound.List(e.RowIndex)
            If (Not line.DestinationWildcard Is Nothing) Then
                e.Value = line.DestinationIP & "/" & line.DestinationWildcard
            End If
        End If
        If (Me.dgvOutbound.Columns.Item(e.ColumnIndex).Name = "clmOutboundLog") Then
            Dim line As AccessListLine = Me.bindOutbound.List(e.RowIndex)
            If (line.IsLogged) Then
                e.Value = My.Resources.firewallandacl_logging
            Else
                e.Value = Me.m_blankLogImage
            End If
        End If
    End Sub
End Class
End Namespace
