<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddExtendedEntryRule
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
        Me.lblAction = New System.Windows.Forms.Label
        Me.cmbAction = New System.Windows.Forms.ComboBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.lblSelectAnAction = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.chkLog = New System.Windows.Forms.CheckBox
        Me.lblSource = New System.Windows.Forms.Label
        Me.lblDestination = New System.Windows.Forms.Label
        Me.cmbSource = New System.Windows.Forms.ComboBox
        Me.cmbDestination = New System.Windows.Forms.ComboBox
        Me.lblType1 = New System.Windows.Forms.Label
        Me.lblType2 = New System.Windows.Forms.Label
        Me.lblProtocol = New System.Windows.Forms.Label
        Me.radTCP = New System.Windows.Forms.RadioButton
        Me.radICMP = New System.Windows.Forms.RadioButton
        Me.radIP = New System.Windows.Forms.RadioButton
        Me.radUDP = New System.Windows.Forms.RadioButton
        Me.pnlSource = New System.Windows.Forms.Panel
        Me.pnlDestination = New System.Windows.Forms.Panel
        Me.pnlProtocol = New System.Windows.Forms.Panel
        Me.UserControl_SunkenTable_Protocol = New NetSimSDM.UserControl_SunkenTable
        Me.UserControl_SunkenTable_Source = New NetSimSDM.UserControl_SunkenTable
        Me.UserControl_SunkenTable_Destination = New NetSimSDM.UserControl_SunkenTable
        Me.UserControl_SunkenTable_Action = New NetSimSDM.UserControl_SunkenTable
        Me.UserControl_SunkenTable_Description = New NetSimSDM.UserControl_SunkenTable
        Me.SuspendLayout()
        '
        'lblAction
        '
        Me.lblAction.AutoSize = True
        Me.lblAction.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAction.Location = New System.Drawing.Point(30, 38)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(40, 15)
        Me.lblAction.TabIndex = 2
        Me.lblAction.Text = "Action"
        '
        'cmbAction
        '
        Me.cmbAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAction.FormattingEnabled = True
        Me.cmbAction.Items.AddRange(New Object() {"Permit", "Deny"})
        Me.cmbAction.Location = New System.Drawing.Point(135, 65)
        Me.cmbAction.Name = "cmbAction"
        Me.cmbAction.Size = New System.Drawing.Size(182, 23)
        Me.cmbAction.TabIndex = 3
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(347, 65)
        Me.txtDescription.MaxLength = 100
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(268, 21)
        Me.txtDescription.TabIndex = 4
        '
        'lblSelectAnAction
        '
        Me.lblSelectAnAction.AutoSize = True
        Me.lblSelectAnAction.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectAnAction.Location = New System.Drawing.Point(30, 67)
        Me.lblSelectAnAction.Name = "lblSelectAnAction"
        Me.lblSelectAnAction.Size = New System.Drawing.Size(94, 15)
        Me.lblSelectAnAction.TabIndex = 6
        Me.lblSelectAnAction.Text = "Select an action"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(356, 38)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(70, 15)
        Me.lblDescription.TabIndex = 8
        Me.lblDescription.Text = "Description"
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(156, 545)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(87, 27)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(297, 545)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 27)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(438, 545)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(87, 27)
        Me.btnHelp.TabIndex = 11
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'chkLog
        '
        Me.chkLog.AutoSize = True
        Me.chkLog.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLog.Location = New System.Drawing.Point(12, 520)
        Me.chkLog.Name = "chkLog"
        Me.chkLog.Size = New System.Drawing.Size(194, 19)
        Me.chkLog.TabIndex = 12
        Me.chkLog.Text = "Log matches against this entry"
        Me.chkLog.UseVisualStyleBackColor = True
        '
        'lblSource
        '
        Me.lblSource.AutoSize = True
        Me.lblSource.Location = New System.Drawing.Point(30, 124)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(123, 15)
        Me.lblSource.TabIndex = 15
        Me.lblSource.Text = "Source Host/Network"
        '
        'lblDestination
        '
        Me.lblDestination.AutoSize = True
        Me.lblDestination.Location = New System.Drawing.Point(356, 124)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.Size = New System.Drawing.Size(147, 15)
        Me.lblDestination.TabIndex = 16
        Me.lblDestination.Text = "Destination Host/Network"
        '
        'cmbSource
        '
        Me.cmbSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSource.FormattingEnabled = True
        Me.cmbSource.Items.AddRange(New Object() {"A Network", "A Host Name or IP Address", "Any IP Address"})
        Me.cmbSource.Location = New System.Drawing.Point(149, 163)
        Me.cmbSource.Name = "cmbSource"
        Me.cmbSource.Size = New System.Drawing.Size(174, 23)
        Me.cmbSource.TabIndex = 17
        '
        'cmbDestination
        '
        Me.cmbDestination.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDestination.FormattingEnabled = True
        Me.cmbDestination.Items.AddRange(New Object() {"A Network", "A Host Name or IP Address", "Any IP Address"})
        Me.cmbDestination.Location = New System.Drawing.Point(471, 163)
        Me.cmbDestination.Name = "cmbDestination"
        Me.cmbDestination.Size = New System.Drawing.Size(174, 23)
        Me.cmbDestination.TabIndex = 18
        '
        'lblType1
        '
        Me.lblType1.AutoSize = True
        Me.lblType1.Location = New System.Drawing.Point(27, 166)
        Me.lblType1.Name = "lblType1"
        Me.lblType1.Size = New System.Drawing.Size(36, 15)
        Me.lblType1.TabIndex = 19
        Me.lblType1.Text = "Type:"
        '
        'lblType2
        '
        Me.lblType2.AutoSize = True
        Me.lblType2.Location = New System.Drawing.Point(348, 166)
        Me.lblType2.Name = "lblType2"
        Me.lblType2.Size = New System.Drawing.Size(36, 15)
        Me.lblType2.TabIndex = 20
        Me.lblType2.Text = "Type:"
        '
        'lblProtocol
        '
        Me.lblProtocol.AutoSize = True
        Me.lblProtocol.Location = New System.Drawing.Point(30, 385)
        Me.lblProtocol.Name = "lblProtocol"
        Me.lblProtocol.Size = New System.Drawing.Size(119, 15)
        Me.lblProtocol.TabIndex = 22
        Me.lblProtocol.Text = "Protocol and Service"
        '
        'radTCP
        '
        Me.radTCP.AutoSize = True
        Me.radTCP.Location = New System.Drawing.Point(21, 407)
        Me.radTCP.Name = "radTCP"
        Me.radTCP.Size = New System.Drawing.Size(49, 19)
        Me.radTCP.TabIndex = 23
        Me.radTCP.TabStop = True
        Me.radTCP.Text = "TCP"
        Me.radTCP.UseVisualStyleBackColor = True
        '
        'radICMP
        '
        Me.radICMP.AutoSize = True
        Me.radICMP.Location = New System.Drawing.Point(156, 407)
        Me.radICMP.Name = "radICMP"
        Me.radICMP.Size = New System.Drawing.Size(54, 19)
        Me.radICMP.TabIndex = 24
        Me.radICMP.TabStop = True
        Me.radICMP.Text = "ICMP"
        Me.radICMP.UseVisualStyleBackColor = True
        '
        'radIP
        '
        Me.radIP.AutoSize = True
        Me.radIP.Location = New System.Drawing.Point(231, 407)
        Me.radIP.Name = "radIP"
        Me.radIP.Size = New System.Drawing.Size(36, 19)
        Me.radIP.TabIndex = 25
        Me.radIP.TabStop = True
        Me.radIP.Text = "IP"
        Me.radIP.UseVisualStyleBackColor = True
        '
        'radUDP
        '
        Me.radUDP.AutoSize = True
        Me.radUDP.Location = New System.Drawing.Point(86, 407)
        Me.radUDP.Name = "radUDP"
        Me.radUDP.Size = New System.Drawing.Size(51, 19)
        Me.radUDP.TabIndex = 26
        Me.radUDP.TabStop = True
        Me.radUDP.Text = "UDP"
        Me.radUDP.UseVisualStyleBackColor = True
        '
        'pnlSource
        '
        Me.pnlSource.Location = New System.Drawing.Point(14, 198)
        Me.pnlSource.Name = "pnlSource"
        Me.pnlSource.Size = New System.Drawing.Size(313, 170)
        Me.pnlSource.TabIndex = 27
        '
        'pnlDestination
        '
        Me.pnlDestination.Location = New System.Drawing.Point(337, 198)
        Me.pnlDestination.Name = "pnlDestination"
        Me.pnlDestination.Size = New System.Drawing.Size(313, 170)
        Me.pnlDestination.TabIndex = 28
        '
        'pnlProtocol
        '
        Me.pnlProtocol.Location = New System.Drawing.Point(14, 432)
        Me.pnlProtocol.Name = "pnlProtocol"
        Me.pnlProtocol.Size = New System.Drawing.Size(636, 71)
        Me.pnlProtocol.TabIndex = 29
        '
        'UserControl_SunkenTable_Protocol
        '
        Me.UserControl_SunkenTable_Protocol.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_Protocol.Location = New System.Drawing.Point(12, 391)
        Me.UserControl_SunkenTable_Protocol.Name = "UserControl_SunkenTable_Protocol"
        Me.UserControl_SunkenTable_Protocol.Size = New System.Drawing.Size(641, 114)
        Me.UserControl_SunkenTable_Protocol.TabIndex = 21
        '
        'UserControl_SunkenTable_Source
        '
        Me.UserControl_SunkenTable_Source.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_Source.Location = New System.Drawing.Point(12, 130)
        Me.UserControl_SunkenTable_Source.Name = "UserControl_SunkenTable_Source"
        Me.UserControl_SunkenTable_Source.Size = New System.Drawing.Size(317, 241)
        Me.UserControl_SunkenTable_Source.TabIndex = 14
        '
        'UserControl_SunkenTable_Destination
        '
        Me.UserControl_SunkenTable_Destination.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_Destination.Location = New System.Drawing.Point(335, 130)
        Me.UserControl_SunkenTable_Destination.Name = "UserControl_SunkenTable_Destination"
        Me.UserControl_SunkenTable_Destination.Size = New System.Drawing.Size(318, 241)
        Me.UserControl_SunkenTable_Destination.TabIndex = 13
        '
        'UserControl_SunkenTable_Action
        '
        Me.UserControl_SunkenTable_Action.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_Action.Location = New System.Drawing.Point(12, 45)
        Me.UserControl_SunkenTable_Action.Name = "UserControl_SunkenTable_Action"
        Me.UserControl_SunkenTable_Action.Size = New System.Drawing.Size(317, 59)
        Me.UserControl_SunkenTable_Action.TabIndex = 5
        '
        'UserControl_SunkenTable_Description
        '
        Me.UserControl_SunkenTable_Description.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_Description.Location = New System.Drawing.Point(335, 45)
        Me.UserControl_SunkenTable_Description.Name = "UserControl_SunkenTable_Description"
        Me.UserControl_SunkenTable_Description.Size = New System.Drawing.Size(318, 59)
        Me.UserControl_SunkenTable_Description.TabIndex = 7
        '
        'frmAddExtendedEntryRule
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(665, 584)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlProtocol)
        Me.Controls.Add(Me.pnlDestination)
        Me.Controls.Add(Me.pnlSource)
        Me.Controls.Add(Me.radUDP)
        Me.Controls.Add(Me.radIP)
        Me.Controls.Add(Me.radICMP)
        Me.Controls.Add(Me.radTCP)
        Me.Controls.Add(Me.lblProtocol)
        Me.Controls.Add(Me.UserControl_SunkenTable_Protocol)
        Me.Controls.Add(Me.lblType2)
        Me.Controls.Add(Me.lblType1)
        Me.Controls.Add(Me.cmbDestination)
        Me.Controls.Add(Me.cmbSource)
        Me.Controls.Add(Me.lblDestination)
        Me.Controls.Add(Me.lblSource)
        Me.Controls.Add(Me.UserControl_SunkenTable_Source)
        Me.Controls.Add(Me.UserControl_SunkenTable_Destination)
        Me.Controls.Add(Me.chkLog)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblSelectAnAction)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.cmbAction)
        Me.Controls.Add(Me.lblAction)
        Me.Controls.Add(Me.UserControl_SunkenTable_Action)
        Me.Controls.Add(Me.UserControl_SunkenTable_Description)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(673, 611)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(673, 611)
        Me.Name = "frmAddExtendedEntryRule"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add an Extended Entry Rule"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents cmbAction As System.Windows.Forms.ComboBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents UserControl_SunkenTable_Action As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents lblSelectAnAction As System.Windows.Forms.Label
    Friend WithEvents UserControl_SunkenTable_Description As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents chkLog As System.Windows.Forms.CheckBox
    Friend WithEvents UserControl_SunkenTable_Destination As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents UserControl_SunkenTable_Source As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents lblDestination As System.Windows.Forms.Label
    Friend WithEvents cmbSource As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDestination As System.Windows.Forms.ComboBox
    Friend WithEvents lblType1 As System.Windows.Forms.Label
    Friend WithEvents lblType2 As System.Windows.Forms.Label
    Friend WithEvents UserControl_SunkenTable_Protocol As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents lblProtocol As System.Windows.Forms.Label
    Friend WithEvents radTCP As System.Windows.Forms.RadioButton
    Friend WithEvents radICMP As System.Windows.Forms.RadioButton
    Friend WithEvents radIP As System.Windows.Forms.RadioButton
    Friend WithEvents radUDP As System.Windows.Forms.RadioButton
    Friend WithEvents pnlSource As System.Windows.Forms.Panel
    Friend WithEvents pnlDestination As System.Windows.Forms.Panel
    Friend WithEvents pnlProtocol As System.Windows.Forms.Panel
End Class
