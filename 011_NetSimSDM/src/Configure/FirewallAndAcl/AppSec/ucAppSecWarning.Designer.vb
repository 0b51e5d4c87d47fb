Namespace Configure.FirewallAndAcl.AppSec
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAppSecWarning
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
        Me.lblWarningMessage = New System.Windows.Forms.Label()
        Me.picCaution = New System.Windows.Forms.PictureBox()
        CType(Me.picCaution, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblWarningMessage
        '
        Me.lblWarningMessage.AutoSize = True
        Me.lblWarningMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarningMessage.Location = New System.Drawing.Point(153, 169)
        Me.lblWarningMessage.Name = "lblWarningMessage"
        Me.lblWarningMessage.Size = New System.Drawing.Size(473, 30)
        Me.lblWarningMessage.TabIndex = 1
        Me.lblWarningMessage.Text = "There is no application security policy configured on this router." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Use Action > Add to create a policy."
        '
        'picCaution
        '
        Me.picCaution.Image = My.Resources.Resources.largecaution
        Me.picCaution.Location = New System.Drawing.Point(89, 169)
        Me.picCaution.Name = "picCaution"
        Me.picCaution.Size = New System.Drawing.Size(38, 38)
        Me.picCaution.TabIndex = 0
        Me.picCaution.TabStop = False
        '
        'ucAppSecWarning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.lblWarningMessage)
        Me.Controls.Add(Me.picCaution)
        Me.Name = "ucAppSecWarning"
        Me.Size = New System.Drawing.Size(747, 465)
        CType(Me.picCaution, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblWarningMessage As System.Windows.Forms.Label
    Friend WithEvents picCaution As System.Windows.Forms.PictureBox
End Class
End Namespace
