Namespace Configure.FirewallAndAcl.AppSec.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFiltering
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnAddURL = New System.Windows.Forms.Button()
        Me.btnEditURL = New System.Windows.Forms.Button()
        Me.btnImportURL = New System.Windows.Forms.Button()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.splitDGV = New System.Windows.Forms.SplitContainer()
        Me.lblLocalURLs = New System.Windows.Forms.Label()
        Me.chkEnableURLFiltering = New System.Windows.Forms.CheckBox()
        Me.dgvURLFiltering = New System.Windows.Forms.DataGridView()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bindUrlFiltering = New System.Windows.Forms.BindingSource(Me.components)
        Me.splitMain = New System.Windows.Forms.SplitContainer()
        Me.ofdImportURLList = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.splitDGV.Panel1.SuspendLayout()
        Me.splitDGV.Panel2.SuspendLayout()
        Me.splitDGV.SuspendLayout()
        CType(Me.dgvURLFiltering, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindUrlFiltering, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMain.Panel1.SuspendLayout()
        Me.splitMain.Panel2.SuspendLayout()
        Me.splitMain.SuspendLayout()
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
        Me.Panel3.Controls.Add(Me.btnAddURL)
        Me.Panel3.Controls.Add(Me.btnEditURL)
        Me.Panel3.Controls.Add(Me.btnImportURL)
        Me.Panel3.Controls.Add(Me.picIcon)
        Me.Panel3.Controls.Add(Me.lblDescription)
        Me.Panel3.Controls.Add(Me.lblTitle)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(528, 39)
        Me.Panel3.TabIndex = 0
        '
        'btnAddURL
        '
        Me.btnAddURL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddURL.BackColor = System.Drawing.SystemColors.Control
        Me.btnAddURL.Enabled = False
        Me.btnAddURL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddURL.Location = New System.Drawing.Point(217, 8)
        Me.btnAddURL.Name = "btnAddURL"
        Me.btnAddURL.Size = New System.Drawing.Size(88, 23)
        Me.btnAddURL.TabIndex = 4
        Me.btnAddURL.Text = "Add URL..."
        Me.btnAddURL.UseVisualStyleBackColor = False
        '
        'btnEditURL
        '
        Me.btnEditURL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditURL.BackColor = System.Drawing.SystemColors.Control
        Me.btnEditURL.Enabled = False
        Me.btnEditURL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditURL.Location = New System.Drawing.Point(311, 8)
        Me.btnEditURL.Name = "btnEditURL"
        Me.btnEditURL.Size = New System.Drawing.Size(88, 23)
        Me.btnEditURL.TabIndex = 5
        Me.btnEditURL.Text = "Edit URL..."
        Me.btnEditURL.UseVisualStyleBackColor = False
        '
        'btnImportURL
        '
        Me.btnImportURL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportURL.BackColor = System.Drawing.SystemColors.Control
        Me.btnImportURL.Enabled = False
        Me.btnImportURL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportURL.Location = New System.Drawing.Point(405, 8)
        Me.btnImportURL.Name = "btnImportURL"
        Me.btnImportURL.Size = New System.Drawing.Size(112, 23)
        Me.btnImportURL.TabIndex = 6
        Me.btnImportURL.Text = "Import URL List..."
        Me.btnImportURL.UseVisualStyleBackColor = False
        '
        'picIcon
        '
        Me.picIcon.Image = Global.NetSimSDM.My.Resources.Resources.access_rule_icon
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
        Me.lblDescription.Size = New System.Drawing.Size(117, 14)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "Configure URL Filtering"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(29, 5)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(78, 15)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "URL Filtering"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DarkGray
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel4.Size = New System.Drawing.Size(530, 406)
        Me.Panel4.TabIndex = 4
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(1, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.Panel5.Size = New System.Drawing.Size(529, 405)
        Me.Panel5.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.splitDGV)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(528, 404)
        Me.Panel6.TabIndex = 0
        '
        'splitDGV
        '
        Me.splitDGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitDGV.Location = New System.Drawing.Point(0, 0)
        Me.splitDGV.Name = "splitDGV"
        Me.splitDGV.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitDGV.Panel1
        '
        Me.splitDGV.Panel1.Controls.Add(Me.lblLocalURLs)
        Me.splitDGV.Panel1.Controls.Add(Me.chkEnableURLFiltering)
        '
        'splitDGV.Panel2
        '
        Me.splitDGV.Panel2.Controls.Add(Me.dgvURLFiltering)
        Me.splitDGV.Size = New System.Drawing.Size(528, 404)
        Me.splitDGV.SplitterDistance = 86
        Me.splitDGV.TabIndex = 3
        '
        'lblLocalURLs
        '
        Me.lblLocalURLs.AutoSize = True
        Me.lblLocalURLs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocalURLs.Location = New System.Drawing.Point(3, 66)
        Me.lblLocalURLs.Name = "lblLocalURLs"
        Me.lblLocalURLs.Size = New System.Drawing.Size(87, 15)
        Me.lblLocalURLs.TabIndex = 2
        Me.lblLocalURLs.Text = "Local URL list:"
        '
        'chkEnableURLFiltering
        '
        Me.chkEnableURLFiltering.AutoSize = True
        Me.chkEnableURLFiltering.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableURLFiltering.Location = New System.Drawing.Point(6, 15)
        Me.chkEnableURLFiltering.Name = "chkEnableURLFiltering"
        Me.chkEnableURLFiltering.Size = New System.Drawing.Size(136, 19)
        Me.chkEnableURLFiltering.TabIndex = 1
        Me.chkEnableURLFiltering.Text = "Enable URL filtering"
        Me.chkEnableURLFiltering.UseVisualStyleBackColor = True
        '
        'dgvURLFiltering
        '
        Me.dgvURLFiltering.AllowUserToAddRows = False
        Me.dgvURLFiltering.AllowUserToDeleteRows = False
        Me.dgvURLFiltering.AllowUserToResizeRows = False
        Me.dgvURLFiltering.AutoGenerateColumns = False
        Me.dgvURLFiltering.BackgroundColor = System.Drawing.Color.White
        Me.dgvURLFiltering.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvURLFiltering.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvURLFiltering.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvURLFiltering.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn, Me.ActionDataGridViewTextBoxColumn})
        Me.dgvURLFiltering.DataSource = Me.bindUrlFiltering
        Me.dgvURLFiltering.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvURLFiltering.EnableHeadersVisualStyles = False
        Me.dgvURLFiltering.Location = New System.Drawing.Point(0, 0)
        Me.dgvURLFiltering.Name = "dgvURLFiltering"
        Me.dgvURLFiltering.ReadOnly = True
        Me.dgvURLFiltering.RowHeadersVisible = False
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.dgvURLFiltering.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvURLFiltering.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvURLFiltering.Size = New System.Drawing.Size(528, 314)
        Me.dgvURLFiltering.TabIndex = 0
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Domain Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ActionDataGridViewTextBoxColumn
        '
        Me.ActionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ActionDataGridViewTextBoxColumn.DataPropertyName = "Action"
        Me.ActionDataGridViewTextBoxColumn.HeaderText = "Action"
        Me.ActionDataGridViewTextBoxColumn.Name = "ActionDataGridViewTextBoxColumn"
        Me.ActionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'bindUrlFiltering
        '
        Me.bindUrlFiltering.DataSource = GetType(SDMClasses.AppSec.Application)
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
        Me.splitMain.Panel2.Controls.Add(Me.Panel4)
        Me.splitMain.Size = New System.Drawing.Size(530, 455)
        Me.splitMain.SplitterDistance = 45
        Me.splitMain.TabIndex = 5
        '
        'ofdImportURLList
        '
        Me.ofdImportURLList.Filter = "Text Files|*.txt|CSV Files|*.csv"
        Me.ofdImportURLList.Title = "Import URL List"
        '
        'ucFiltering
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitMain)
        Me.Name = "ucFiltering"
        Me.Size = New System.Drawing.Size(530, 455)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.splitDGV.Panel1.ResumeLayout(False)
        Me.splitDGV.Panel1.PerformLayout()
        Me.splitDGV.Panel2.ResumeLayout(False)
        Me.splitDGV.ResumeLayout(False)
        CType(Me.dgvURLFiltering, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindUrlFiltering, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.Panel1.ResumeLayout(False)
        Me.splitMain.Panel2.ResumeLayout(False)
        Me.splitMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnAddURL As System.Windows.Forms.Button
    Friend WithEvents btnEditURL As System.Windows.Forms.Button
    Friend WithEvents btnImportURL As System.Windows.Forms.Button
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lblLocalURLs As System.Windows.Forms.Label
    Friend WithEvents chkEnableURLFiltering As System.Windows.Forms.CheckBox
    Friend WithEvents dgvURLFiltering As System.Windows.Forms.DataGridView
    Friend WithEvents splitDGV As System.Windows.Forms.SplitContainer
    Friend WithEvents splitMain As System.Windows.Forms.SplitContainer
    Friend WithEvents ofdImportURLList As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bindUrlFiltering As System.Windows.Forms.BindingSource
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ActionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace
