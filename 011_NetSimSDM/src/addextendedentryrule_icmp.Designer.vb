<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addextendedentryrule_icmp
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
        Me.UserControl_SunkenTable_ICMP = New NetSimSDM.UserControl_SunkenTable
        Me.lblHeader = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtProtocol = New System.Windows.Forms.TextBox
        Me.btnDotDotDot = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'UserControl_SunkenTable_ICMP
        '
        Me.UserControl_SunkenTable_ICMP.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_ICMP.Location = New System.Drawing.Point(3, 8)
        Me.UserControl_SunkenTable_ICMP.Name = "UserControl_SunkenTable_ICMP"
        Me.UserControl_SunkenTable_ICMP.Size = New System.Drawing.Size(353, 60)
        Me.UserControl_SunkenTable_ICMP.TabIndex = 0
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.Location = New System.Drawing.Point(27, 2)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(90, 15)
        Me.lblHeader.TabIndex = 1
        Me.lblHeader.Text = "ICMP Message"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ICMP Type"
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
        Me.btnDotDotDot.TabIndex = 5
        Me.btnDotDotDot.Text = "..."
        Me.btnDotDotDot.UseVisualStyleBackColor = True
        '
        'addextendedentryrule_icmp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.btnDotDotDot)
        Me.Controls.Add(Me.txtProtocol)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.UserControl_SunkenTable_ICMP)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "addextendedentryrule_icmp"
        Me.Size = New System.Drawing.Size(636, 71)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserControl_SunkenTable_ICMP As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProtocol As System.Windows.Forms.TextBox
    Friend WithEvents btnDotDotDot As System.Windows.Forms.Button

End Class
