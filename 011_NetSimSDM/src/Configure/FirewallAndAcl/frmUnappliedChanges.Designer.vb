Namespace Configure.FirewallAndAcl
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnappliedChanges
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
            Me.picCaution = New System.Windows.Forms.PictureBox()
            Me.txtMessage = New System.Windows.Forms.TextBox()
            Me.btnApplyChanges = New System.Windows.Forms.Button()
            Me.btnDiscardChanges = New System.Windows.Forms.Button()
            Me.btnCancel = New System.Windows.Forms.Button()
            CType(Me.picCaution, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'picCaution
            '
            Me.picCaution.Image = My.Resources.Resources.cautionlrg
            Me.picCaution.Location = New System.Drawing.Point(14, 14)
            Me.picCaution.Name = "picCaution"
            Me.picCaution.Size = New System.Drawing.Size(49, 46)
            Me.picCaution.TabIndex = 0
            Me.picCaution.TabStop = False
            '
            'txtMessage
            '
            Me.txtMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
            Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.txtMessage.Location = New System.Drawing.Point(69, 14)
            Me.txtMessage.Multiline = True
            Me.txtMessage.Name = "txtMessage"
            Me.txtMessage.ReadOnly = True
            Me.txtMessage.Size = New System.Drawing.Size(393, 102)
            Me.txtMessage.TabIndex = 1
            Me.txtMessage.TabStop = False
            '
            'btnApplyChanges
            '
            Me.btnApplyChanges.Location = New System.Drawing.Point(39, 164)
            Me.btnApplyChanges.Name = "btnApplyChanges"
            Me.btnApplyChanges.Size = New System.Drawing.Size(126, 23)
            Me.btnApplyChanges.TabIndex = 2
            Me.btnApplyChanges.Text = "Apply Changes"
            Me.btnApplyChanges.UseVisualStyleBackColor = True
            '
            'btnDiscardChanges
            '
            Me.btnDiscardChanges.Location = New System.Drawing.Point(191, 164)
            Me.btnDiscardChanges.Name = "btnDiscardChanges"
            Me.btnDiscardChanges.Size = New System.Drawing.Size(126, 23)
            Me.btnDiscardChanges.TabIndex = 3
            Me.btnDiscardChanges.Text = "Discard Changes"
            Me.btnDiscardChanges.UseVisualStyleBackColor = True
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(346, 164)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(126, 23)
            Me.btnCancel.TabIndex = 4
            Me.btnCancel.Text = "Cancel"
            Me.btnCancel.UseVisualStyleBackColor = True
            '
            'frmUnappliedChanges
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
            Me.ClientSize = New System.Drawing.Size(499, 199)
            Me.ControlBox = False
            Me.Controls.Add(Me.btnCancel)
            Me.Controls.Add(Me.btnDiscardChanges)
            Me.Controls.Add(Me.btnApplyChanges)
            Me.Controls.Add(Me.txtMessage)
            Me.Controls.Add(Me.picCaution)
            Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.MaximumSize = New System.Drawing.Size(507, 226)
            Me.MinimumSize = New System.Drawing.Size(507, 226)
            Me.Name = "frmUnappliedChanges"
            Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Unapplied Changes"
            CType(Me.picCaution, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents picCaution As System.Windows.Forms.PictureBox
        Friend WithEvents txtMessage As System.Windows.Forms.TextBox
        Friend WithEvents btnApplyChanges As System.Windows.Forms.Button
        Friend WithEvents btnDiscardChanges As System.Windows.Forms.Button
        Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
