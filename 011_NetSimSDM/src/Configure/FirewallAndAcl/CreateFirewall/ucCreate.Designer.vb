Namespace Configure.FirewallAndAcl.CreateFirewall
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCreate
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
        Me.lblTitle = New System.Windows.Forms.Label
        Me.picFirewall = New System.Windows.Forms.PictureBox
        Me.lblExplanation = New System.Windows.Forms.Label
        Me.lblInside = New System.Windows.Forms.Label
        Me.boxInside = New System.Windows.Forms.ComboBox
        Me.lblOutside = New System.Windows.Forms.Label
        Me.boxOutside = New System.Windows.Forms.ComboBox
        Me.btnCreate = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        CType(Me.picFirewall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(20, 15)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(100, 15)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Create Firewall"
        '
        'picFirewall
        '
        Me.picFirewall.Image = My.Resources.Resources.firewallandacl_img
        Me.picFirewall.Location = New System.Drawing.Point(20, 45)
        Me.picFirewall.Name = "picFirewall"
        Me.picFirewall.Size = New System.Drawing.Size(250, 200)
        Me.picFirewall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFirewall.TabIndex = 1
        Me.picFirewall.TabStop = False
        '
        'lblExplanation
        '
        Me.lblExplanation.Location = New System.Drawing.Point(290, 45)
        Me.lblExplanation.Name = "lblExplanation"
        Me.lblExplanation.Size = New System.Drawing.Size(430, 60)
        Me.lblExplanation.TabIndex = 2
        Me.lblExplanation.Text = "The firewall applies an inbound access rule and the SDM default inspection rule to the inside (trusted) interface, " & _
            "and an access rule that denies returning traffic to the outside (untrusted) interface."
        '
        'lblInside
        '
        Me.lblInside.AutoSize = True
        Me.lblInside.Location = New System.Drawing.Point(290, 125)
        Me.lblInside.Name = "lblInside"
        Me.lblInside.Size = New System.Drawing.Size(160, 15)
        Me.lblInside.TabIndex = 3
        Me.lblInside.Text = "Inside (trusted) interface:"
        '
        'boxInside
        '
        Me.boxInside.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxInside.Location = New System.Drawing.Point(470, 122)
        Me.boxInside.Name = "boxInside"
        Me.boxInside.Size = New System.Drawing.Size(180, 23)
        Me.boxInside.TabIndex = 4
        '
        'lblOutside
        '
        Me.lblOutside.AutoSize = True
        Me.lblOutside.Location = New System.Drawing.Point(290, 160)
        Me.lblOutside.Name = "lblOutside"
        Me.lblOutside.Size = New System.Drawing.Size(175, 15)
        Me.lblOutside.TabIndex = 5
        Me.lblOutside.Text = "Outside (untrusted) interface:"
        '
        'boxOutside
        '
        Me.boxOutside.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxOutside.Location = New System.Drawing.Point(470, 157)
        Me.boxOutside.Name = "boxOutside"
        Me.boxOutside.Size = New System.Drawing.Size(180, 23)
        Me.boxOutside.TabIndex = 6
        '
        'btnCreate
        '
        Me.btnCreate.Location = New System.Drawing.Point(470, 205)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(120, 25)
        Me.btnCreate.TabIndex = 7
        Me.btnCreate.Text = "Create Firewall"
        Me.btnCreate.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(600, 205)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 25)
        Me.btnHelp.TabIndex = 8
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'ucCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCreate)
        Me.Controls.Add(Me.boxOutside)
        Me.Controls.Add(Me.lblOutside)
        Me.Controls.Add(Me.boxInside)
        Me.Controls.Add(Me.lblInside)
        Me.Controls.Add(Me.lblExplanation)
        Me.Controls.Add(Me.picFirewall)
        Me.Controls.Add(Me.lblTitle)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCreate"
        Me.Size = New System.Drawing.Size(753, 545)
        CType(Me.picFirewall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picFirewall As System.Windows.Forms.PictureBox
    Friend WithEvents lblExplanation As System.Windows.Forms.Label
    Friend WithEvents lblInside As System.Windows.Forms.Label
    Friend WithEvents boxInside As System.Windows.Forms.ComboBox
    Friend WithEvents lblOutside As System.Windows.Forms.Label
    Friend WithEvents boxOutside As System.Windows.Forms.ComboBox
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
End Namespace
