<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class intprev_edit_global
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label2 = New System.Windows.Forms.Label
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.DataGridView_IPSPolicies = New System.Windows.Forms.DataGridView
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Button_Delete = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button_Add = New System.Windows.Forms.Button
        Me.DataGridView_PolicyDetails = New System.Windows.Forms.DataGridView
        Me.Button_Edit = New System.Windows.Forms.Button
        Me.UserControl_SunkenTable1 = New NetSimSDM.UserControl_SunkenTable
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView_IPSPolicies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridView_PolicyDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Configured SDF Locations:"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(2, 41)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView_IPSPolicies)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(528, 485)
        Me.SplitContainer1.SplitterDistance = 233
        Me.SplitContainer1.TabIndex = 18
        '
        'DataGridView_IPSPolicies
        '
        Me.DataGridView_IPSPolicies.AllowUserToAddRows = False
        Me.DataGridView_IPSPolicies.AllowUserToDeleteRows = False
        Me.DataGridView_IPSPolicies.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_IPSPolicies.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_IPSPolicies.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_IPSPolicies.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_IPSPolicies.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView_IPSPolicies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_IPSPolicies.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataGridView_IPSPolicies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_IPSPolicies.EnableHeadersVisualStyles = False
        Me.DataGridView_IPSPolicies.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_IPSPolicies.MultiSelect = False
        Me.DataGridView_IPSPolicies.Name = "DataGridView_IPSPolicies"
        Me.DataGridView_IPSPolicies.ReadOnly = True
        Me.DataGridView_IPSPolicies.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_IPSPolicies.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_IPSPolicies.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.DataGridView_IPSPolicies.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DataGridView_IPSPolicies.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Teal
        Me.DataGridView_IPSPolicies.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_IPSPolicies.RowTemplate.Height = 15
        Me.DataGridView_IPSPolicies.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_IPSPolicies.Size = New System.Drawing.Size(528, 233)
        Me.DataGridView_IPSPolicies.TabIndex = 3
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button_Delete)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button_Add)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.UserControl_SunkenTable1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridView_PolicyDetails)
        Me.SplitContainer2.Size = New System.Drawing.Size(528, 248)
        Me.SplitContainer2.SplitterDistance = 33
        Me.SplitContainer2.TabIndex = 0
        '
        'Button_Delete
        '
        Me.Button_Delete.BackgroundImage = My.Resources.Resources.intandcon_delete_norm
        Me.Button_Delete.Enabled = False
        Me.Button_Delete.FlatAppearance.BorderSize = 0
        Me.Button_Delete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Delete.Location = New System.Drawing.Point(289, 5)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(62, 23)
        Me.Button_Delete.TabIndex = 8
        Me.Button_Delete.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.intandcon_edit_norm
        Me.Button1.Enabled = False
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(234, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(49, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button_Add
        '
        Me.Button_Add.BackgroundImage = My.Resources.Resources.intandcon_add_norm
        Me.Button_Add.Enabled = False
        Me.Button_Add.FlatAppearance.BorderSize = 0
        Me.Button_Add.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Add.Location = New System.Drawing.Point(171, 5)
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.Size = New System.Drawing.Size(57, 23)
        Me.Button_Add.TabIndex = 6
        Me.Button_Add.UseVisualStyleBackColor = True
        '
        'DataGridView_PolicyDetails
        '
        Me.DataGridView_PolicyDetails.AllowUserToAddRows = False
        Me.DataGridView_PolicyDetails.AllowUserToDeleteRows = False
        Me.DataGridView_PolicyDetails.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_PolicyDetails.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_PolicyDetails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_PolicyDetails.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_PolicyDetails.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView_PolicyDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_PolicyDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataGridView_PolicyDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_PolicyDetails.EnableHeadersVisualStyles = False
        Me.DataGridView_PolicyDetails.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_PolicyDetails.MultiSelect = False
        Me.DataGridView_PolicyDetails.Name = "DataGridView_PolicyDetails"
        Me.DataGridView_PolicyDetails.ReadOnly = True
        Me.DataGridView_PolicyDetails.RowHeadersVisible = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_PolicyDetails.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_PolicyDetails.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.DataGridView_PolicyDetails.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DataGridView_PolicyDetails.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Teal
        Me.DataGridView_PolicyDetails.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_PolicyDetails.RowTemplate.Height = 20
        Me.DataGridView_PolicyDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_PolicyDetails.Size = New System.Drawing.Size(528, 211)
        Me.DataGridView_PolicyDetails.TabIndex = 4
        '
        'Button_Edit
        '
        Me.Button_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Edit.BackgroundImage = My.Resources.Resources.intandcon_edit_norm
        Me.Button_Edit.Enabled = False
        Me.Button_Edit.FlatAppearance.BorderSize = 0
        Me.Button_Edit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Edit.Location = New System.Drawing.Point(480, 12)
        Me.Button_Edit.Name = "Button_Edit"
        Me.Button_Edit.Size = New System.Drawing.Size(49, 23)
        Me.Button_Edit.TabIndex = 19
        Me.Button_Edit.UseVisualStyleBackColor = True
        '
        'UserControl_SunkenTable1
        '
        Me.UserControl_SunkenTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl_SunkenTable1.Location = New System.Drawing.Point(0, 0)
        Me.UserControl_SunkenTable1.Name = "UserControl_SunkenTable1"
        Me.UserControl_SunkenTable1.Size = New System.Drawing.Size(528, 33)
        Me.UserControl_SunkenTable1.TabIndex = 0
        '
        'intprev_edit_global
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.Button_Edit)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "intprev_edit_global"
        Me.Size = New System.Drawing.Size(532, 529)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView_IPSPolicies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DataGridView_PolicyDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridView_IPSPolicies As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents UserControl_SunkenTable1 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents DataGridView_PolicyDetails As System.Windows.Forms.DataGridView
    Friend WithEvents Button_Edit As System.Windows.Forms.Button
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button_Add As System.Windows.Forms.Button

End Class
