<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addentryrule_hostname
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
        Me.lblHostname = New System.Windows.Forms.Label
        Me.txtHostname = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblHostname
        '
        Me.lblHostname.AutoSize = True
        Me.lblHostname.Location = New System.Drawing.Point(15, 20)
        Me.lblHostname.Name = "lblHostname"
        Me.lblHostname.Size = New System.Drawing.Size(100, 15)
        Me.lblHostname.TabIndex = 0
        Me.lblHostname.Text = "Host Name/IP:"
        '
        'txtHostname
        '
        Me.txtHostname.Location = New System.Drawing.Point(120, 17)
        Me.txtHostname.Name = "txtHostname"
        Me.txtHostname.Size = New System.Drawing.Size(150, 21)
        Me.txtHostname.TabIndex = 1
        '
        'addentryrule_hostname
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.txtHostname)
        Me.Controls.Add(Me.lblHostname)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "addentryrule_hostname"
        Me.Size = New System.Drawing.Size(313, 170)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHostname As System.Windows.Forms.Label
    Friend WithEvents txtHostname As System.Windows.Forms.TextBox
End Class
