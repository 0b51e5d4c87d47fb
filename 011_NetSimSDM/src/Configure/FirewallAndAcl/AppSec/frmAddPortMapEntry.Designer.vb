Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddPortMapEntry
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
        Me.lblProtocol = New System.Windows.Forms.Label()
        Me.lblPortNumber = New System.Windows.Forms.Label()
        Me.lblPortType = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblHostAddressOfService = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.txtHostAddress = New System.Windows.Forms.TextBox()
        Me.txtPortNumber = New System.Windows.Forms.TextBox()
        Me.cmbPortType = New System.Windows.Forms.ComboBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtProtocol = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblProtocol
        '
        Me.lblProtocol.AutoSize = True
        Me.lblProtocol.Location = New System.Drawing.Point(15, 22)
        Me.lblProtocol.Name = "lblProtocol"
        Me.lblProtocol.Size = New System.Drawing.Size(55, 15)
        Me.lblProtocol.TabIndex = 0
        Me.lblProtocol.Text = "Protocol:"
        '
        'lblPortNumber
        '
        Me.lblPortNumber.AutoSize = True
        Me.lblPortNumber.Location = New System.Drawing.Point(15, 126)
        Me.lblPortNumber.Name = "lblPortNumber"
        Me.lblPortNumber.Size = New System.Drawing.Size(80, 15)
        Me.lblPortNumber.TabIndex = 1
        Me.lblPortNumber.Text = "Port Number:"
        '
        'lblPortType
        '
        Me.lblPortType.AutoSize = True
        Me.lblPortType.Location = New System.Drawing.Point(15, 90)
        Me.lblPortType.Name = "lblPortType"
        Me.lblPortType.Size = New System.Drawing.Size(58, 15)
        Me.lblPortType.TabIndex = 2
        Me.lblPortType.Text = "Port Type"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(15, 55)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(73, 15)
        Me.lblDescription.TabIndex = 3
        Me.lblDescription.Text = "Description:"
        '
        'lblHostAddressOfService
        '
        Me.lblHostAddressOfService.AutoSize = True
        Me.lblHostAddressOfService.Location = New System.Drawing.Point(15, 199)
        Me.lblHostAddressOfService.Name = "lblHostAddressOfService"
        Me.lblHostAddressOfService.Size = New System.Drawing.Size(141, 15)
        Me.lblHostAddressOfService.TabIndex = 4
        Me.lblHostAddressOfService.Text = "Host Address of Service:"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(9, 263)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(111, 263)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(213, 263)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(96, 23)
        Me.btnHelp.TabIndex = 7
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'txtHostAddress
        '
        Me.txtHostAddress.Location = New System.Drawing.Point(162, 196)
        Me.txtHostAddress.Name = "txtHostAddress"
        Me.txtHostAddress.Size = New System.Drawing.Size(100, 21)
        Me.txtHostAddress.TabIndex = 4
        '
        'txtPortNumber
        '
        Me.txtPortNumber.Location = New System.Drawing.Point(162, 123)
        Me.txtPortNumber.Name = "txtPortNumber"
        Me.txtPortNumber.Size = New System.Drawing.Size(147, 21)
        Me.txtPortNumber.TabIndex = 3
        '
        'cmbPortType
        '
        Me.cmbPortType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPortType.FormattingEnabled = True
        Me.cmbPortType.Items.AddRange(New Object() {"TCP", "UDP"})
        Me.cmbPortType.Location = New System.Drawing.Point(162, 87)
        Me.cmbPortType.Name = "cmbPortType"
        Me.cmbPortType.Size = New System.Drawing.Size(147, 23)
        Me.cmbPortType.TabIndex = 2
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(162, 52)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(147, 21)
        Me.txtDescription.TabIndex = 1
        '
        'txtProtocol
        '
        Me.txtProtocol.Location = New System.Drawing.Point(162, 19)
        Me.txtProtocol.Name = "txtProtocol"
        Me.txtProtocol.Size = New System.Drawing.Size(147, 21)
        Me.txtProtocol.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(18, 155)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(291, 33)
        Me.TextBox1.TabIndex = 13
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "Enter port numbers or port ranges seperated by commas, for example 310, 410-419."
        '
        'frmAddPortMapEntry
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(324, 309)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.txtProtocol)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.cmbPortType)
        Me.Controls.Add(Me.txtPortNumber)
        Me.Controls.Add(Me.txtHostAddress)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblHostAddressOfService)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblPortType)
        Me.Controls.Add(Me.lblPortNumber)
        Me.Controls.Add(Me.lblProtocol)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmAddPortMapEntry"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Add Port Map Entry"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProtocol As System.Windows.Forms.Label
    Friend WithEvents lblPortNumber As System.Windows.Forms.Label
    Friend WithEvents lblPortType As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblHostAddressOfService As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents txtHostAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtPortNumber As System.Windows.Forms.TextBox
    Friend WithEvents cmbPortType As System.Windows.Forms.ComboBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtProtocol As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
End Namespace
