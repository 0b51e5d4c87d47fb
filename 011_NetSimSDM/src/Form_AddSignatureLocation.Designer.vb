<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_AddSignatureLocation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Button_Ok = New System.Windows.Forms.Button
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.Button_Help = New System.Windows.Forms.Button
        Me.RadioButton_OnFlash = New System.Windows.Forms.RadioButton
        Me.RadioButton_UsingURL = New System.Windows.Forms.RadioButton
        Me.CheckBox_AutoSave = New System.Windows.Forms.CheckBox
        Me.Label_FileName = New System.Windows.Forms.Label
        Me.ComboBox_FileName = New System.Windows.Forms.ComboBox
        Me.Label_Protocol = New System.Windows.Forms.Label
        Me.Label_Http = New System.Windows.Forms.Label
        Me.ComboBox_Protocol = New System.Windows.Forms.ComboBox
        Me.Label_ExampleText = New System.Windows.Forms.Label
        Me.Label_Example = New System.Windows.Forms.Label
        Me.TextBox_Http = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Button_Ok
        '
        Me.Button_Ok.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Ok.Location = New System.Drawing.Point(48, 195)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_Ok.TabIndex = 0
        Me.Button_Ok.Text = "Ok"
        Me.Button_Ok.UseVisualStyleBackColor = False
        '
        'Button_Cancel
        '
        Me.Button_Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Cancel.Location = New System.Drawing.Point(139, 195)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = False
        '
        'Button_Help
        '
        Me.Button_Help.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Help.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Help.Location = New System.Drawing.Point(229, 195)
        Me.Button_Help.Name = "Button_Help"
        Me.Button_Help.Size = New System.Drawing.Size(75, 23)
        Me.Button_Help.TabIndex = 2
        Me.Button_Help.Text = "Help"
        Me.Button_Help.UseVisualStyleBackColor = False
        '
        'RadioButton_OnFlash
        '
        Me.RadioButton_OnFlash.AutoSize = True
        Me.RadioButton_OnFlash.Checked = True
        Me.RadioButton_OnFlash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton_OnFlash.Location = New System.Drawing.Point(12, 12)
        Me.RadioButton_OnFlash.Name = "RadioButton_OnFlash"
        Me.RadioButton_OnFlash.Size = New System.Drawing.Size(137, 19)
        Me.RadioButton_OnFlash.TabIndex = 3
        Me.RadioButton_OnFlash.TabStop = True
        Me.RadioButton_OnFlash.Text = "Specify SDF onflash:"
        Me.RadioButton_OnFlash.UseVisualStyleBackColor = True
        '
        'RadioButton_UsingURL
        '
        Me.RadioButton_UsingURL.AutoSize = True
        Me.RadioButton_UsingURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton_UsingURL.Location = New System.Drawing.Point(12, 64)
        Me.RadioButton_UsingURL.Name = "RadioButton_UsingURL"
        Me.RadioButton_UsingURL.Size = New System.Drawing.Size(155, 19)
        Me.RadioButton_UsingURL.TabIndex = 4
        Me.RadioButton_UsingURL.Text = "Specify SDF using URL:"
        Me.RadioButton_UsingURL.UseVisualStyleBackColor = True
        '
        'CheckBox_AutoSave
        '
        Me.CheckBox_AutoSave.AutoSize = True
        Me.CheckBox_AutoSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_AutoSave.Location = New System.Drawing.Point(12, 170)
        Me.CheckBox_AutoSave.Name = "CheckBox_AutoSave"
        Me.CheckBox_AutoSave.Size = New System.Drawing.Size(75, 19)
        Me.CheckBox_AutoSave.TabIndex = 5
        Me.CheckBox_AutoSave.Text = "autosave"
        Me.CheckBox_AutoSave.UseVisualStyleBackColor = True
        '
        'Label_FileName
        '
        Me.Label_FileName.AutoSize = True
        Me.Label_FileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FileName.Location = New System.Drawing.Point(32, 38)
        Me.Label_FileName.Name = "Label_FileName"
        Me.Label_FileName.Size = New System.Drawing.Size(110, 15)
        Me.Label_FileName.TabIndex = 6
        Me.Label_FileName.Text = "File Name onflash:"
        '
        'ComboBox_FileName
        '
        Me.ComboBox_FileName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_FileName.FormattingEnabled = True
        Me.ComboBox_FileName.Location = New System.Drawing.Point(155, 37)
        Me.ComboBox_FileName.Name = "ComboBox_FileName"
        Me.ComboBox_FileName.Size = New System.Drawing.Size(193, 21)
        Me.ComboBox_FileName.TabIndex = 7
        '
        'Label_Protocol
        '
        Me.Label_Protocol.AutoSize = True
        Me.Label_Protocol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Protocol.Location = New System.Drawing.Point(32, 90)
        Me.Label_Protocol.Name = "Label_Protocol"
        Me.Label_Protocol.Size = New System.Drawing.Size(55, 15)
        Me.Label_Protocol.TabIndex = 8
        Me.Label_Protocol.Text = "Protocol:"
        '
        'Label_Http
        '
        Me.Label_Http.AutoSize = True
        Me.Label_Http.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Http.Location = New System.Drawing.Point(32, 117)
        Me.Label_Http.Name = "Label_Http"
        Me.Label_Http.Size = New System.Drawing.Size(36, 15)
        Me.Label_Http.TabIndex = 9
        Me.Label_Http.Text = "http://"
        '
        'ComboBox_Protocol
        '
        Me.ComboBox_Protocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Protocol.FormattingEnabled = True
        Me.ComboBox_Protocol.Items.AddRange(New Object() {"ftp", "http", "https", "rcp", "scp", "tftp"})
        Me.ComboBox_Protocol.Location = New System.Drawing.Point(155, 89)
        Me.ComboBox_Protocol.Name = "ComboBox_Protocol"
        Me.ComboBox_Protocol.Size = New System.Drawing.Size(193, 21)
        Me.ComboBox_Protocol.TabIndex = 10
        '
        'Label_ExampleText
        '
        Me.Label_ExampleText.AutoSize = True
        Me.Label_ExampleText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ExampleText.Location = New System.Drawing.Point(163, 146)
        Me.Label_ExampleText.Name = "Label_ExampleText"
        Me.Label_ExampleText.Size = New System.Drawing.Size(183, 15)
        Me.Label_ExampleText.TabIndex = 12
        Me.Label_ExampleText.Text = "http://10.10.10.1/mysignature.sdf"
        '
        'Label_Example
        '
        Me.Label_Example.AutoSize = True
        Me.Label_Example.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Example.Location = New System.Drawing.Point(32, 146)
        Me.Label_Example.Name = "Label_Example"
        Me.Label_Example.Size = New System.Drawing.Size(59, 15)
        Me.Label_Example.TabIndex = 13
        Me.Label_Example.Text = "Example:"
        '
        'TextBox_Http
        '
        Me.TextBox_Http.Location = New System.Drawing.Point(155, 117)
        Me.TextBox_Http.Name = "TextBox_Http"
        Me.TextBox_Http.Size = New System.Drawing.Size(191, 20)
        Me.TextBox_Http.TabIndex = 14
        '
        'Form_AddSignatureLocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(360, 230)
        Me.Controls.Add(Me.TextBox_Http)
        Me.Controls.Add(Me.Label_Example)
        Me.Controls.Add(Me.Label_ExampleText)
        Me.Controls.Add(Me.ComboBox_Protocol)
        Me.Controls.Add(Me.Label_Http)
        Me.Controls.Add(Me.Label_Protocol)
        Me.Controls.Add(Me.ComboBox_FileName)
        Me.Controls.Add(Me.Label_FileName)
        Me.Controls.Add(Me.CheckBox_AutoSave)
        Me.Controls.Add(Me.RadioButton_UsingURL)
        Me.Controls.Add(Me.RadioButton_OnFlash)
        Me.Controls.Add(Me.Button_Help)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_Ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_AddSignatureLocation"
        Me.Text = "Add a Signature Location"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_Help As System.Windows.Forms.Button
    Friend WithEvents RadioButton_OnFlash As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_UsingURL As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox_AutoSave As System.Windows.Forms.CheckBox
    Friend WithEvents Label_FileName As System.Windows.Forms.Label
    Friend WithEvents ComboBox_FileName As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Protocol As System.Windows.Forms.Label
    Friend WithEvents Label_Http As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Protocol As System.Windows.Forms.ComboBox
    Friend WithEvents Label_ExampleText As System.Windows.Forms.Label
    Friend WithEvents Label_Example As System.Windows.Forms.Label
    Friend WithEvents TextBox_Http As System.Windows.Forms.TextBox

End Class
