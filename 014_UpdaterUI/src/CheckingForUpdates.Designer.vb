<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckingForUpdates
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides Dispose to clean up the component list.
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
        Me.grpBoxCheckingForUpdates = New System.Windows.Forms.GroupBox()
        Me.prgBarCheckForUpdates = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpBoxCheckingForUpdates.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBoxCheckingForUpdates
        '
        Me.grpBoxCheckingForUpdates.Controls.Add(Me.prgBarCheckForUpdates)
        Me.grpBoxCheckingForUpdates.Controls.Add(Me.Label1)
        Me.grpBoxCheckingForUpdates.Location = New System.Drawing.Point(3, 3)
        Me.grpBoxCheckingForUpdates.Name = "grpBoxCheckingForUpdates"
        Me.grpBoxCheckingForUpdates.Size = New System.Drawing.Size(397, 494)
        Me.grpBoxCheckingForUpdates.TabIndex = 0
        Me.grpBoxCheckingForUpdates.TabStop = False
        Me.grpBoxCheckingForUpdates.Text = "Checking for Updates"
        '
        'prgBarCheckForUpdates
        '
        Me.prgBarCheckForUpdates.Location = New System.Drawing.Point(37, 233)
        Me.prgBarCheckForUpdates.Name = "prgBarCheckForUpdates"
        Me.prgBarCheckForUpdates.Size = New System.Drawing.Size(325, 23)
        Me.prgBarCheckForUpdates.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.prgBarCheckForUpdates.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "lblCheckUpdateStatus"
        '
        'CheckingForUpdates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpBoxCheckingForUpdates)
        Me.Name = "CheckingForUpdates"
        Me.Size = New System.Drawing.Size(400, 500)
        Me.grpBoxCheckingForUpdates.ResumeLayout(False)
        Me.grpBoxCheckingForUpdates.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpBoxCheckingForUpdates As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents prgBarCheckForUpdates As System.Windows.Forms.ProgressBar

End Class
