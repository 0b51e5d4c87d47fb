Namespace Configure.FirewallAndAcl.EditFirewall
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEditWarning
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
        Me.lblWarningMessage = New System.Windows.Forms.Label()
        Me.picCaution = New System.Windows.Forms.PictureBox()
        Me.UserControl_SunkenTable1 = New NetSimSDM.UserControl_SunkenTable()
        Me.btnViewOption = New System.Windows.Forms.Button()
        Me.btnToDetails = New System.Windows.Forms.Button()
        Me.boxTo = New System.Windows.Forms.ComboBox()
        Me.btnFromDetails = New System.Windows.Forms.Button()
        Me.boxFrom = New System.Windows.Forms.ComboBox()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.lblSelectADirection = New System.Windows.Forms.Label()
        CType(Me.picCaution, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblWarningMessage
        '
        Me.lblWarningMessage.AutoSize = True
        Me.lblWarningMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.lblWarningMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarningMessage.Location = New System.Drawing.Point(153, 169)
        Me.lblWarningMessage.Name = "lblWarningMessage"
        Me.lblWarningMessage.Size = New System.Drawing.Size(473, 30)
        Me.lblWarningMessage.TabIndex = 6
        Me.lblWarningMessage.Text = "Firewall Policy requires that you have configured at least two interfaces. Curren" & _
            "tly there" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is only one configured interface. Please co" & _
            "nfigure one more interface first."
        '
        'picCaution
        '
        Me.picCaution.Image = My.Resources.Resources.largecaution
        Me.picCaution.Location = New System.Drawing.Point(89, 169)
        Me.picCaution.Name = "picCaution"
        Me.picCaution.Size = New System.Drawing.Size(38, 38)
        Me.picCaution.TabIndex = 5
        Me.picCaution.TabStop = False
        '
        'UserControl_SunkenTable1
        '
        Me.UserControl_SunkenTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable1.Location = New System.Drawing.Point(4, 3)
        Me.UserControl_SunkenTable1.Name = "UserControl_SunkenTable1"
        Me.UserControl_SunkenTable1.Size = New System.Drawing.Size(731, 30)
        Me.UserControl_SunkenTable1.TabIndex = 7
        '
        'btnViewOption
        '
        Me.btnViewOption.BackgroundImage = My.Resources.Resources.button_view_option
        Me.btnViewOption.Location = New System.Drawing.Point(633, 6)
        Me.btnViewOption.Name = "btnViewOption"
        Me.btnViewOption.Size = New System.Drawing.Size(95, 23)
        Me.btnViewOption.TabIndex = 21
        Me.btnViewOption.UseVisualStyleBackColor = True
        '
        'btnToDetails
        '
        Me.btnToDetails.BackgroundImage = My.Resources.Resources.firewallandacl_edit_details_norm
        Me.btnToDetails.FlatAppearance.BorderSize = 0
        Me.btnToDetails.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnToDetails.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnToDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnToDetails.Location = New System.Drawing.Point(521, 7)
        Me.btnToDetails.Name = "btnToDetails"
        Me.btnToDetails.Size = New System.Drawing.Size(26, 23)
        Me.btnToDetails.TabIndex = 20
        Me.btnToDetails.UseVisualStyleBackColor = True
        '
        'boxTo
        '
        Me.boxTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boxTo.FormattingEnabled = True
        Me.boxTo.Location = New System.Drawing.Point(385, 8)
        Me.boxTo.MaxDropDownItems = 100
        Me.boxTo.Name = "boxTo"
        Me.boxTo.Size = New System.Drawing.Size(130, 23)
        Me.boxTo.TabIndex = 18
        '
        'btnFromDetails
        '
        Me.btnFromDetails.BackgroundImage = My.Resources.Resources.firewallandacl_edit_details_norm
        Me.btnFromDetails.FlatAppearance.BorderSize = 0
        Me.btnFromDetails.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnFromDetails.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnFromDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFromDetails.Location = New System.Drawing.Point(316, 7)
        Me.btnFromDetails.Name = "btnFromDetails"
        Me.btnFromDetails.Size = New System.Drawing.Size(26, 23)
        Me.btnFromDetails.TabIndex = 19
        Me.btnFromDetails.UseVisualStyleBackColor = True
        '
        'boxFrom
        '
        Me.boxFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boxFrom.FormattingEnabled = True
        Me.boxFrom.Location = New System.Drawing.Point(180, 8)
        Me.boxFrom.MaxDropDownItems = 100
        Me.boxFrom.Name = "boxFrom"
        Me.boxFrom.Size = New System.Drawing.Size(130, 23)
        Me.boxFrom.TabIndex = 17
        '
        'btnGo
        '
        Me.btnGo.BackColor = System.Drawing.SystemColors.Control
        Me.btnGo.Enabled = False
        Me.btnGo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGo.Location = New System.Drawing.Point(553, 7)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(38, 23)
        Me.btnGo.TabIndex = 16
        Me.btnGo.Text = "Go"
        Me.btnGo.UseVisualStyleBackColor = False
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(355, 10)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(24, 15)
        Me.lblTo.TabIndex = 14
        Me.lblTo.Text = "To:"
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(134, 10)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(39, 15)
        Me.lblFrom.TabIndex = 15
        Me.lblFrom.Text = "From:"
        '
        'lblSelectADirection
        '
        Me.lblSelectADirection.AutoSize = True
        Me.lblSelectADirection.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectADirection.Location = New System.Drawing.Point(9, 10)
        Me.lblSelectADirection.Name = "lblSelectADirection"
        Me.lblSelectADirection.Size = New System.Drawing.Size(101, 15)
        Me.lblSelectADirection.TabIndex = 13
        Me.lblSelectADirection.Text = "Select a direction"
        '
        'ucEditWarning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.btnViewOption)
        Me.Controls.Add(Me.btnToDetails)
        Me.Controls.Add(Me.boxTo)
        Me.Controls.Add(Me.btnFromDetails)
        Me.Controls.Add(Me.boxFrom)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.lblSelectADirection)
        Me.Controls.Add(Me.UserControl_SunkenTable1)
        Me.Controls.Add(Me.lblWarningMessage)
        Me.Controls.Add(Me.picCaution)
        Me.Name = "ucEditWarning"
        Me.Size = New System.Drawing.Size(739, 569)
        CType(Me.picCaution, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblWarningMessage As System.Windows.Forms.Label
    Friend WithEvents picCaution As System.Windows.Forms.PictureBox
    Friend WithEvents UserControl_SunkenTable1 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents btnViewOption As System.Windows.Forms.Button
    Friend WithEvents btnToDetails As System.Windows.Forms.Button
    Friend WithEvents boxTo As System.Windows.Forms.ComboBox
    Friend WithEvents btnFromDetails As System.Windows.Forms.Button
    Friend WithEvents boxFrom As System.Windows.Forms.ComboBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents lblSelectADirection As System.Windows.Forms.Label

End Class
End Namespace
