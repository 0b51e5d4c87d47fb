<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdates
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
        Me.ctrlProxy = New UpdaterUI.ProxyControl()
        Me.ctrlListUpdates = New UpdaterUI.ListUpdates()
        Me.ctrlDownloadUpdates = New UpdaterUI.DownloadUpdates()
        Me.ctrlCheckingForUpdates = New UpdaterUI.CheckingForUpdates()
        Me.ctrlActivationCredentials = New UpdaterUI.ActivationCredentials()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ctrlProxy
        '
        Me.ctrlProxy.Location = New System.Drawing.Point(0, 6)
        Me.ctrlProxy.Name = "ctrlProxy"
        Me.ctrlProxy.Size = New System.Drawing.Size(400, 253)
        Me.ctrlProxy.TabIndex = 4
        '
        'ctrlListUpdates
        '
        Me.ctrlListUpdates.ApplicationUpdater = Nothing
        Me.ctrlListUpdates.CommandUpdater = Nothing
        Me.ctrlListUpdates.LabUpdater = Nothing
        Me.ctrlListUpdates.Location = New System.Drawing.Point(204, 2)
        Me.ctrlListUpdates.Name = "ctrlListUpdates"
        Me.ctrlListUpdates.Size = New System.Drawing.Size(400, 500)
        Me.ctrlListUpdates.TabIndex = 3
        '
        'ctrlDownloadUpdates
        '
        Me.ctrlDownloadUpdates.ApplicationUpdater = Nothing
        Me.ctrlDownloadUpdates.CommandUpdater = Nothing
        Me.ctrlDownloadUpdates.LabUpdater = Nothing
        Me.ctrlDownloadUpdates.Location = New System.Drawing.Point(253, 2)
        Me.ctrlDownloadUpdates.Name = "ctrlDownloadUpdates"
        Me.ctrlDownloadUpdates.Size = New System.Drawing.Size(400, 500)
        Me.ctrlDownloadUpdates.TabIndex = 2
        '
        'ctrlCheckingForUpdates
        '
        Me.ctrlCheckingForUpdates.ApplicationUpdater = Nothing
        Me.ctrlCheckingForUpdates.CommandUpdater = Nothing
        Me.ctrlCheckingForUpdates.LabUpdater = Nothing
        Me.ctrlCheckingForUpdates.Location = New System.Drawing.Point(177, 2)
        Me.ctrlCheckingForUpdates.Name = "ctrlCheckingForUpdates"
        Me.ctrlCheckingForUpdates.Size = New System.Drawing.Size(400, 500)
        Me.ctrlCheckingForUpdates.TabIndex = 1
        '
        'ctrlActivationCredentials
        '
        Me.ctrlActivationCredentials.Location = New System.Drawing.Point(4, 265)
        Me.ctrlActivationCredentials.Name = "ctrlActivationCredentials"
        Me.ctrlActivationCredentials.Size = New System.Drawing.Size(396, 249)
        Me.ctrlActivationCredentials.TabIndex = 5
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(304, 520)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(96, 34)
        Me.btnNext.TabIndex = 6
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'frmUpdates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(403, 566)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.ctrlActivationCredentials)
        Me.Controls.Add(Me.ctrlProxy)
        Me.Controls.Add(Me.ctrlListUpdates)
        Me.Controls.Add(Me.ctrlDownloadUpdates)
        Me.Controls.Add(Me.ctrlCheckingForUpdates)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmUpdates"
        Me.Text = "Netsim Updates"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNextStep As System.Windows.Forms.Button
    Friend WithEvents ctrlCheckingForUpdates As CheckingForUpdates
    Friend WithEvents ctrlDownloadUpdates As DownloadUpdates
    Friend WithEvents ctrlListUpdates As ListUpdates
    Friend WithEvents ctrlProxy As ProxyControl
    Friend WithEvents ctrlActivationCredentials As ActivationCredentials
    Friend WithEvents btnNext As System.Windows.Forms.Button

End Class
