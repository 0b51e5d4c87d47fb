<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vpn_easyvpnserver_edit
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Button_Edit = New System.Windows.Forms.Button
        Me.Button_Restrict = New System.Windows.Forms.Button
        Me.Button_Delete = New System.Windows.Forms.Button
        Me.Button_Test = New System.Windows.Forms.Button
        Me.Button_Add = New System.Windows.Forms.Button
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_Edit
        '
        Me.Button_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Edit.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Edit.Location = New System.Drawing.Point(307, 7)
        Me.Button_Edit.Name = "Button_Edit"
        Me.Button_Edit.Size = New System.Drawing.Size(61, 23)
        Me.Button_Edit.TabIndex = 13
        Me.Button_Edit.Text = "Edit"
        Me.Button_Edit.UseVisualStyleBackColor = False
        '
        'Button_Restrict
        '
        Me.Button_Restrict.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Restrict.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Restrict.FlatAppearance.BorderSize = 0
        Me.Button_Restrict.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Restrict.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Restrict.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Restrict.Location = New System.Drawing.Point(449, 7)
        Me.Button_Restrict.Name = "Button_Restrict"
        Me.Button_Restrict.Size = New System.Drawing.Size(114, 23)
        Me.Button_Restrict.TabIndex = 12
        Me.Button_Restrict.Text = "Restrict Access"
        Me.Button_Restrict.UseVisualStyleBackColor = False
        '
        'Button_Delete
        '
        Me.Button_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Delete.FlatAppearance.BorderSize = 0
        Me.Button_Delete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Delete.Location = New System.Drawing.Point(373, 7)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(70, 23)
        Me.Button_Delete.TabIndex = 11
        Me.Button_Delete.Text = "Delete"
        Me.Button_Delete.UseVisualStyleBackColor = False
        '
        'Button_Test
        '
        Me.Button_Test.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Test.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Test.FlatAppearance.BorderSize = 0
        Me.Button_Test.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Test.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Test.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Test.Location = New System.Drawing.Point(459, 519)
        Me.Button_Test.Name = "Button_Test"
        Me.Button_Test.Size = New System.Drawing.Size(101, 23)
        Me.Button_Test.TabIndex = 10
        Me.Button_Test.Text = "Test VPN Server"
        Me.Button_Test.UseVisualStyleBackColor = False
        '
        'Button_Add
        '
        Me.Button_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Add.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Add.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Add.Location = New System.Drawing.Point(247, 7)
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.Size = New System.Drawing.Size(54, 23)
        Me.Button_Add.TabIndex = 9
        Me.Button_Add.Text = "Add"
        Me.Button_Add.UseVisualStyleBackColor = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView2.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataGridView2.EnableHeadersVisualStyles = False
        Me.DataGridView2.Location = New System.Drawing.Point(7, 40)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView2.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView2.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.DataGridView2.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DataGridView2.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Teal
        Me.DataGridView2.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView2.RowTemplate.Height = 20
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(565, 477)
        Me.DataGridView2.TabIndex = 14
        '
        'vpn_easyvpnserver_edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.Button_Restrict)
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.Button_Edit)
        Me.Controls.Add(Me.Button_Test)
        Me.Controls.Add(Me.Button_Add)
        Me.Name = "vpn_easyvpnserver_edit"
        Me.Size = New System.Drawing.Size(577, 552)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_Edit As System.Windows.Forms.Button
    Friend WithEvents Button_Restrict As System.Windows.Forms.Button
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents Button_Test As System.Windows.Forms.Button
    Friend WithEvents Button_Add As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView

End Class
