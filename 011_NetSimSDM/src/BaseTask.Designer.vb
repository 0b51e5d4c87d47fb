<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseTask
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TaskPicture = New System.Windows.Forms.PictureBox
        Me.TaskLabel = New System.Windows.Forms.Label
        CType(Me.TaskPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TaskPicture
        '
        Me.TaskPicture.Location = New System.Drawing.Point(4, 1)
        Me.TaskPicture.Name = "TaskPicture"
        Me.TaskPicture.Size = New System.Drawing.Size(18, 18)
        Me.TaskPicture.TabIndex = 0
        Me.TaskPicture.TabStop = False
        '
        'TaskLabel
        '
        Me.TaskLabel.AutoSize = True
        Me.TaskLabel.BackColor = System.Drawing.Color.Transparent
        Me.TaskLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaskLabel.ForeColor = System.Drawing.Color.White
        Me.TaskLabel.Location = New System.Drawing.Point(26, 1)
        Me.TaskLabel.Name = "TaskLabel"
        Me.TaskLabel.Size = New System.Drawing.Size(90, 18)
        Me.TaskLabel.TabIndex = 1
        Me.TaskLabel.Text = "Task Label"
        '
        'BaseTask
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Gray
        Me.Controls.Add(Me.TaskLabel)
        Me.Controls.Add(Me.TaskPicture)
        Me.Name = "BaseTask"
        Me.Padding = New System.Windows.Forms.Padding(0, 20, 0, 0)
        Me.Size = New System.Drawing.Size(781, 616)
        CType(Me.TaskPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TaskPicture As System.Windows.Forms.PictureBox
    Friend WithEvents TaskLabel As System.Windows.Forms.Label

End Class
