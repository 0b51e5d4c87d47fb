' Declares a user control for editing a router's firewall and inspection rules. It holds a data
' grid with its columns, two binding sources, apply and discard buttons, picture boxes for the
' router and for the inbound and outbound from/to sides, and context menus for adding, inserting,
' pasting and view options. Every control is declared WithEvents, so handler methods can attach to
' its events through Handles clauses. Alongside the controls it keeps the working router, the
' current AppSec policy, a cut access-list line, a list of delivery command strings, the inbound
' and outbound interfaces and a traffic flow. It implements IDelivery and exposes an
' InterfacesChanged event.
Imports SDMClasses.AppSec

Namespace Configure.FirewallAndAcl.EditFirewall
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucEdit
    Inherits System.Windows.Forms.UserControl
    Implements IDelivery

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is Nothing unless the designer created one, so it is checked first; it is
        ' released only on an explicit Dispose call, not during finalization, when the managed
        ' objects it holds may already be gone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the control's own resources are released even when
        ' there is no component container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The grid's columns cover packet handling, source and destination IP, protocol, description,
    ''' icon, log, option, name, alert, audit and timeout.
    ''' </summary>
    Friend WithEvents dgvApplications As System.Windows.Forms.DataGridView
    Friend WithEvents btnApplyChanges As System.Windows.Forms.Button
    Friend WithEvents btnDiscardChanges As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents splApplyDiscard As System.Windows.Forms.SplitContainer
    Friend WithEvents picRouter As System.Windows.Forms.PictureBox
    Friend WithEvents picInboundFrom As System.Windows.Forms.PictureBox
    Friend WithEvents picInboundTo As System.Windows.Forms.PictureBox
    Friend WithEvents picOutboundFrom As System.Windows.Forms.PictureBox
    Friend WithEvents picOutboundTo As System.Windows.Forms.PictureBox
    Friend WithEvents btnViewOption As System.Windows.Forms.Button
    Friend WithEvents lblAccessRuleName As System.Windows.Forms.Label
    Friend WithEvents bindServices As System.Windows.Forms.BindingSource
    Friend WithEvents cmsApplicationsAdd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddSDMDefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HighSecurityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MediumSecurityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LowSecurityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsServicesAdd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertBeforeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertAfterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsServicesPaste As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PasteBeforeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteAfterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsViewOption As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SwapFromAndToInterfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewAllACLsInTrafficFlowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bindAppSec As System.Windows.Forms.BindingSource
    Friend WithEvents lblInspectionRuleName As System.Windows.Forms.Label
    Friend WithEvents HandlePacketDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SourceIPDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DestinationIPDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProtocolDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmIcon As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents clmLog As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents OptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AlertDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AuditDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeoutDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Nothing until assigned, so code that reads the router must run after it is set.
    ''' </summary>
    Private m_workingRouter As SDMClasses.Router
    Private m_currentPolicy As SDMClasses.AppSec.Policy
    ''' <summary>
    ''' Holds one AccessListLine reference or Nothing, and storing a new line replaces the previous
    ''' one.
    ''' </summary>
    Private m_cutLine As SDMClasses.AccessListLine
    ''' <summary>
    ''' Despite its constant-style name, this is an ordinary writable Integer field, so it reads 0
    ''' until code assigns it.
    ''' </summary>
    Private DEFAULT_POLICY_NUMBER As Integer
    ''' <summary>
    ''' Declared without New, so the list is Nothing until it is created, and code that adds
    ''' commands must create it first.
    ''' </summary>
    Private m_deliveryCommands As List(Of String)

    ''' <summary>
    ''' The inbound and outbound interfaces are kept as two separate references, so exchanging them
    ''' means updating both fields.
    ''' </summary>
    Private m_inboundInterface As SDMClasses.InterfaceZ
    Private m_outboundInterface As SDMClasses.InterfaceZ
    Private m_trafficFlow As TrafficFlow

    ''' <summary>
    ''' In Visual Basic, raising this event with no subscribers does nothing, and listeners must
    ''' match the InterfacesChangedEventHandler signature.
    ''' </summary>
    Public Event InterfacesChanged As InterfacesChangedEventHandler

End Class

End Namespace
