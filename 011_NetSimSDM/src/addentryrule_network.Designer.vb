<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addentryrule_network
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
        Me.lblIPAddress = New System.Windows.Forms.Label
        Me.txtIPAddress = New System.Windows.Forms.TextBox
        Me.lblWildcardMask = New System.Windows.Forms.Label
        Me.cmbWildcardMask = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'lblIPAddress
        '
        Me.lblIPAddress.AutoSize = True
        Me.lblIPAddress.Location = New System.Drawing.Point(15, 20)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(68, 15)
        Me.lblIPAddress.TabIndex = 0
        Me.lblIPAddress.Text = "IP Address:"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Location = New System.Drawing.Point(120, 17)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(150, 21)
        Me.txtIPAddress.TabIndex = 1
        '
        'lblWildcardMask
        '
        Me.lblWildcardMask.AutoSize = True
        Me.lblWildcardMask.Location = New System.Drawing.Point(15, 55)
        Me.lblWildcardMask.Name = "lblWildcardMask"
        Me.lblWildcardMask.Size = New System.Drawing.Size(90, 15)
        Me.lblWildcardMask.TabIndex = 2
        Me.lblWildcardMask.Text = "Wildcard Mask:"
        '
        'cmbWildcardMask
        '
        Me.cmbWildcardMask.Items.AddRange(New Object() {"0.0.0.0", "0.0.0.3", "0.0.0.255", "0.0.255.255", "0.255.255.255"})
        Me.cmbWildcardMask.Location = New System.Drawing.Point(120, 52)
        Me.cmbWildcardMask.Name = "cmbWildcardMask"
        Me.cmbWildcardMask.Size = New System.Drawing.Size(150, 23)
        Me.cmbWildcardMask.TabIndex = 3
        '
        'addentryrule_network
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.cmbWildcardMask)
        Me.Controls.Add(Me.lblWildcardMask)
        Me.Controls.Add(Me.txtIPAddress)
        Me.Controls.Add(Me.lblIPAddress)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "addentryrule_network"
        Me.Size = New System.Drawing.Size(313, 170)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblWildcardMask As System.Windows.Forms.Label
    Friend WithEvents cmbWildcardMask As System.Windows.Forms.ComboBox
End Class
