<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class intandcon_create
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
    Friend WithEvents UserControl_SunkenTable1 As NetSimSDM.UserControl_SunkenTable

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label_Information = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox_ConnectionType = New System.Windows.Forms.PictureBox
        Me.RadioButton_Lan = New System.Windows.Forms.RadioButton
        Me.RadioButton_PPPoE = New System.Windows.Forms.RadioButton
        Me.RadioButton_Serial = New System.Windows.Forms.RadioButton
        Me.UserControl_SunkenTable2 = New NetSimSDM.UserControl_SunkenTable
        Me.UserControl_SunkenTable1 = New NetSimSDM.UserControl_SunkenTable
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_ConnectionType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Create New Connection"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(297, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Select a connection and click Create New Connection"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.AutoSize = True
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Enabled = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(18, 472)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 25)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Create New Connection"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(48, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Information"
        '
        'Label_Information
        '
        Me.Label_Information.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Information.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Information.Location = New System.Drawing.Point(32, 144)
        Me.Label_Information.Name = "Label_Information"
        Me.Label_Information.Size = New System.Drawing.Size(362, 58)
        Me.Label_Information.TabIndex = 6
        Me.Label_Information.Text = "information"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(524, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Use Case Scenario"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.intandcon_globeshadow
        Me.PictureBox1.Location = New System.Drawing.Point(465, 252)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(250, 250)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'PictureBox_ConnectionType
        '
        Me.PictureBox_ConnectionType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_ConnectionType.Image = My.Resources.Resources.intandcon_lan
        Me.PictureBox_ConnectionType.Location = New System.Drawing.Point(493, 53)
        Me.PictureBox_ConnectionType.Name = "PictureBox_ConnectionType"
        Me.PictureBox_ConnectionType.Size = New System.Drawing.Size(200, 90)
        Me.PictureBox_ConnectionType.TabIndex = 9
        Me.PictureBox_ConnectionType.TabStop = False
        '
        'RadioButton_Lan
        '
        Me.RadioButton_Lan.AutoSize = True
        Me.RadioButton_Lan.Location = New System.Drawing.Point(26, 47)
        Me.RadioButton_Lan.Name = "RadioButton_Lan"
        Me.RadioButton_Lan.Size = New System.Drawing.Size(89, 17)
        Me.RadioButton_Lan.TabIndex = 10
        Me.RadioButton_Lan.Text = "Ethernet LAN"
        Me.RadioButton_Lan.UseVisualStyleBackColor = True
        '
        'RadioButton_PPPoE
        '
        Me.RadioButton_PPPoE.AutoSize = True
        Me.RadioButton_PPPoE.Location = New System.Drawing.Point(26, 70)
        Me.RadioButton_PPPoE.Name = "RadioButton_PPPoE"
        Me.RadioButton_PPPoE.Size = New System.Drawing.Size(241, 17)
        Me.RadioButton_PPPoE.TabIndex = 11
        Me.RadioButton_PPPoE.TabStop = True
        Me.RadioButton_PPPoE.Text = "Ethernet (PPPoE or Unencapsulated Routing)"
        Me.RadioButton_PPPoE.UseVisualStyleBackColor = True
        '
        'RadioButton_Serial
        '
        Me.RadioButton_Serial.AutoSize = True
        Me.RadioButton_Serial.Location = New System.Drawing.Point(26, 93)
        Me.RadioButton_Serial.Name = "RadioButton_Serial"
        Me.RadioButton_Serial.Size = New System.Drawing.Size(190, 17)
        Me.RadioButton_Serial.TabIndex = 12
        Me.RadioButton_Serial.Text = "Serial (PPP, HDLC or Frame Relay)"
        Me.RadioButton_Serial.UseVisualStyleBackColor = True
        '
        'UserControl_SunkenTable2
        '
        Me.UserControl_SunkenTable2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserControl_SunkenTable2.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable2.Location = New System.Drawing.Point(25, 125)
        Me.UserControl_SunkenTable2.Name = "UserControl_SunkenTable2"
        Me.UserControl_SunkenTable2.Size = New System.Drawing.Size(377, 341)
        Me.UserControl_SunkenTable2.TabIndex = 1
        '
        'UserControl_SunkenTable1
        '
        Me.UserControl_SunkenTable1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserControl_SunkenTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable1.Location = New System.Drawing.Point(12, 12)
        Me.UserControl_SunkenTable1.Name = "UserControl_SunkenTable1"
        Me.UserControl_SunkenTable1.Size = New System.Drawing.Size(402, 490)
        Me.UserControl_SunkenTable1.TabIndex = 0
        '
        'intandcon_create
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.RadioButton_Serial)
        Me.Controls.Add(Me.RadioButton_PPPoE)
        Me.Controls.Add(Me.RadioButton_Lan)
        Me.Controls.Add(Me.PictureBox_ConnectionType)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label_Information)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UserControl_SunkenTable2)
        Me.Controls.Add(Me.UserControl_SunkenTable1)
        Me.Name = "intandcon_create"
        Me.Size = New System.Drawing.Size(754, 545)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_ConnectionType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserControl_SunkenTable2 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_Information As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_ConnectionType As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton_Lan As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PPPoE As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Serial As System.Windows.Forms.RadioButton

End Class
