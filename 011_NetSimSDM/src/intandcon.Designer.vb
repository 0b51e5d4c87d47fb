<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class intandcon
    Inherits NetSimSDM.BaseTask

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
        Me.Button_EditConnection = New System.Windows.Forms.Button
        Me.Button_CreateConnection = New System.Windows.Forms.Button
        Me.UserControl_TabTable1 = New NetSimSDM.UserControl_TabTable
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Button_EditConnection)
        Me.Panel1.Controls.Add(Me.Button_CreateConnection)
        Me.Panel1.Controls.Add(Me.UserControl_TabTable1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(781, 596)
        Me.Panel1.TabIndex = 2
        '
        'Button_EditConnection
        '
        Me.Button_EditConnection.BackgroundImage = My.Resources.Resources.intandcon_editconnection_norm
        Me.Button_EditConnection.FlatAppearance.BorderSize = 0
        Me.Button_EditConnection.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_EditConnection.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_EditConnection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_EditConnection.Location = New System.Drawing.Point(130, 14)
        Me.Button_EditConnection.Name = "Button_EditConnection"
        Me.Button_EditConnection.Size = New System.Drawing.Size(152, 23)
        Me.Button_EditConnection.TabIndex = 2
        Me.Button_EditConnection.UseVisualStyleBackColor = True
        '
        'Button_CreateConnection
        '
        Me.Button_CreateConnection.BackgroundImage = My.Resources.Resources.intandcon_createconnection_down
        Me.Button_CreateConnection.FlatAppearance.BorderSize = 0
        Me.Button_CreateConnection.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_CreateConnection.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_CreateConnection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_CreateConnection.Location = New System.Drawing.Point(12, 14)
        Me.Button_CreateConnection.Name = "Button_CreateConnection"
        Me.Button_CreateConnection.Size = New System.Drawing.Size(120, 23)
        Me.Button_CreateConnection.TabIndex = 1
        Me.Button_CreateConnection.UseVisualStyleBackColor = True
        '
        'UserControl_TabTable1
        '
        Me.UserControl_TabTable1.AllowDrop = True
        Me.UserControl_TabTable1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UserControl_TabTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_TabTable1.Location = New System.Drawing.Point(12, 35)
        Me.UserControl_TabTable1.Name = "UserControl_TabTable1"
        Me.UserControl_TabTable1.Size = New System.Drawing.Size(757, 549)
        Me.UserControl_TabTable1.TabIndex = 0
        '
        'intandcon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "intandcon"
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UserControl_TabTable1 As NetSimSDM.UserControl_TabTable
    Friend WithEvents Button_CreateConnection As System.Windows.Forms.Button
    Friend WithEvents Button_EditConnection As System.Windows.Forms.Button

End Class
