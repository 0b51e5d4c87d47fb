<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class intprev_edit_ips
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.RadioButton_Inbound = New System.Windows.Forms.RadioButton
        Me.RadioButton_Outbound = New System.Windows.Forms.RadioButton
        Me.UserControl_SunkenTable2 = New NetSimSDM.UserControl_SunkenTable
        Me.UserControl_SunkenTable1 = New NetSimSDM.UserControl_SunkenTable
        Me.Button_Enable = New System.Windows.Forms.Button
        Me.Button_Edit = New System.Windows.Forms.Button
        Me.Button_Disable = New System.Windows.Forms.Button
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Interfaces:"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView2.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataGridView2.EnableHeadersVisualStyles = False
        Me.DataGridView2.Location = New System.Drawing.Point(3, 41)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView2.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.DataGridView2.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DataGridView2.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Teal
        Me.DataGridView2.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView2.RowTemplate.Height = 20
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(526, 334)
        Me.DataGridView2.TabIndex = 9
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(3, 419)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(526, 107)
        Me.Panel1.TabIndex = 11
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"All Interfaces"})
        Me.ComboBox1.Location = New System.Drawing.Point(83, 8)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 388)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 15)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "IPS Filter Details:"
        '
        'RadioButton_Inbound
        '
        Me.RadioButton_Inbound.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton_Inbound.AutoSize = True
        Me.RadioButton_Inbound.Checked = True
        Me.RadioButton_Inbound.Enabled = False
        Me.RadioButton_Inbound.Location = New System.Drawing.Point(120, 388)
        Me.RadioButton_Inbound.Name = "RadioButton_Inbound"
        Me.RadioButton_Inbound.Size = New System.Drawing.Size(89, 17)
        Me.RadioButton_Inbound.TabIndex = 14
        Me.RadioButton_Inbound.TabStop = True
        Me.RadioButton_Inbound.Text = "Inbound Filter"
        Me.RadioButton_Inbound.UseVisualStyleBackColor = True
        '
        'RadioButton_Outbound
        '
        Me.RadioButton_Outbound.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton_Outbound.AutoSize = True
        Me.RadioButton_Outbound.Enabled = False
        Me.RadioButton_Outbound.Location = New System.Drawing.Point(215, 388)
        Me.RadioButton_Outbound.Name = "RadioButton_Outbound"
        Me.RadioButton_Outbound.Size = New System.Drawing.Size(97, 17)
        Me.RadioButton_Outbound.TabIndex = 15
        Me.RadioButton_Outbound.Text = "Outbound Filter"
        Me.RadioButton_Outbound.UseVisualStyleBackColor = True
        '
        'UserControl_SunkenTable2
        '
        Me.UserControl_SunkenTable2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserControl_SunkenTable2.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable2.Location = New System.Drawing.Point(3, 381)
        Me.UserControl_SunkenTable2.Name = "UserControl_SunkenTable2"
        Me.UserControl_SunkenTable2.Size = New System.Drawing.Size(526, 30)
        Me.UserControl_SunkenTable2.TabIndex = 10
        '
        'UserControl_SunkenTable1
        '
        Me.UserControl_SunkenTable1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserControl_SunkenTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable1.Location = New System.Drawing.Point(3, 3)
        Me.UserControl_SunkenTable1.Name = "UserControl_SunkenTable1"
        Me.UserControl_SunkenTable1.Size = New System.Drawing.Size(526, 30)
        Me.UserControl_SunkenTable1.TabIndex = 0
        '
        'Button_Enable
        '
        Me.Button_Enable.BackgroundImage = My.Resources.Resources.intandcon_enable_norm
        Me.Button_Enable.FlatAppearance.BorderSize = 0
        Me.Button_Enable.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Enable.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Enable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Enable.Location = New System.Drawing.Point(215, 8)
        Me.Button_Enable.Name = "Button_Enable"
        Me.Button_Enable.Size = New System.Drawing.Size(61, 23)
        Me.Button_Enable.TabIndex = 16
        Me.Button_Enable.UseVisualStyleBackColor = True
        '
        'Button_Edit
        '
        Me.Button_Edit.BackgroundImage = My.Resources.Resources.intandcon_edit_norm
        Me.Button_Edit.FlatAppearance.BorderSize = 0
        Me.Button_Edit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Edit.Location = New System.Drawing.Point(282, 8)
        Me.Button_Edit.Name = "Button_Edit"
        Me.Button_Edit.Size = New System.Drawing.Size(49, 23)
        Me.Button_Edit.TabIndex = 17
        Me.Button_Edit.UseVisualStyleBackColor = True
        '
        'Button_Disable
        '
        Me.Button_Disable.BackgroundImage = My.Resources.Resources.intandcon_disable_norm
        Me.Button_Disable.FlatAppearance.BorderSize = 0
        Me.Button_Disable.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Disable.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Disable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Disable.Location = New System.Drawing.Point(337, 8)
        Me.Button_Disable.Name = "Button_Disable"
        Me.Button_Disable.Size = New System.Drawing.Size(61, 23)
        Me.Button_Disable.TabIndex = 18
        Me.Button_Disable.UseVisualStyleBackColor = True
        '
        'intprev_edit_ips
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.Button_Disable)
        Me.Controls.Add(Me.Button_Edit)
        Me.Controls.Add(Me.Button_Enable)
        Me.Controls.Add(Me.RadioButton_Outbound)
        Me.Controls.Add(Me.RadioButton_Inbound)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.UserControl_SunkenTable2)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UserControl_SunkenTable1)
        Me.Name = "intprev_edit_ips"
        Me.Size = New System.Drawing.Size(532, 529)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserControl_SunkenTable1 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents UserControl_SunkenTable2 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_Inbound As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Outbound As System.Windows.Forms.RadioButton
    Friend WithEvents Button_Enable As System.Windows.Forms.Button
    Friend WithEvents Button_Edit As System.Windows.Forms.Button
    Friend WithEvents Button_Disable As System.Windows.Forms.Button

End Class
