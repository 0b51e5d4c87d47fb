<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addextendedentryrule_tcpudp_lessthangreaterthan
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
        Me.txtProtocol = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtProtocol
        '
        Me.txtProtocol.Location = New System.Drawing.Point(3, 19)
        Me.txtProtocol.Name = "txtProtocol"
        Me.txtProtocol.Size = New System.Drawing.Size(76, 20)
        Me.txtProtocol.TabIndex = 11
        '
        'addextendedentryrule_tcpudp_lessthangreaterthan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.txtProtocol)
        Me.Name = "addextendedentryrule_tcpudp_lessthangreaterthan"
        Me.Size = New System.Drawing.Size(160, 55)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtProtocol As System.Windows.Forms.TextBox

End Class
