<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addextendedentryrule_ip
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
        Me.UserControl_SunkenTable_IP = New UserControl_SunkenTable
        Me.lblHeader = New System.Windows.Forms.Label
        Me.lblIPProtocol = New System.Windows.Forms.Label
        Me.txtProtocol = New System.Windows.Forms.TextBox
        Me.btnDotDotDot = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'UserControl_SunkenTable_IP
        '
        Me.UserControl_SunkenTable_IP.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_IP.Location = New System.Drawing.Point(3, 8)
        Me.UserControl_SunkenTable_IP.Name = "UserControl_SunkenTable_IP"
        Me.UserControl_SunkenTable_IP.Size = New System.Drawing.Size(353, 60)
        Me.UserControl_SunkenTable_IP.TabIndex = 0
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.Location = New System.Drawing.Point(27, 2)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(66, 15)
        Me.lblHeader.TabIndex = 1
        Me.lblHeader.Text = "IP Protocol"
        '
        'lblIPProtocol
        '
        Me.lblIPProtocol.AutoSize = True
        Me.lblIPProtocol.Location = New System.Drawing.Point(15, 35)
        Me.lblIPProtocol.Name = "lblIPProtocol"
        Me.lblIPProtocol.Size = New System.Drawing.Size(66, 15)
        Me.lblIPProtocol.TabIndex = 2
        Me.lblIPProtocol.Text = "IP Protocol"
        '
        'txtProtocol
        '
        Me.txtProtocol.Location = New System.Drawing.Point(98, 32)
        Me.txtProtocol.Name = "txtProtocol"
        Me.txtProtocol.Size = New System.Drawing.Size(114, 21)
        Me.txtProtocol.TabIndex = 3
        '
        'btnDotDotDot
        '
        Me.btnDotDotDot.Location = New System.Drawing.Point(218, 30)
        Me.btnDotDotDot.Name = "btnDotDotDot"
        Me.btnDotDotDot.Size = New System.Drawing.Size(27, 23)
        Me.btnDotDotDot.TabIndex = 4
        Me.btnDotDotDot.Text = "..."
        Me.btnDotDotDot.UseVisualStyleBackColor = True
        '
        'addextendedentryrule_ip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.btnDotDotDot)
        Me.Controls.Add(Me.txtProtocol)
        Me.Controls.Add(Me.lblIPProtocol)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.UserControl_SunkenTable_IP)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "addextendedentryrule_ip"
        Me.Size = New System.Drawing.Size(636, 71)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserControl_SunkenTable_IP As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblIPProtocol As System.Windows.Forms.Label
    Friend WithEvents txtProtocol As System.Windows.Forms.TextBox
    Friend WithEvents btnDotDotDot As System.Windows.Forms.Button

End Class
