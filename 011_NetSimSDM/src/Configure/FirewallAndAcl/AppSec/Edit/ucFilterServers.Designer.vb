Namespace Configure.FirewallAndAcl.AppSec.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFilterServers
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnAdd = New System.Windows.Forms.Button
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.btnEdit = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.dgvFilterServers = New System.Windows.Forms.DataGridView
        Me.VendorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IPAddressDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DirectionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PortNumberDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RetransmissionCountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RetransmissionTimeoutDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bindFilterServers = New System.Windows.Forms.BindingSource(Me.components)
        Me.splitMain = New System.Windows.Forms.SplitContainer
        Me.cmsAdd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddSecureComputingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddWebsenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFilterServers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindFilterServers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMain.Panel1.SuspendLayout()
        Me.splitMain.Panel2.SuspendLayout()
        Me.splitMain.SuspendLayout()
        Me.cmsAdd.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(530, 41)
        Me.Panel1.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.Panel2.Size = New System.Drawing.Size(529, 40)
        Me.Panel2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.btnAdd)
        Me.Panel3.Controls.Add(Me.picIcon)
        Me.Panel3.Controls.Add(Me.lblDescription)
        Me.Panel3.Controls.Add(Me.btnEdit)
        Me.Panel3.Controls.Add(Me.lblTitle)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(528, 39)
        Me.Panel3.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.BackgroundImage = My.Resources.Resources.appsec_general_addwitharrow
        Me.btnAdd.Location = New System.Drawing.Point(401, 8)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(38, 23)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'picIcon
        '
        Me.picIcon.Image = My.Resources.Resources.access_rule_icon
        Me.picIcon.Location = New System.Drawing.Point(6, 4)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(20, 19)
        Me.picIcon.TabIndex = 3
        Me.picIcon.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(3, 23)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(145, 14)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "Configure URL Filter Servers"
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.BackColor = System.Drawing.SystemColors.Control
        Me.btnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(445, 8)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(45, 23)
        Me.btnEdit.TabIndex = 5
        Me.btnEdit.Text = "Edit..."
        Me.btnEdit.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(29, 5)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(109, 15)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "URL Filter Servers"
        '
        'dgvFilterServers
        '
        Me.dgvFilterServers.AllowUserToAddRows = False
        Me.dgvFilterServers.AllowUserToDeleteRows = False
        Me.dgvFilterServers.AllowUserToResizeRows = False
        Me.dgvFilterServers.AutoGenerateColumns = False
        Me.dgvFilterServers.BackgroundColor = System.Drawing.Color.White
        Me.dgvFilterServers.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFilterServers.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvFilterServers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFilterServers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.VendorDataGridViewTextBoxColumn, Me.IPAddressDataGridViewTextBoxColumn, Me.DirectionDataGridViewTextBoxColumn, Me.PortNumberDataGridViewTextBoxColumn, Me.RetransmissionCountDataGridViewTextBoxColumn, Me.RetransmissionTimeoutDataGridViewTextBoxColumn})
        Me.dgvFilterServers.DataSource = Me.bindFilterServers
        Me.dgvFilterServers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFilterServers.EnableHeadersVisualStyles = False
        Me.dgvFilterServers.Location = New System.Drawing.Point(0, 0)
        Me.dgvFilterServers.MultiSelect = False
        Me.dgvFilterServers.Name = "dgvFilterServers"
        Me.dgvFilterServers.ReadOnly = True
        Me.dgvFilterServers.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.dgvFilterServers.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvFilterServers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFilterServers.Size = New System.Drawing.Size(530, 406)
        Me.dgvFilterServers.TabIndex = 4
        '
        'VendorDataGridViewTextBoxColumn
        '
        Me.VendorDataGridViewTextBoxColumn.DataPropertyName = "Vendor"
        Me.VendorDataGridViewTextBoxColumn.HeaderText = "Vendor Name"
        Me.VendorDataGridViewTextBoxColumn.Name = "VendorDataGridViewTextBoxColumn"
        Me.VendorDataGridViewTextBoxColumn.ReadOnly = True
        Me.VendorDataGridViewTextBoxColumn.Width = 115
        '
        'IPAddressDataGridViewTextBoxColumn
        '
        Me.IPAddressDataGridViewTextBoxColumn.DataPropertyName = "IPAddress"
        Me.IPAddressDataGridViewTextBoxColumn.HeaderText = "IP address/Hostname"
        Me.IPAddressDataGridViewTextBoxColumn.MinimumWidth = 160
        Me.IPAddressDataGridViewTextBoxColumn.Name = "IPAddressDataGridViewTextBoxColumn"
        Me.IPAddressDataGridViewTextBoxColumn.ReadOnly = True
        Me.IPAddressDataGridViewTextBoxColumn.Width = 160
        '
        'DirectionDataGridViewTextBoxColumn
        '
        Me.DirectionDataGridViewTextBoxColumn.DataPropertyName = "Direction"
        Me.DirectionDataGridViewTextBoxColumn.HeaderText = "Direction"
        Me.DirectionDataGridViewTextBoxColumn.Name = "DirectionDataGridViewTextBoxColumn"
        Me.DirectionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PortNumberDataGridViewTextBoxColumn
        '
        Me.PortNumberDataGridViewTextBoxColumn.DataPropertyName = "PortNumber"
        Me.PortNumberDataGridViewTextBoxColumn.HeaderText = "Port Number"
        Me.PortNumberDataGridViewTextBoxColumn.Name = "PortNumberDataGridViewTextBoxColumn"
        Me.PortNumberDataGridViewTextBoxColumn.ReadOnly = True
        Me.PortNumberDataGridViewTextBoxColumn.Width = 115
        '
        'RetransmissionCountDataGridViewTextBoxColumn
        '
        Me.RetransmissionCountDataGridViewTextBoxColumn.DataPropertyName = "RetransmissionCount"
        Me.RetransmissionCountDataGridViewTextBoxColumn.HeaderText = "Retransmission Count"
        Me.RetransmissionCountDataGridViewTextBoxColumn.MinimumWidth = 175
        Me.RetransmissionCountDataGridViewTextBoxColumn.Name = "RetransmissionCountDataGridViewTextBoxColumn"
        Me.RetransmissionCountDataGridViewTextBoxColumn.ReadOnly = True
        Me.RetransmissionCountDataGridViewTextBoxColumn.Width = 175
        '
        'RetransmissionTimeoutDataGridViewTextBoxColumn
        '
        Me.RetransmissionTimeoutDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.RetransmissionTimeoutDataGridViewTextBoxColumn.DataPropertyName = "RetransmissionTimeout"
        Me.RetransmissionTimeoutDataGridViewTextBoxColumn.HeaderText = "Retransmission Timeout"
        Me.RetransmissionTimeoutDataGridViewTextBoxColumn.MinimumWidth = 175
        Me.RetransmissionTimeoutDataGridViewTextBoxColumn.Name = "RetransmissionTimeoutDataGridViewTextBoxColumn"
        Me.RetransmissionTimeoutDataGridViewTextBoxColumn.ReadOnly = True
        '
        'bindFilterServers
        '
        Me.bindFilterServers.DataSource = GetType(SDMClasses.AppSec.FilterServer)
        '
        'splitMain
        '
        Me.splitMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitMain.IsSplitterFixed = True
        Me.splitMain.Location = New System.Drawing.Point(0, 0)
        Me.splitMain.Name = "splitMain"
        Me.splitMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitMain.Panel1
        '
        Me.splitMain.Panel1.Controls.Add(Me.Panel1)
        '
        'splitMain.Panel2
        '
        Me.splitMain.Panel2.Controls.Add(Me.dgvFilterServers)
        Me.splitMain.Size = New System.Drawing.Size(530, 455)
        Me.splitMain.SplitterDistance = 45
        Me.splitMain.TabIndex = 5
        '
        'cmsAdd
        '
        Me.cmsAdd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddSecureComputingToolStripMenuItem, Me.AddWebsenseToolStripMenuItem})
        Me.cmsAdd.Name = "cmsAdd"
        Me.cmsAdd.Size = New System.Drawing.Size(207, 48)
        '
        'AddSecureComputingToolStripMenuItem
        '
        Me.AddSecureComputingToolStripMenuItem.Name = "AddSecureComputingToolStripMenuItem"
        Me.AddSecureComputingToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.AddSecureComputingToolStripMenuItem.Text = "Add Secure Computing..."
        '
        'AddWebsenseToolStripMenuItem
        '
        Me.AddWebsenseToolStripMenuItem.Name = "AddWebsenseToolStripMenuItem"
        Me.AddWebsenseToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.AddWebsenseToolStripMenuItem.Text = "Add Websense..."
        '
        'ucFilterServers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitMain)
        Me.Name = "ucFilterServers"
        Me.Size = New System.Drawing.Size(530, 455)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFilterServers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindFilterServers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.Panel1.ResumeLayout(False)
        Me.splitMain.Panel2.ResumeLayout(False)
        Me.splitMain.ResumeLayout(False)
        Me.cmsAdd.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents dgvFilterServers As System.Windows.Forms.DataGridView
    Friend WithEvents splitMain As System.Windows.Forms.SplitContainer
    Friend WithEvents cmsAdd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddSecureComputingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddWebsenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bindFilterServers As System.Windows.Forms.BindingSource
    Friend WithEvents VendorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IPAddressDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DirectionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PortNumberDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RetransmissionCountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RetransmissionTimeoutDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
