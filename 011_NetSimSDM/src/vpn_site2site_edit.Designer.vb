<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vpn_site2site_edit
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button_Add = New System.Windows.Forms.Button()
        Me.Button_Mirror = New System.Windows.Forms.Button()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.Button_Test = New System.Windows.Forms.Button()
        Me.Button_Delete = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_Add
        '
        Me.Button_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Add.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Add.Enabled = False
        Me.Button_Add.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Add.Location = New System.Drawing.Point(442, 11)
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.Size = New System.Drawing.Size(54, 23)
        Me.Button_Add.TabIndex = 2
        Me.Button_Add.Text = "Add"
        Me.Button_Add.UseVisualStyleBackColor = False
        '
        'Button_Mirror
        '
        Me.Button_Mirror.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Mirror.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Mirror.FlatAppearance.BorderSize = 0
        Me.Button_Mirror.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Mirror.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Mirror.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Mirror.Location = New System.Drawing.Point(461, 523)
        Me.Button_Mirror.Name = "Button_Mirror"
        Me.Button_Mirror.Size = New System.Drawing.Size(101, 23)
        Me.Button_Mirror.TabIndex = 4
        Me.Button_Mirror.Text = "Generate Mirror..."
        Me.Button_Mirror.UseVisualStyleBackColor = False
        '
        'Button_Clear
        '
        Me.Button_Clear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Clear.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Clear.FlatAppearance.BorderSize = 0
        Me.Button_Clear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Clear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Clear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Clear.Location = New System.Drawing.Point(265, 523)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(97, 23)
        Me.Button_Clear.TabIndex = 5
        Me.Button_Clear.Text = "Clear Connection"
        Me.Button_Clear.UseVisualStyleBackColor = False
        '
        'Button_Test
        '
        Me.Button_Test.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Test.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Test.FlatAppearance.BorderSize = 0
        Me.Button_Test.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Test.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Test.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Test.Location = New System.Drawing.Point(368, 523)
        Me.Button_Test.Name = "Button_Test"
        Me.Button_Test.Size = New System.Drawing.Size(87, 23)
        Me.Button_Test.TabIndex = 6
        Me.Button_Test.Text = "Test Tunnel..."
        Me.Button_Test.UseVisualStyleBackColor = False
        '
        'Button_Delete
        '
        Me.Button_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Delete.Location = New System.Drawing.Point(502, 11)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(61, 23)
        Me.Button_Delete.TabIndex = 7
        Me.Button_Delete.Text = "Delete"
        Me.Button_Delete.UseVisualStyleBackColor = False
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
        Me.DataGridView2.Size = New System.Drawing.Size(565, 477)
        Me.DataGridView2.TabIndex = 8
        '
        'vpn_site2site_edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.Button_Test)
        Me.Controls.Add(Me.Button_Clear)
        Me.Controls.Add(Me.Button_Mirror)
        Me.Controls.Add(Me.Button_Add)
        Me.Name = "vpn_site2site_edit"
        Me.Size = New System.Drawing.Size(583, 555)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_Add As System.Windows.Forms.Button
    Friend WithEvents Button_Mirror As System.Windows.Forms.Button
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Button_Test As System.Windows.Forms.Button
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView

End Class
