<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class AddNetwork
    Inherits System.Windows.Forms.Form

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
        Me.Button_Ok = New System.Windows.Forms.Button
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.Label_Network = New System.Windows.Forms.Label
        Me.Label_WildcardMask = New System.Windows.Forms.Label
        Me.Label_Area = New System.Windows.Forms.Label
        Me.TextBox_Network = New System.Windows.Forms.TextBox
        Me.TextBox_Wildcard = New System.Windows.Forms.TextBox
        Me.TextBox_Area = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Button_Ok
        '
        Me.Button_Ok.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Ok.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Ok.Location = New System.Drawing.Point(33, 131)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_Ok.TabIndex = 0
        Me.Button_Ok.Text = "Ok"
        Me.Button_Ok.UseVisualStyleBackColor = False
        '
        'Button_Cancel
        '
        Me.Button_Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Cancel.Location = New System.Drawing.Point(138, 131)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = False
        '
        'Label_Network
        '
        Me.Label_Network.AutoSize = True
        Me.Label_Network.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Network.Location = New System.Drawing.Point(12, 21)
        Me.Label_Network.Name = "Label_Network"
        Me.Label_Network.Size = New System.Drawing.Size(55, 15)
        Me.Label_Network.TabIndex = 2
        Me.Label_Network.Text = "Network:"
        '
        'Label_WildcardMask
        '
        Me.Label_WildcardMask.AutoSize = True
        Me.Label_WildcardMask.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_WildcardMask.Location = New System.Drawing.Point(12, 53)
        Me.Label_WildcardMask.Name = "Label_WildcardMask"
        Me.Label_WildcardMask.Size = New System.Drawing.Size(91, 15)
        Me.Label_WildcardMask.TabIndex = 3
        Me.Label_WildcardMask.Text = "Wildcard Mask:"
        '
        'Label_Area
        '
        Me.Label_Area.AutoSize = True
        Me.Label_Area.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Area.Location = New System.Drawing.Point(12, 85)
        Me.Label_Area.Name = "Label_Area"
        Me.Label_Area.Size = New System.Drawing.Size(35, 15)
        Me.Label_Area.TabIndex = 4
        Me.Label_Area.Text = "Area:"
        '
        'TextBox_Network
        '
        Me.TextBox_Network.Location = New System.Drawing.Point(123, 20)
        Me.TextBox_Network.Name = "TextBox_Network"
        Me.TextBox_Network.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Network.TabIndex = 5
        '
        'TextBox_Wildcard
        '
        Me.TextBox_Wildcard.Location = New System.Drawing.Point(123, 52)
        Me.TextBox_Wildcard.Name = "TextBox_Wildcard"
        Me.TextBox_Wildcard.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Wildcard.TabIndex = 6
        '
        'TextBox_Area
        '
        Me.TextBox_Area.Location = New System.Drawing.Point(123, 84)
        Me.TextBox_Area.Name = "TextBox_Area"
        Me.TextBox_Area.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Area.TabIndex = 7
        '
        'AddNetwork
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(249, 166)
        Me.Controls.Add(Me.TextBox_Area)
        Me.Controls.Add(Me.TextBox_Wildcard)
        Me.Controls.Add(Me.TextBox_Network)
        Me.Controls.Add(Me.Label_Area)
        Me.Controls.Add(Me.Label_WildcardMask)
        Me.Controls.Add(Me.Label_Network)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_Ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddNetwork"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add a Network"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label_Network As System.Windows.Forms.Label
    Friend WithEvents Label_WildcardMask As System.Windows.Forms.Label
    Friend WithEvents Label_Area As System.Windows.Forms.Label
    Friend WithEvents TextBox_Network As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Wildcard As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Area As System.Windows.Forms.TextBox
End Class
