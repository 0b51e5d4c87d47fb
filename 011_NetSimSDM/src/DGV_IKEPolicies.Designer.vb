<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DGV_IKEPolicies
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView_Policies = New System.Windows.Forms.DataGridView()
        CType(Me.DataGridView_Policies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView_Policies
        '
        Me.DataGridView_Policies.AllowUserToAddRows = False
        Me.DataGridView_Policies.AllowUserToDeleteRows = False
        Me.DataGridView_Policies.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_Policies.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Policies.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Policies.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Policies.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView_Policies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_Policies.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataGridView_Policies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Policies.EnableHeadersVisualStyles = False
        Me.DataGridView_Policies.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_Policies.MultiSelect = False
        Me.DataGridView_Policies.Name = "DataGridView_Policies"
        Me.DataGridView_Policies.ReadOnly = True
        Me.DataGridView_Policies.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_Policies.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Policies.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.DataGridView_Policies.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DataGridView_Policies.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Teal
        Me.DataGridView_Policies.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView_Policies.RowTemplate.Height = 20
        Me.DataGridView_Policies.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Policies.Size = New System.Drawing.Size(150, 150)
        Me.DataGridView_Policies.TabIndex = 2
        '
        'DGV_IKEPolicies
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView_Policies)
        Me.Name = "DGV_IKEPolicies"
        CType(Me.DataGridView_Policies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView_Policies As System.Windows.Forms.DataGridView
End Class
