<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddStandardRuleEntry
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
        Me.pnlSource = New System.Windows.Forms.Panel
        Me.lblType1 = New System.Windows.Forms.Label
        Me.cmbSource = New System.Windows.Forms.ComboBox
        Me.lblSource = New System.Windows.Forms.Label
        Me.lblSelectAnAction = New System.Windows.Forms.Label
        Me.cmbAction = New System.Windows.Forms.ComboBox
        Me.lblAction = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.chkLog = New System.Windows.Forms.CheckBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.UserControl_SunkenTable_Source = New NetSimSDM.UserControl_SunkenTable
        Me.UserControl_SunkenTable_Action = New NetSimSDM.UserControl_SunkenTable
        Me.SuspendLayout()
        '
        'pnlSource
        '
        Me.pnlSource.Location = New System.Drawing.Point(21, 148)
        Me.pnlSource.Name = "pnlSource"
        Me.pnlSource.Size = New System.Drawing.Size(313, 170)
        Me.pnlSource.TabIndex = 36
        '
        'lblType1
        '
        Me.lblType1.AutoSize = True
        Me.lblType1.Location = New System.Drawing.Point(24, 117)
        Me.lblType1.Name = "lblType1"
        Me.lblType1.Size = New System.Drawing.Size(36, 15)
        Me.lblType1.TabIndex = 35
        Me.lblType1.Text = "Type:"
        '
        'cmbSource
        '
        Me.cmbSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSource.FormattingEnabled = True
        Me.cmbSource.Items.AddRange(New Object() {"A Network", "A Host Name or IP Address", "Any IP Address"})
        Me.cmbSource.Location = New System.Drawing.Point(156, 114)
        Me.cmbSource.Name = "cmbSource"
        Me.cmbSource.Size = New System.Drawing.Size(174, 23)
        Me.cmbSource.TabIndex = 34
        '
        'lblSource
        '
        Me.lblSource.AutoSize = True
        Me.lblSource.Location = New System.Drawing.Point(30, 91)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(123, 15)
        Me.lblSource.TabIndex = 33
        Me.lblSource.Text = "Source Host/Network"
        '
        'lblSelectAnAction
        '
        Me.lblSelectAnAction.AutoSize = True
        Me.lblSelectAnAction.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectAnAction.Location = New System.Drawing.Point(24, 45)
        Me.lblSelectAnAction.Name = "lblSelectAnAction"
        Me.lblSelectAnAction.Size = New System.Drawing.Size(94, 15)
        Me.lblSelectAnAction.TabIndex = 31
        Me.lblSelectAnAction.Text = "Select an action"
        '
        'cmbAction
        '
        Me.cmbAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAction.FormattingEnabled = True
        Me.cmbAction.Items.AddRange(New Object() {"Permit", "Deny"})
        Me.cmbAction.Location = New System.Drawing.Point(148, 42)
        Me.cmbAction.Name = "cmbAction"
        Me.cmbAction.Size = New System.Drawing.Size(182, 23)
        Me.cmbAction.TabIndex = 29
        '
        'lblAction
        '
        Me.lblAction.AutoSize = True
        Me.lblAction.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAction.Location = New System.Drawing.Point(30, 19)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(40, 15)
        Me.lblAction.TabIndex = 28
        Me.lblAction.Text = "Action"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(27, 423)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 37
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(148, 423)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 38
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(262, 423)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 39
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'chkLog
        '
        Me.chkLog.AutoSize = True
        Me.chkLog.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLog.Location = New System.Drawing.Point(8, 389)
        Me.chkLog.Name = "chkLog"
        Me.chkLog.Size = New System.Drawing.Size(194, 19)
        Me.chkLog.TabIndex = 40
        Me.chkLog.Text = "Log matches against this entry"
        Me.chkLog.UseVisualStyleBackColor = True
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(9, 339)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(70, 15)
        Me.lblDescription.TabIndex = 42
        Me.lblDescription.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(12, 357)
        Me.txtDescription.MaxLength = 100
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(268, 21)
        Me.txtDescription.TabIndex = 41
        '
        'UserControl_SunkenTable_Source
        '
        Me.UserControl_SunkenTable_Source.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_Source.Location = New System.Drawing.Point(12, 100)
        Me.UserControl_SunkenTable_Source.Name = "UserControl_SunkenTable_Source"
        Me.UserControl_SunkenTable_Source.Size = New System.Drawing.Size(332, 236)
        Me.UserControl_SunkenTable_Source.TabIndex = 32
        '
        'UserControl_SunkenTable_Action
        '
        Me.UserControl_SunkenTable_Action.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_Action.Location = New System.Drawing.Point(12, 26)
        Me.UserControl_SunkenTable_Action.Name = "UserControl_SunkenTable_Action"
        Me.UserControl_SunkenTable_Action.Size = New System.Drawing.Size(332, 48)
        Me.UserControl_SunkenTable_Action.TabIndex = 30
        '
        'frmAddStandardRuleEntry
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(356, 456)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.chkLog)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblSource)
        Me.Controls.Add(Me.lblSelectAnAction)
        Me.Controls.Add(Me.cmbAction)
        Me.Controls.Add(Me.pnlSource)
        Me.Controls.Add(Me.lblType1)
        Me.Controls.Add(Me.cmbSource)
        Me.Controls.Add(Me.UserControl_SunkenTable_Source)
        Me.Controls.Add(Me.lblAction)
        Me.Controls.Add(Me.UserControl_SunkenTable_Action)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmAddStandardRuleEntry"
        Me.Text = "Add a Standard Rule Entry"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSource As System.Windows.Forms.Panel
    Friend WithEvents lblType1 As System.Windows.Forms.Label
    Friend WithEvents cmbSource As System.Windows.Forms.ComboBox
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents UserControl_SunkenTable_Source As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents lblSelectAnAction As System.Windows.Forms.Label
    Friend WithEvents cmbAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents UserControl_SunkenTable_Action As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents chkLog As System.Windows.Forms.CheckBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
End Class
