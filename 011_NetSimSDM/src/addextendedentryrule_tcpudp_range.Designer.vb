<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addextendedentryrule_tcpudp_range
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
        Me.txtRangeStart = New System.Windows.Forms.TextBox
        Me.txtRangeEnd = New System.Windows.Forms.TextBox
        Me.pnlLine = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'txtRangeStart
        '
        Me.txtRangeStart.Location = New System.Drawing.Point(3, 19)
        Me.txtRangeStart.Name = "txtRangeStart"
        Me.txtRangeStart.Size = New System.Drawing.Size(66, 20)
        Me.txtRangeStart.TabIndex = 12
        '
        'txtRangeEnd
        '
        Me.txtRangeEnd.Location = New System.Drawing.Point(81, 19)
        Me.txtRangeEnd.Name = "txtRangeEnd"
        Me.txtRangeEnd.Size = New System.Drawing.Size(66, 20)
        Me.txtRangeEnd.TabIndex = 13
        '
        'pnlLine
        '
        Me.pnlLine.BackColor = System.Drawing.Color.Black
        Me.pnlLine.Location = New System.Drawing.Point(68, 27)
        Me.pnlLine.Name = "pnlLine"
        Me.pnlLine.Size = New System.Drawing.Size(13, 5)
        Me.pnlLine.TabIndex = 14
        '
        'addextendedentryrule_tcpudp_range
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.pnlLine)
        Me.Controls.Add(Me.txtRangeEnd)
        Me.Controls.Add(Me.txtRangeStart)
        Me.Name = "addextendedentryrule_tcpudp_range"
        Me.Size = New System.Drawing.Size(160, 55)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtRangeStart As System.Windows.Forms.TextBox
    Friend WithEvents txtRangeEnd As System.Windows.Forms.TextBox
    Friend WithEvents pnlLine As System.Windows.Forms.Panel

End Class
