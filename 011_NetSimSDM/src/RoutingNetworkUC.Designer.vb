<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RoutingNetworkUC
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
        Me.Button_Add = New System.Windows.Forms.Button
        Me.Button_Edit = New System.Windows.Forms.Button
        Me.Button_Delete = New System.Windows.Forms.Button
        Me.DataGridView_Networks = New System.Windows.Forms.DataGridView
        CType(Me.DataGridView_Networks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_Add
        '
        Me.Button_Add.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Add.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Add.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Add.Location = New System.Drawing.Point(304, 14)
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.Size = New System.Drawing.Size(75, 21)
        Me.Button_Add.TabIndex = 0
        Me.Button_Add.Text = "Add..."
        Me.Button_Add.UseVisualStyleBackColor = False
        '
        'Button_Edit
        '
        Me.Button_Edit.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Edit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Edit.Location = New System.Drawing.Point(304, 41)
        Me.Button_Edit.Name = "Button_Edit"
        Me.Button_Edit.Size = New System.Drawing.Size(75, 21)
        Me.Button_Edit.TabIndex = 1
        Me.Button_Edit.Text = "Edit..."
        Me.Button_Edit.UseVisualStyleBackColor = False
        '
        'Button_Delete
        '
        Me.Button_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Delete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Delete.Location = New System.Drawing.Point(304, 68)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(75, 21)
        Me.Button_Delete.TabIndex = 2
        Me.Button_Delete.Text = "Delete"
        Me.Button_Delete.UseVisualStyleBackColor = False
        '
        'DataGridView_Networks
        '
        Me.DataGridView_Networks.AllowUserToAddRows = False
        Me.DataGridView_Networks.AllowUserToDeleteRows = False
        Me.DataGridView_Networks.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DarkCyan
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_Networks.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Networks.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Networks.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Networks.ColumnHeadersHeight = 25
        Me.DataGridView_Networks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_Networks.EnableHeadersVisualStyles = False
        Me.DataGridView_Networks.GridColor = System.Drawing.Color.White
        Me.DataGridView_Networks.Location = New System.Drawing.Point(16, 11)
        Me.DataGridView_Networks.MultiSelect = False
        Me.DataGridView_Networks.Name = "DataGridView_Networks"
        Me.DataGridView_Networks.ReadOnly = True
        Me.DataGridView_Networks.RowHeadersVisible = False
        Me.DataGridView_Networks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Networks.Size = New System.Drawing.Size(272, 86)
        Me.DataGridView_Networks.TabIndex = 12
        '
        'RoutingNetworkUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.DataGridView_Networks)
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.Button_Edit)
        Me.Controls.Add(Me.Button_Add)
        Me.Name = "RoutingNetworkUC"
        Me.Size = New System.Drawing.Size(450, 100)
        CType(Me.DataGridView_Networks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_Add As System.Windows.Forms.Button
    Friend WithEvents Button_Edit As System.Windows.Forms.Button
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents DataGridView_Networks As System.Windows.Forms.DataGridView

End Class
