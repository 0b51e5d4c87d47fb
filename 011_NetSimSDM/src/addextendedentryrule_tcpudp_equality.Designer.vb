<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addextendedentryrule_tcpudp_equality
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
        Me.btnDotDotDot = New System.Windows.Forms.Button
        Me.txtProtocol = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'btnDotDotDot
        '
        Me.btnDotDotDot.Location = New System.Drawing.Point(107, 15)
        Me.btnDotDotDot.Name = "btnDotDotDot"
        Me.btnDotDotDot.Size = New System.Drawing.Size(29, 23)
        Me.btnDotDotDot.TabIndex = 11
        Me.btnDotDotDot.Text = "..."
        Me.btnDotDotDot.UseVisualStyleBackColor = True
        '
        'txtProtocol
        '
        Me.txtProtocol.Location = New System.Drawing.Point(3, 17)
        Me.txtProtocol.Name = "txtProtocol"
        Me.txtProtocol.Size = New System.Drawing.Size(100, 20)
        Me.txtProtocol.TabIndex = 10
        '
        'addextendedentryrule_tcpudp_equality
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.btnDotDotDot)
        Me.Controls.Add(Me.txtProtocol)
        Me.Name = "addextendedentryrule_tcpudp_equality"
        Me.Size = New System.Drawing.Size(160, 55)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDotDotDot As System.Windows.Forms.Button
    Friend WithEvents txtProtocol As System.Windows.Forms.TextBox

End Class
