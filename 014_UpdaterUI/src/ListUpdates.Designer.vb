<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ListUpdates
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
        Me.grpboxListUpdates = New System.Windows.Forms.GroupBox
        Me.lblUpdatesMessage = New System.Windows.Forms.Label
        Me.trvwListUpdates = New System.Windows.Forms.TreeView
        Me.grpboxListUpdates.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpboxListUpdates
        '
        Me.grpboxListUpdates.Controls.Add(Me.lblUpdatesMessage)
        Me.grpboxListUpdates.Controls.Add(Me.trvwListUpdates)
        Me.grpboxListUpdates.Location = New System.Drawing.Point(5, 3)
        Me.grpboxListUpdates.Name = "grpboxListUpdates"
        Me.grpboxListUpdates.Size = New System.Drawing.Size(394, 494)
        Me.grpboxListUpdates.TabIndex = 2
        Me.grpboxListUpdates.TabStop = False
        Me.grpboxListUpdates.Text = "Updates Available"
        '
        'lblUpdatesMessage
        '
        Me.lblUpdatesMessage.AutoSize = True
        Me.lblUpdatesMessage.Location = New System.Drawing.Point(6, 16)
        Me.lblUpdatesMessage.Name = "lblUpdatesMessage"
        Me.lblUpdatesMessage.Size = New System.Drawing.Size(0, 13)
        Me.lblUpdatesMessage.TabIndex = 3
        '
        'trvwListUpdates
        '
        Me.trvwListUpdates.Location = New System.Drawing.Point(7, 53)
        Me.trvwListUpdates.Name = "trvwListUpdates"
        Me.trvwListUpdates.Size = New System.Drawing.Size(379, 435)
        Me.trvwListUpdates.TabIndex = 2
        '
        'ListUpdates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpboxListUpdates)
        Me.Name = "ListUpdates"
        Me.Size = New System.Drawing.Size(400, 500)
        Me.grpboxListUpdates.ResumeLayout(False)
        Me.grpboxListUpdates.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpboxListUpdates As System.Windows.Forms.GroupBox
    Friend WithEvents lblUpdatesMessage As System.Windows.Forms.Label
    Friend WithEvents trvwListUpdates As System.Windows.Forms.TreeView

End Class
