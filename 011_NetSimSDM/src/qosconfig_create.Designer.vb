<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class qosconfig_create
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label_Information = New System.Windows.Forms.Label
        Me.PictureBox_Diagram = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox_Diagram, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Create QoS Policy"
        '
        'Label_Information
        '
        Me.Label_Information.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Information.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Information.Location = New System.Drawing.Point(20, 48)
        Me.Label_Information.Name = "Label_Information"
        Me.Label_Information.Size = New System.Drawing.Size(710, 48)
        Me.Label_Information.TabIndex = 1
        Me.Label_Information.Text = "A QoS policy sorts the traffic that leaves an interface into real-time, business-critical and best-effort classes, and gives each class its share of the bandwidth."
        '
        'PictureBox_Diagram
        '
        Me.PictureBox_Diagram.Image = My.Resources.Resources.qos_create_diagram
        Me.PictureBox_Diagram.Location = New System.Drawing.Point(20, 108)
        Me.PictureBox_Diagram.Name = "PictureBox_Diagram"
        Me.PictureBox_Diagram.Size = New System.Drawing.Size(710, 410)
        Me.PictureBox_Diagram.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Diagram.TabIndex = 2
        Me.PictureBox_Diagram.TabStop = False
        '
        'qosconfig_create
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.PictureBox_Diagram)
        Me.Controls.Add(Me.Label_Information)
        Me.Controls.Add(Me.Label1)
        Me.Name = "qosconfig_create"
        Me.Size = New System.Drawing.Size(753, 545)
        CType(Me.PictureBox_Diagram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_Information As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Diagram As System.Windows.Forms.PictureBox

End Class
