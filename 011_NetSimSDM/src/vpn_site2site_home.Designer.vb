<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vpn_site2site_home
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
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.creates2svpnBTN = New System.Windows.Forms.Button
        Me.edits2svpnBTN = New System.Windows.Forms.Button
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Location = New System.Drawing.Point(3, 24)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(1, 1, 2, 2)
        Me.Panel4.Size = New System.Drawing.Size(570, 553)
        Me.Panel4.TabIndex = 3
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(1, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel5.Size = New System.Drawing.Size(567, 550)
        Me.Panel5.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(1, 1)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(566, 549)
        Me.Panel6.TabIndex = 0
        '
        'creates2svpnBTN
        '
        Me.creates2svpnBTN.BackgroundImage = My.Resources.Resources.vpn_creates2s_down
        Me.creates2svpnBTN.FlatAppearance.BorderSize = 0
        Me.creates2svpnBTN.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.creates2svpnBTN.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.creates2svpnBTN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.creates2svpnBTN.Location = New System.Drawing.Point(3, 3)
        Me.creates2svpnBTN.Name = "creates2svpnBTN"
        Me.creates2svpnBTN.Size = New System.Drawing.Size(144, 23)
        Me.creates2svpnBTN.TabIndex = 4
        Me.creates2svpnBTN.UseVisualStyleBackColor = True
        '
        'edits2svpnBTN
        '
        Me.edits2svpnBTN.BackgroundImage = My.Resources.Resources.vpn_edits2s_norm
        Me.edits2svpnBTN.FlatAppearance.BorderSize = 0
        Me.edits2svpnBTN.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.edits2svpnBTN.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.edits2svpnBTN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.edits2svpnBTN.Location = New System.Drawing.Point(147, 3)
        Me.edits2svpnBTN.Name = "edits2svpnBTN"
        Me.edits2svpnBTN.Size = New System.Drawing.Size(127, 23)
        Me.edits2svpnBTN.TabIndex = 5
        Me.edits2svpnBTN.UseVisualStyleBackColor = True
        '
        'vpn_site2site_home
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.edits2svpnBTN)
        Me.Controls.Add(Me.creates2svpnBTN)
        Me.Controls.Add(Me.Panel4)
        Me.Name = "vpn_site2site_home"
        Me.Size = New System.Drawing.Size(580, 583)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents creates2svpnBTN As System.Windows.Forms.Button
    Friend WithEvents edits2svpnBTN As System.Windows.Forms.Button

End Class
