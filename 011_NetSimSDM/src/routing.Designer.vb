<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class routing
    Inherits BaseTask

    'Form overrides dispose to clean up the component list.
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label_Process = New System.Windows.Forms.Label
        Me.RoutingNetworkUC1 = New NetSimSDM.RoutingNetworkUC
        Me.Button_Apply = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label_Process)
        Me.Panel1.Controls.Add(Me.RoutingNetworkUC1)
        Me.Panel1.Controls.Add(Me.Button_Apply)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(781, 596)
        Me.Panel1.TabIndex = 2
        '
        'Label_Process
        '
        Me.Label_Process.AutoSize = True
        Me.Label_Process.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Process.Location = New System.Drawing.Point(21, 14)
        Me.Label_Process.Name = "Label_Process"
        Me.Label_Process.Size = New System.Drawing.Size(99, 15)
        Me.Label_Process.TabIndex = 0
        Me.Label_Process.Text = "EIGRP Networks"
        '
        'RoutingNetworkUC1
        '
        Me.RoutingNetworkUC1.Location = New System.Drawing.Point(12, 35)
        Me.RoutingNetworkUC1.Name = "RoutingNetworkUC1"
        Me.RoutingNetworkUC1.Size = New System.Drawing.Size(450, 100)
        Me.RoutingNetworkUC1.TabIndex = 1
        '
        'Button_Apply
        '
        Me.Button_Apply.Location = New System.Drawing.Point(316, 141)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(112, 23)
        Me.Button_Apply.TabIndex = 2
        Me.Button_Apply.Text = "Apply Changes"
        '
        'routing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "routing"
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_Process As System.Windows.Forms.Label
    Friend WithEvents RoutingNetworkUC1 As NetSimSDM.RoutingNetworkUC
    Friend WithEvents Button_Apply As System.Windows.Forms.Button

End Class
