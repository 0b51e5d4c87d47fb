<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addtasks_dhcppools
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Button_PoolStatus = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button_Delete = New System.Windows.Forms.Button
        Me.Button_Edit = New System.Windows.Forms.Button
        Me.Button_Add = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.DhcpPoolsDGV = New System.Windows.Forms.DataGridView
        Me.DhcpPoolsDetailsDGV = New System.Windows.Forms.DataGridView
        Me.Label_PoolName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DhcpPoolsDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DhcpPoolsDetailsDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_PoolStatus
        '
        Me.Button_PoolStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_PoolStatus.BackColor = System.Drawing.SystemColors.Control
        Me.Button_PoolStatus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_PoolStatus.Location = New System.Drawing.Point(455, 3)
        Me.Button_PoolStatus.Name = "Button_PoolStatus"
        Me.Button_PoolStatus.Size = New System.Drawing.Size(114, 23)
        Me.Button_PoolStatus.TabIndex = 18
        Me.Button_PoolStatus.Text = "DHCP Pool Status"
        Me.Button_PoolStatus.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 15)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "DHCP Pools"
        '
        'Button_Delete
        '
        Me.Button_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Delete.Location = New System.Drawing.Point(391, 3)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(58, 23)
        Me.Button_Delete.TabIndex = 20
        Me.Button_Delete.Text = "Delete"
        Me.Button_Delete.UseVisualStyleBackColor = False
        '
        'Button_Edit
        '
        Me.Button_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Edit.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Edit.Location = New System.Drawing.Point(336, 3)
        Me.Button_Edit.Name = "Button_Edit"
        Me.Button_Edit.Size = New System.Drawing.Size(49, 23)
        Me.Button_Edit.TabIndex = 21
        Me.Button_Edit.Text = "Edit..."
        Me.Button_Edit.UseVisualStyleBackColor = False
        '
        'Button_Add
        '
        Me.Button_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Add.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Add.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Add.Location = New System.Drawing.Point(281, 3)
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.Size = New System.Drawing.Size(49, 23)
        Me.Button_Add.TabIndex = 22
        Me.Button_Add.Text = "Add..."
        Me.Button_Add.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 32)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DhcpPoolsDGV)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DhcpPoolsDetailsDGV)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_PoolName)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Size = New System.Drawing.Size(580, 550)
        Me.SplitContainer1.SplitterDistance = 247
        Me.SplitContainer1.TabIndex = 25
        '
        'DhcpPoolsDGV
        '
        Me.DhcpPoolsDGV.AllowUserToAddRows = False
        Me.DhcpPoolsDGV.AllowUserToDeleteRows = False
        Me.DhcpPoolsDGV.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DarkCyan
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.DhcpPoolsDGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DhcpPoolsDGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DhcpPoolsDGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DhcpPoolsDGV.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DhcpPoolsDGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DhcpPoolsDGV.ColumnHeadersHeight = 25
        Me.DhcpPoolsDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DhcpPoolsDGV.EnableHeadersVisualStyles = False
        Me.DhcpPoolsDGV.GridColor = System.Drawing.Color.White
        Me.DhcpPoolsDGV.Location = New System.Drawing.Point(0, 0)
        Me.DhcpPoolsDGV.MultiSelect = False
        Me.DhcpPoolsDGV.Name = "DhcpPoolsDGV"
        Me.DhcpPoolsDGV.ReadOnly = True
        Me.DhcpPoolsDGV.RowHeadersVisible = False
        Me.DhcpPoolsDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DhcpPoolsDGV.Size = New System.Drawing.Size(580, 247)
        Me.DhcpPoolsDGV.TabIndex = 13
        '
        'DhcpPoolsDetailsDGV
        '
        Me.DhcpPoolsDetailsDGV.AllowUserToAddRows = False
        Me.DhcpPoolsDetailsDGV.AllowUserToDeleteRows = False
        Me.DhcpPoolsDetailsDGV.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DarkCyan
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        Me.DhcpPoolsDetailsDGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DhcpPoolsDetailsDGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DhcpPoolsDetailsDGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DhcpPoolsDetailsDGV.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DhcpPoolsDetailsDGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DhcpPoolsDetailsDGV.ColumnHeadersHeight = 25
        Me.DhcpPoolsDetailsDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DhcpPoolsDetailsDGV.EnableHeadersVisualStyles = False
        Me.DhcpPoolsDetailsDGV.GridColor = System.Drawing.Color.White
        Me.DhcpPoolsDetailsDGV.Location = New System.Drawing.Point(0, 43)
        Me.DhcpPoolsDetailsDGV.MultiSelect = False
        Me.DhcpPoolsDetailsDGV.Name = "DhcpPoolsDetailsDGV"
        Me.DhcpPoolsDetailsDGV.ReadOnly = True
        Me.DhcpPoolsDetailsDGV.RowHeadersVisible = False
        Me.DhcpPoolsDetailsDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DhcpPoolsDetailsDGV.Size = New System.Drawing.Size(580, 256)
        Me.DhcpPoolsDetailsDGV.TabIndex = 27
        '
        'Label_PoolName
        '
        Me.Label_PoolName.AutoSize = True
        Me.Label_PoolName.Location = New System.Drawing.Point(146, 15)
        Me.Label_PoolName.Name = "Label_PoolName"
        Me.Label_PoolName.Size = New System.Drawing.Size(0, 13)
        Me.Label_PoolName.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 15)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Details of DHCP Pool"
        '
        'addtasks_dhcppools
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Button_Add)
        Me.Controls.Add(Me.Button_Edit)
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.Button_PoolStatus)
        Me.Controls.Add(Me.Label1)
        Me.Name = "addtasks_dhcppools"
        Me.Size = New System.Drawing.Size(586, 585)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DhcpPoolsDGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DhcpPoolsDetailsDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_PoolStatus As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents Button_Edit As System.Windows.Forms.Button
    Friend WithEvents Button_Add As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label_PoolName As System.Windows.Forms.Label
    Friend WithEvents DhcpPoolsDGV As System.Windows.Forms.DataGridView
    Friend WithEvents DhcpPoolsDetailsDGV As System.Windows.Forms.DataGridView

End Class
