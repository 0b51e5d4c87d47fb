<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DGV_InterfaceDetails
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
        Me.DataGridView_Details = New System.Windows.Forms.DataGridView
        CType(Me.DataGridView_Details, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView_Details
        '
        Me.DataGridView_Details.AllowUserToAddRows = False
        Me.DataGridView_Details.AllowUserToDeleteRows = False
        Me.DataGridView_Details.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_Details.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Details.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Details.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Details.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView_Details.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_Details.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Details.EnableHeadersVisualStyles = False
        Me.DataGridView_Details.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_Details.MultiSelect = False
        Me.DataGridView_Details.Name = "DataGridView_Details"
        Me.DataGridView_Details.ReadOnly = True
        Me.DataGridView_Details.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_Details.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Details.RowTemplate.Height = 20
        Me.DataGridView_Details.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Details.Size = New System.Drawing.Size(150, 150)
        Me.DataGridView_Details.TabIndex = 0
        '
        'DGV_InterfaceDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView_Details)
        Me.Name = "DGV_InterfaceDetails"
        CType(Me.DataGridView_Details, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView_Details As System.Windows.Forms.DataGridView

End Class
