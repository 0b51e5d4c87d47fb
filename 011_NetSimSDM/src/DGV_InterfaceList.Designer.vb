<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DGV_InterfaceList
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
        Me.DataGridView_Interfaces = New System.Windows.Forms.DataGridView
        CType(Me.DataGridView_Interfaces, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView_Interfaces
        '
        Me.DataGridView_Interfaces.AllowUserToAddRows = False
        Me.DataGridView_Interfaces.AllowUserToDeleteRows = False
        Me.DataGridView_Interfaces.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_Interfaces.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Interfaces.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Interfaces.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Interfaces.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView_Interfaces.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_Interfaces.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Interfaces.EnableHeadersVisualStyles = False
        Me.DataGridView_Interfaces.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_Interfaces.MultiSelect = False
        Me.DataGridView_Interfaces.Name = "DataGridView_Interfaces"
        Me.DataGridView_Interfaces.ReadOnly = True
        Me.DataGridView_Interfaces.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_Interfaces.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Interfaces.RowTemplate.Height = 20
        Me.DataGridView_Interfaces.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Interfaces.Size = New System.Drawing.Size(150, 150)
        Me.DataGridView_Interfaces.TabIndex = 0
        '
        'DGV_InterfaceList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView_Interfaces)
        Me.Name = "DGV_InterfaceList"
        CType(Me.DataGridView_Interfaces, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView_Interfaces As System.Windows.Forms.DataGridView

End Class
