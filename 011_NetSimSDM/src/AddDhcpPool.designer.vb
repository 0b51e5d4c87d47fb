<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddDhcpPool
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_PoolName = New System.Windows.Forms.TextBox()
        Me.TextBox_PoolNetwork = New System.Windows.Forms.TextBox()
        Me.TextBox_PoolMask = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_StartingIP = New System.Windows.Forms.TextBox()
        Me.TextBox_EndingIP = New System.Windows.Forms.TextBox()
        Me.RadioButton_Never = New System.Windows.Forms.RadioButton()
        Me.RadioButton_UserDefined = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox_Days = New System.Windows.Forms.TextBox()
        Me.TextBox_Hours = New System.Windows.Forms.TextBox()
        Me.TextBox_Minutes = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox_Dns1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Dns2 = New System.Windows.Forms.TextBox()
        Me.TextBox_Domain = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox_Wins1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Wins2 = New System.Windows.Forms.TextBox()
        Me.TextBox_DefaultRouter = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CheckBox_Import = New System.Windows.Forms.CheckBox()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Button_Help = New System.Windows.Forms.Button()
        Me.UserControl_SunkenTable3 = New NetSimSDM.UserControl_SunkenTable()
        Me.UserControl_SunkenTable2 = New NetSimSDM.UserControl_SunkenTable()
        Me.UserControl_SunkenTable1 = New NetSimSDM.UserControl_SunkenTable()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "DHCP Pool Name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "DHCP Pool Network:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(300, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Subnet mask:"
        '
        'TextBox_PoolName
        '
        Me.TextBox_PoolName.Location = New System.Drawing.Point(138, 19)
        Me.TextBox_PoolName.Name = "TextBox_PoolName"
        Me.TextBox_PoolName.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_PoolName.TabIndex = 3
        '
        'TextBox_PoolNetwork
        '
        Me.TextBox_PoolNetwork.Location = New System.Drawing.Point(138, 52)
        Me.TextBox_PoolNetwork.Name = "TextBox_PoolNetwork"
        Me.TextBox_PoolNetwork.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_PoolNetwork.TabIndex = 4
        '
        'TextBox_PoolMask
        '
        Me.TextBox_PoolMask.Location = New System.Drawing.Point(388, 46)
        Me.TextBox_PoolMask.Name = "TextBox_PoolMask"
        Me.TextBox_PoolMask.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_PoolMask.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(38, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "DHCP Pool"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(291, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Lease Length"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(25, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Starting IP:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(25, 156)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 15)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Ending IP:"
        '
        'TextBox_StartingIP
        '
        Me.TextBox_StartingIP.Location = New System.Drawing.Point(113, 119)
        Me.TextBox_StartingIP.Name = "TextBox_StartingIP"
        Me.TextBox_StartingIP.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_StartingIP.TabIndex = 12
        '
        'TextBox_EndingIP
        '
        Me.TextBox_EndingIP.Location = New System.Drawing.Point(113, 153)
        Me.TextBox_EndingIP.Name = "TextBox_EndingIP"
        Me.TextBox_EndingIP.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_EndingIP.TabIndex = 13
        '
        'RadioButton_Never
        '
        Me.RadioButton_Never.AutoSize = True
        Me.RadioButton_Never.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton_Never.Location = New System.Drawing.Point(282, 113)
        Me.RadioButton_Never.Name = "RadioButton_Never"
        Me.RadioButton_Never.Size = New System.Drawing.Size(101, 19)
        Me.RadioButton_Never.TabIndex = 15
        Me.RadioButton_Never.Text = "Never Expires"
        Me.RadioButton_Never.UseVisualStyleBackColor = True
        '
        'RadioButton_UserDefined
        '
        Me.RadioButton_UserDefined.AutoSize = True
        Me.RadioButton_UserDefined.Checked = True
        Me.RadioButton_UserDefined.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton_UserDefined.Location = New System.Drawing.Point(381, 113)
        Me.RadioButton_UserDefined.Name = "RadioButton_UserDefined"
        Me.RadioButton_UserDefined.Size = New System.Drawing.Size(97, 19)
        Me.RadioButton_UserDefined.TabIndex = 16
        Me.RadioButton_UserDefined.TabStop = True
        Me.RadioButton_UserDefined.Text = "User Defined"
        Me.RadioButton_UserDefined.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(38, 223)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 15)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "DHCP Options"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(279, 154)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 15)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Days:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(279, 179)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "HH:MM"
        '
        'TextBox_Days
        '
        Me.TextBox_Days.Location = New System.Drawing.Point(334, 151)
        Me.TextBox_Days.Name = "TextBox_Days"
        Me.TextBox_Days.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Days.TabIndex = 20
        '
        'TextBox_Hours
        '
        Me.TextBox_Hours.Location = New System.Drawing.Point(334, 176)
        Me.TextBox_Hours.Name = "TextBox_Hours"
        Me.TextBox_Hours.Size = New System.Drawing.Size(29, 20)
        Me.TextBox_Hours.TabIndex = 21
        '
        'TextBox_Minutes
        '
        Me.TextBox_Minutes.Location = New System.Drawing.Point(390, 176)
        Me.TextBox_Minutes.Name = "TextBox_Minutes"
        Me.TextBox_Minutes.Size = New System.Drawing.Size(29, 20)
        Me.TextBox_Minutes.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(372, 179)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(10, 15)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = ":"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(25, 259)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 15)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "DNS Server1(*):"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(25, 293)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 15)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "DNS Server2(*):"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(25, 327)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 15)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Domain Name(*):"
        '
        'TextBox_Dns1
        '
        Me.TextBox_Dns1.Location = New System.Drawing.Point(138, 258)
        Me.TextBox_Dns1.Name = "TextBox_Dns1"
        Me.TextBox_Dns1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Dns1.TabIndex = 27
        '
        'TextBox_Dns2
        '
        Me.TextBox_Dns2.Location = New System.Drawing.Point(138, 292)
        Me.TextBox_Dns2.Name = "TextBox_Dns2"
        Me.TextBox_Dns2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Dns2.TabIndex = 28
        '
        'TextBox_Domain
        '
        Me.TextBox_Domain.Location = New System.Drawing.Point(138, 326)
        Me.TextBox_Domain.Name = "TextBox_Domain"
        Me.TextBox_Domain.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Domain.TabIndex = 29
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(253, 259)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(99, 15)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "WINS Server1(*):"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(253, 293)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 15)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "WINS Server2(*):"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(253, 327)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(102, 15)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Default Router(*):"
        '
        'TextBox_Wins1
        '
        Me.TextBox_Wins1.Location = New System.Drawing.Point(366, 258)
        Me.TextBox_Wins1.Name = "TextBox_Wins1"
        Me.TextBox_Wins1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Wins1.TabIndex = 33
        '
        'TextBox_Wins2
        '
        Me.TextBox_Wins2.Location = New System.Drawing.Point(366, 292)
        Me.TextBox_Wins2.Name = "TextBox_Wins2"
        Me.TextBox_Wins2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Wins2.TabIndex = 34
        '
        'TextBox_DefaultRouter
        '
        Me.TextBox_DefaultRouter.Location = New System.Drawing.Point(366, 326)
        Me.TextBox_DefaultRouter.Name = "TextBox_DefaultRouter"
        Me.TextBox_DefaultRouter.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_DefaultRouter.TabIndex = 35
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(25, 383)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(102, 15)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "(*) optional fields."
        '
        'CheckBox_Import
        '
        Me.CheckBox_Import.AutoSize = True
        Me.CheckBox_Import.Location = New System.Drawing.Point(26, 358)
        Me.CheckBox_Import.Name = "CheckBox_Import"
        Me.CheckBox_Import.Size = New System.Drawing.Size(300, 17)
        Me.CheckBox_Import.TabIndex = 37
        Me.CheckBox_Import.Text = "Import all DHCP Options into the DHCP server database(*)"
        Me.CheckBox_Import.UseVisualStyleBackColor = True
        '
        'Button_Ok
        '
        Me.Button_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Ok.AutoSize = True
        Me.Button_Ok.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Ok.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Ok.Location = New System.Drawing.Point(138, 421)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(71, 25)
        Me.Button_Ok.TabIndex = 38
        Me.Button_Ok.Text = "OK"
        Me.Button_Ok.UseVisualStyleBackColor = False
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Cancel.AutoSize = True
        Me.Button_Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Cancel.Location = New System.Drawing.Point(215, 421)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(71, 25)
        Me.Button_Cancel.TabIndex = 39
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = False
        '
        'Button_Help
        '
        Me.Button_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Help.AutoSize = True
        Me.Button_Help.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Help.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Help.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Help.Location = New System.Drawing.Point(292, 421)
        Me.Button_Help.Name = "Button_Help"
        Me.Button_Help.Size = New System.Drawing.Size(71, 25)
        Me.Button_Help.TabIndex = 40
        Me.Button_Help.Text = "Help"
        Me.Button_Help.UseVisualStyleBackColor = False
        '
        'UserControl_SunkenTable3
        '
        Me.UserControl_SunkenTable3.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable3.Location = New System.Drawing.Point(15, 231)
        Me.UserControl_SunkenTable3.Name = "UserControl_SunkenTable3"
        Me.UserControl_SunkenTable3.Size = New System.Drawing.Size(473, 176)
        Me.UserControl_SunkenTable3.TabIndex = 14
        '
        'UserControl_SunkenTable2
        '
        Me.UserControl_SunkenTable2.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable2.Location = New System.Drawing.Point(268, 97)
        Me.UserControl_SunkenTable2.Name = "UserControl_SunkenTable2"
        Me.UserControl_SunkenTable2.Size = New System.Drawing.Size(220, 109)
        Me.UserControl_SunkenTable2.TabIndex = 7
        '
        'UserControl_SunkenTable1
        '
        Me.UserControl_SunkenTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable1.Location = New System.Drawing.Point(15, 97)
        Me.UserControl_SunkenTable1.Name = "UserControl_SunkenTable1"
        Me.UserControl_SunkenTable1.Size = New System.Drawing.Size(220, 109)
        Me.UserControl_SunkenTable1.TabIndex = 6
        '
        'AddDhcpPool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(500, 458)
        Me.Controls.Add(Me.Button_Help)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_Ok)
        Me.Controls.Add(Me.CheckBox_Import)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBox_DefaultRouter)
        Me.Controls.Add(Me.TextBox_Wins2)
        Me.Controls.Add(Me.TextBox_Wins1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TextBox_Domain)
        Me.Controls.Add(Me.TextBox_Dns2)
        Me.Controls.Add(Me.TextBox_Dns1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBox_Minutes)
        Me.Controls.Add(Me.TextBox_Hours)
        Me.Controls.Add(Me.TextBox_Days)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.RadioButton_UserDefined)
        Me.Controls.Add(Me.RadioButton_Never)
        Me.Controls.Add(Me.UserControl_SunkenTable3)
        Me.Controls.Add(Me.TextBox_EndingIP)
        Me.Controls.Add(Me.TextBox_StartingIP)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.UserControl_SunkenTable2)
        Me.Controls.Add(Me.UserControl_SunkenTable1)
        Me.Controls.Add(Me.TextBox_PoolMask)
        Me.Controls.Add(Me.TextBox_PoolNetwork)
        Me.Controls.Add(Me.TextBox_PoolName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddDhcpPool"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add DHCP Pool"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_PoolName As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_PoolNetwork As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_PoolMask As System.Windows.Forms.TextBox
    Friend WithEvents UserControl_SunkenTable1 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents UserControl_SunkenTable2 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_StartingIP As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_EndingIP As System.Windows.Forms.TextBox
    Friend WithEvents UserControl_SunkenTable3 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents RadioButton_Never As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_UserDefined As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Days As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Hours As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Minutes As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Dns1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Dns2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Domain As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Wins1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Wins2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DefaultRouter As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Import As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_Help As System.Windows.Forms.Button
End Class
