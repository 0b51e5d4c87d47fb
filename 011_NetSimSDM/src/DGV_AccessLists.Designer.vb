<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DGV_AccessLists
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
        Me.DataGridView_AccessLists = New System.Windows.Forms.DataGridView
        CType(Me.DataGridView_AccessLists, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView_AccessLists
        '
        Me.DataGridView_AccessLists.AllowUserToAddRows = False
        Me.DataGridView_AccessLists.AllowUserToDeleteRows = False
        Me.DataGridView_AccessLists.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_AccessLists.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_AccessLists.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_AccessLists.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_AccessLists.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView_AccessLists.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_AccessLists.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataGridView_AccessLists.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_AccessLists.EnableHeadersVisualStyles = False
        Me.DataGridView_AccessLists.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_AccessLists.MultiSelect = False
        Me.DataGridView_AccessLists.Name = "DataGridView_AccessLists"
        Me.DataGridView_AccessLists.ReadOnly = True
        Me.DataGridView_AccessLists.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_AccessLists.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_AccessLists.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.DataGridView_AccessLists.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DataGridView_AccessLists.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Teal
        Me.DataGridView_AccessLists.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_AccessLists.RowTemplate.Height = 20
        Me.DataGridView_AccessLists.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_AccessLists.Size = New System.Drawing.Size(150, 150)
        Me.DataGridView_AccessLists.TabIndex = 3
        '
        'DGV_AccessLists
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView_AccessLists)
        Me.Name = "DGV_AccessLists"
        CType(Me.DataGridView_AccessLists, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView_AccessLists As System.Windows.Forms.DataGridView

End Class
