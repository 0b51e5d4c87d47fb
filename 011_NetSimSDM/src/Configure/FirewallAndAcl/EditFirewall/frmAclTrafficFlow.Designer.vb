Namespace Configure.FirewallAndAcl.EditFirewall
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAclTrafficFlow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.lblInboundAssociatedWith = New System.Windows.Forms.Label
        Me.lblTitleInboundAssociatedWith = New System.Windows.Forms.Label
        Me.lblInboundAccessRule = New System.Windows.Forms.Label
        Me.picInboundIcon = New System.Windows.Forms.PictureBox
        Me.lblInboundTitleAccessRule = New System.Windows.Forms.Label
        Me.dgvInbound = New System.Windows.Forms.DataGridView
        Me.clmInboundIcon = New System.Windows.Forms.DataGridViewImageColumn
        Me.HandlePacketDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SourceIPDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DestinationIPDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ProtocolDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmInboundLog = New System.Windows.Forms.DataGridViewImageColumn
        Me.clmOption = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bindInbound = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.lblOutboundAssociatedWith = New System.Windows.Forms.Label
        Me.lblOutboundTitleAssociatedWith = New System.Windows.Forms.Label
        Me.lblOutboundAccessRule = New System.Windows.Forms.Label
        Me.picOutboundIcon = New System.Windows.Forms.PictureBox
        Me.lblOutboundTitleAccessRule = New System.Windows.Forms.Label
        Me.dgvOutbound = New System.Windows.Forms.DataGridView
        Me.clmOutboundIcon = New System.Windows.Forms.DataGridViewImageColumn
        Me.HandlePacketDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SourceIPDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DestinationIPDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ProtocolDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmOutboundLog = New System.Windows.Forms.DataGridViewImageColumn
        Me.clmOutboundOption = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DescriptionDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bindOutbound = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnClose = New System.Windows.Forms.Button
        Me.UserControl_SunkenTable1 = New NetSimSDM.UserControl_SunkenTable
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picInboundIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvInbound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindInbound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.picOutboundIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvOutbound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindOutbound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(20, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(751, 29)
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
        Me.Panel2.Size = New System.Drawing.Size(750, 28)
        Me.Panel2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.lblInboundAssociatedWith)
        Me.Panel3.Controls.Add(Me.lblTitleInboundAssociatedWith)
        Me.Panel3.Controls.Add(Me.lblInboundAccessRule)
        Me.Panel3.Controls.Add(Me.picInboundIcon)
        Me.Panel3.Controls.Add(Me.lblInboundTitleAccessRule)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(749, 27)
        Me.Panel3.TabIndex = 0
        '
        'lblInboundAssociatedWith
        '
        Me.lblInboundAssociatedWith.AutoSize = True
        Me.lblInboundAssociatedWith.Location = New System.Drawing.Point(416, 8)
        Me.lblInboundAssociatedWith.Name = "lblInboundAssociatedWith"
        Me.lblInboundAssociatedWith.Size = New System.Drawing.Size(0, 15)
        Me.lblInboundAssociatedWith.TabIndex = 5
        '
        'lblTitleInboundAssociatedWith
        '
        Me.lblTitleInboundAssociatedWith.AutoSize = True
        Me.lblTitleInboundAssociatedWith.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleInboundAssociatedWith.Location = New System.Drawing.Point(309, 8)
        Me.lblTitleInboundAssociatedWith.Name = "lblTitleInboundAssociatedWith"
        Me.lblTitleInboundAssociatedWith.Size = New System.Drawing.Size(101, 15)
        Me.lblTitleInboundAssociatedWith.TabIndex = 4
        Me.lblTitleInboundAssociatedWith.Text = "Associated with:"
        '
        'lblInboundAccessRule
        '
        Me.lblInboundAccessRule.AutoSize = True
        Me.lblInboundAccessRule.Location = New System.Drawing.Point(119, 8)
        Me.lblInboundAccessRule.Name = "lblInboundAccessRule"
        Me.lblInboundAccessRule.Size = New System.Drawing.Size(0, 15)
        Me.lblInboundAccessRule.TabIndex = 4
        '
        'picInboundIcon
        '
        Me.picInboundIcon.Image = My.Resources.access_rule_icon
        Me.picInboundIcon.Location = New System.Drawing.Point(6, 4)
        Me.picInboundIcon.Name = "picInboundIcon"
        Me.picInboundIcon.Size = New System.Drawing.Size(20, 19)
        Me.picInboundIcon.TabIndex = 3
        Me.picInboundIcon.TabStop = False
        '
        'lblInboundTitleAccessRule
        '
        Me.lblInboundTitleAccessRule.AutoSize = True
        Me.lblInboundTitleAccessRule.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInboundTitleAccessRule.Location = New System.Drawing.Point(32, 8)
        Me.lblInboundTitleAccessRule.Name = "lblInboundTitleAccessRule"
        Me.lblInboundTitleAccessRule.Size = New System.Drawing.Size(81, 15)
        Me.lblInboundTitleAccessRule.TabIndex = 4
        Me.lblInboundTitleAccessRule.Text = "Access Rule:"
        '
        'dgvInbound
        '
        Me.dgvInbound.AllowUserToAddRows = False
        Me.dgvInbound.AllowUserToDeleteRows = False
        Me.dgvInbound.AllowUserToResizeRows = False
        Me.dgvInbound.AutoGenerateColumns = False
        Me.dgvInbound.BackgroundColor = System.Drawing.Color.White
        Me.dgvInbound.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvInbound.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInbound.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmInboundIcon, Me.HandlePacketDataGridViewTextBoxColumn, Me.SourceIPDataGridViewTextBoxColumn, Me.DestinationIPDataGridViewTextBoxColumn, Me.ProtocolDataGridViewTextBoxColumn, Me.clmInboundLog, Me.clmOption, Me.DescriptionDataGridViewTextBoxColumn})
        Me.dgvInbound.DataSource = Me.bindInbound
        Me.dgvInbound.EnableHeadersVisualStyles = False
        Me.dgvInbound.Location = New System.Drawing.Point(20, 50)
        Me.dgvInbound.MultiSelect = False
        Me.dgvInbound.Name = "dgvInbound"
        Me.dgvInbound.ReadOnly = True
        Me.dgvInbound.RowHeadersVisible = False
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.dgvInbound.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvInbound.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInbound.Size = New System.Drawing.Size(751, 279)
        Me.dgvInbound.TabIndex = 4
        '
        'clmInboundIcon
        '
        Me.clmInboundIcon.HeaderText = ""
        Me.clmInboundIcon.MinimumWidth = 30
        Me.clmInboundIcon.Name = "clmInboundIcon"
        Me.clmInboundIcon.ReadOnly = True
        Me.clmInboundIcon.Width = 30
        '
        'HandlePacketDataGridViewTextBoxColumn
        '
        Me.HandlePacketDataGridViewTextBoxColumn.DataPropertyName = "HandlePacket"
        Me.HandlePacketDataGridViewTextBoxColumn.HeaderText = "Action"
        Me.HandlePacketDataGridViewTextBoxColumn.Name = "HandlePacketDataGridViewTextBoxColumn"
        Me.HandlePacketDataGridViewTextBoxColumn.ReadOnly = True
        '
        'SourceIPDataGridViewTextBoxColumn
        '
        Me.SourceIPDataGridViewTextBoxColumn.DataPropertyName = "SourceIP"
        Me.SourceIPDataGridViewTextBoxColumn.HeaderText = "Source"
        Me.SourceIPDataGridViewTextBoxColumn.MinimumWidth = 125
        Me.SourceIPDataGridViewTextBoxColumn.Name = "SourceIPDataGridViewTextBoxColumn"
        Me.SourceIPDataGridViewTextBoxColumn.ReadOnly = True
        Me.SourceIPDataGridViewTextBoxColumn.Width = 125
        '
        'DestinationIPDataGridViewTextBoxColumn
        '
        Me.DestinationIPDataGridViewTextBoxColumn.DataPropertyName = "DestinationIP"
        Me.DestinationIPDataGridViewTextBoxColumn.HeaderText = "Destination"
        Me.DestinationIPDataGridViewTextBoxColumn.MinimumWidth = 125
        Me.DestinationIPDataGridViewTextBoxColumn.Name = "DestinationIPDataGridViewTextBoxColumn"
        Me.DestinationIPDataGridViewTextBoxColumn.ReadOnly = True
        Me.DestinationIPDataGridViewTextBoxColumn.Width = 125
        '
        'ProtocolDataGridViewTextBoxColumn
        '
        Me.ProtocolDataGridViewTextBoxColumn.DataPropertyName = "Protocol"
        Me.ProtocolDataGridViewTextBoxColumn.HeaderText = "Service"
        Me.ProtocolDataGridViewTextBoxColumn.Name = "ProtocolDataGridViewTextBoxColumn"
        Me.ProtocolDataGridViewTextBoxColumn.ReadOnly = True
        '
        'clmInboundLog
        '
        Me.clmInboundLog.HeaderText = "Log"
        Me.clmInboundLog.MinimumWidth = 50
        Me.clmInboundLog.Name = "clmInboundLog"
        Me.clmInboundLog.ReadOnly = True
        Me.clmInboundLog.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmInboundLog.Width = 50
        '
        'clmOption
        '
        Me.clmOption.HeaderText = "Option"
        Me.clmOption.Name = "clmOption"
        Me.clmOption.ReadOnly = True
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.MinimumWidth = 250
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        Me.DescriptionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'bindInbound
        '
        Me.bindInbound.DataSource = GetType(SDMClasses.AccessListLine)
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DarkGray
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Location = New System.Drawing.Point(20, 335)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel4.Size = New System.Drawing.Size(751, 29)
        Me.Panel4.TabIndex = 5
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(1, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.Panel5.Size = New System.Drawing.Size(750, 28)
        Me.Panel5.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Gray
        Me.Panel6.Controls.Add(Me.lblOutboundAssociatedWith)
        Me.Panel6.Controls.Add(Me.lblOutboundTitleAssociatedWith)
        Me.Panel6.Controls.Add(Me.lblOutboundAccessRule)
        Me.Panel6.Controls.Add(Me.picOutboundIcon)
        Me.Panel6.Controls.Add(Me.lblOutboundTitleAccessRule)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(749, 27)
        Me.Panel6.TabIndex = 0
        '
        'lblOutboundAssociatedWith
        '
        Me.lblOutboundAssociatedWith.AutoSize = True
        Me.lblOutboundAssociatedWith.Location = New System.Drawing.Point(416, 8)
        Me.lblOutboundAssociatedWith.Name = "lblOutboundAssociatedWith"
        Me.lblOutboundAssociatedWith.Size = New System.Drawing.Size(0, 15)
        Me.lblOutboundAssociatedWith.TabIndex = 5
        '
        'lblOutboundTitleAssociatedWith
        '
        Me.lblOutboundTitleAssociatedWith.AutoSize = True
        Me.lblOutboundTitleAssociatedWith.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutboundTitleAssociatedWith.Location = New System.Drawing.Point(309, 8)
        Me.lblOutboundTitleAssociatedWith.Name = "lblOutboundTitleAssociatedWith"
        Me.lblOutboundTitleAssociatedWith.Size = New System.Drawing.Size(101, 15)
        Me.lblOutboundTitleAssociatedWith.TabIndex = 4
        Me.lblOutboundTitleAssociatedWith.Text = "Associated with:"
        '
        'lblOutboundAccessRule
        '
        Me.lblOutboundAccessRule.AutoSize = True
        Me.lblOutboundAccessRule.Location = New System.Drawing.Point(119, 8)
        Me.lblOutboundAccessRule.Name = "lblOutboundAccessRule"
        Me.lblOutboundAccessRule.Size = New System.Drawing.Size(0, 15)
        Me.lblOutboundAccessRule.TabIndex = 4
        '
        'picOutboundIcon
        '
        Me.picOutboundIcon.Image = My.Resources.access_rule_icon
        Me.picOutboundIcon.Location = New System.Drawing.Point(6, 4)
        Me.picOutboundIcon.Name = "picOutboundIcon"
        Me.picOutboundIcon.Size = New System.Drawing.Size(20, 19)
        Me.picOutboundIcon.TabIndex = 3
        Me.picOutboundIcon.TabStop = False
        '
        'lblOutboundTitleAccessRule
        '
        Me.lblOutboundTitleAccessRule.AutoSize = True
        Me.lblOutboundTitleAccessRule.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutboundTitleAccessRule.Location = New System.Drawing.Point(32, 8)
        Me.lblOutboundTitleAccessRule.Name = "lblOutboundTitleAccessRule"
        Me.lblOutboundTitleAccessRule.Size = New System.Drawing.Size(81, 15)
        Me.lblOutboundTitleAccessRule.TabIndex = 4
        Me.lblOutboundTitleAccessRule.Text = "Access Rule:"
        '
        'dgvOutbound
        '
        Me.dgvOutbound.AllowUserToAddRows = False
        Me.dgvOutbound.AllowUserToDeleteRows = False
        Me.dgvOutbound.AllowUserToResizeRows = False
        Me.dgvOutbound.AutoGenerateColumns = False
        Me.dgvOutbound.BackgroundColor = System.Drawing.Color.White
        Me.dgvOutbound.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvOutbound.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOutbound.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmOutboundIcon, Me.HandlePacketDataGridViewTextBoxColumn1, Me.SourceIPDataGridViewTextBoxColumn1, Me.DestinationIPDataGridViewTextBoxColumn1, Me.ProtocolDataGridViewTextBoxColumn1, Me.clmOutboundLog, Me.clmOutboundOption, Me.DescriptionDataGridViewTextBoxColumn1})
        Me.dgvOutbound.DataSource = Me.bindOutbound
        Me.dgvOutbound.EnableHeadersVisualStyles = False
        Me.dgvOutbound.Location = New System.Drawing.Point(20, 365)
        Me.dgvOutbound.MultiSelect = False
        Me.dgvOutbound.Name = "dgvOutbound"
        Me.dgvOutbound.ReadOnly = True
        Me.dgvOutbound.RowHeadersVisible = False
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.dgvOutbound.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvOutbound.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOutbound.Size = New System.Drawing.Size(750, 209)
        Me.dgvOutbound.TabIndex = 6
        '
        'clmOutboundIcon
        '
        Me.clmOutboundIcon.HeaderText = ""
        Me.clmOutboundIcon.MinimumWidth = 30
        Me.clmOutboundIcon.Name = "clmOutboundIcon"
        Me.clmOutboundIcon.ReadOnly = True
        Me.clmOutboundIcon.Width = 30
        '
        'HandlePacketDataGridViewTextBoxColumn1
        '
        Me.HandlePacketDataGridViewTextBoxColumn1.DataPropertyName = "HandlePacket"
        Me.HandlePacketDataGridViewTextBoxColumn1.HeaderText = "Action"
        Me.HandlePacketDataGridViewTextBoxColumn1.Name = "HandlePacketDataGridViewTextBoxColumn1"
        Me.HandlePacketDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'SourceIPDataGridViewTextBoxColumn1
        '
        Me.SourceIPDataGridViewTextBoxColumn1.DataPropertyName = "SourceIP"
        Me.SourceIPDataGridViewTextBoxColumn1.HeaderText = "Source"
        Me.SourceIPDataGridViewTextBoxColumn1.MinimumWidth = 125
        Me.SourceIPDataGridViewTextBoxColumn1.Name = "SourceIPDataGridViewTextBoxColumn1"
        Me.SourceIPDataGridViewTextBoxColumn1.ReadOnly = True
        Me.SourceIPDataGridViewTextBoxColumn1.Width = 125
        '
        'DestinationIPDataGridViewTextBoxColumn1
        '
        Me.DestinationIPDataGridViewTextBoxColumn1.DataPropertyName = "DestinationIP"
        Me.DestinationIPDataGridViewTextBoxColumn1.HeaderText = "Destination"
        Me.DestinationIPDataGridViewTextBoxColumn1.MinimumWidth = 125
        Me.DestinationIPDataGridViewTextBoxColumn1.Name = "DestinationIPDataGridViewTextBoxColumn1"
        Me.DestinationIPDataGridViewTextBoxColumn1.ReadOnly = True
        Me.DestinationIPDataGridViewTextBoxColumn1.Width = 125
        '
        'ProtocolDataGridViewTextBoxColumn1
        '
        Me.ProtocolDataGridViewTextBoxColumn1.DataPropertyName = "Protocol"
        Me.ProtocolDataGridViewTextBoxColumn1.HeaderText = "Service"
        Me.ProtocolDataGridViewTextBoxColumn1.Name = "ProtocolDataGridViewTextBoxColumn1"
        Me.ProtocolDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'clmOutboundLog
        '
        Me.clmOutboundLog.HeaderText = "Log"
        Me.clmOutboundLog.MinimumWidth = 50
        Me.clmOutboundLog.Name = "clmOutboundLog"
        Me.clmOutboundLog.ReadOnly = True
        Me.clmOutboundLog.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmOutboundLog.Width = 50
        '
        'clmOutboundOption
        '
        Me.clmOutboundOption.HeaderText = "Option"
        Me.clmOutboundOption.Name = "clmOutboundOption"
        Me.clmOutboundOption.ReadOnly = True
        '
        'DescriptionDataGridViewTextBoxColumn1
        '
        Me.DescriptionDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DescriptionDataGridViewTextBoxColumn1.DataPropertyName = "Description"
        Me.DescriptionDataGridViewTextBoxColumn1.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn1.MinimumWidth = 250
        Me.DescriptionDataGridViewTextBoxColumn1.Name = "DescriptionDataGridViewTextBoxColumn1"
        Me.DescriptionDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'bindOutbound
        '
        Me.bindOutbound.DataSource = GetType(SDMClasses.AccessListLine)
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(315, 595)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(162, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'UserControl_SunkenTable1
        '
        Me.UserControl_SunkenTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable1.Location = New System.Drawing.Point(12, 12)
        Me.UserControl_SunkenTable1.Name = "UserControl_SunkenTable1"
        Me.UserControl_SunkenTable1.Size = New System.Drawing.Size(766, 571)
        Me.UserControl_SunkenTable1.TabIndex = 0
        '
        'frmAclTrafficFlow
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(790, 625)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.dgvOutbound)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.dgvInbound)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.UserControl_SunkenTable1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(798, 652)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(798, 652)
        Me.Name = "frmAclTrafficFlow"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Policy View -- all ACLs in traffic flow"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picInboundIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvInbound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindInbound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.picOutboundIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvOutbound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindOutbound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UserControl_SunkenTable1 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents picInboundIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblInboundTitleAccessRule As System.Windows.Forms.Label
    Friend WithEvents lblInboundAccessRule As System.Windows.Forms.Label
    Friend WithEvents lblInboundAssociatedWith As System.Windows.Forms.Label
    Friend WithEvents lblTitleInboundAssociatedWith As System.Windows.Forms.Label
    Friend WithEvents dgvInbound As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lblOutboundAssociatedWith As System.Windows.Forms.Label
    Friend WithEvents lblOutboundTitleAssociatedWith As System.Windows.Forms.Label
    Friend WithEvents lblOutboundAccessRule As System.Windows.Forms.Label
    Friend WithEvents picOutboundIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblOutboundTitleAccessRule As System.Windows.Forms.Label
    Friend WithEvents dgvOutbound As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents bindInbound As System.Windows.Forms.BindingSource
    Friend WithEvents bindOutbound As System.Windows.Forms.BindingSource
    Friend WithEvents clmInboundIcon As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents HandlePacketDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SourceIPDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DestinationIPDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProtocolDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmInboundLog As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents clmOption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmOutboundIcon As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents HandlePacketDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SourceIPDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DestinationIPDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProtocolDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmOutboundLog As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents clmOutboundOption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
