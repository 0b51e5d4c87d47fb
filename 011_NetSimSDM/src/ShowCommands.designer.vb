<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowCommands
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
        Me.lblShow = New System.Windows.Forms.Label
        Me.boxCommandList = New System.Windows.Forms.ComboBox
        Me.btnShow = New System.Windows.Forms.Button
        Me.txtShow = New System.Windows.Forms.TextBox
        Me.btnSaveToFile = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblShow
        '
        Me.lblShow.AutoSize = True
        Me.lblShow.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShow.Location = New System.Drawing.Point(22, 23)
        Me.lblShow.Name = "lblShow"
        Me.lblShow.Size = New System.Drawing.Size(195, 15)
        Me.lblShow.TabIndex = 0
        Me.lblShow.Text = "Select a command and click Show"
        '
        'boxCommandList
        '
        Me.boxCommandList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boxCommandList.FormattingEnabled = True
        Me.boxCommandList.Location = New System.Drawing.Point(25, 51)
        Me.boxCommandList.Name = "boxCommandList"
        Me.boxCommandList.Size = New System.Drawing.Size(364, 23)
        Me.boxCommandList.TabIndex = 1
        '
        'btnShow
        '
        Me.btnShow.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShow.Location = New System.Drawing.Point(405, 49)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(75, 23)
        Me.btnShow.TabIndex = 2
        Me.btnShow.Text = "Show"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'txtShow
        '
        Me.txtShow.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShow.Location = New System.Drawing.Point(25, 111)
        Me.txtShow.Multiline = True
        Me.txtShow.Name = "txtShow"
        Me.txtShow.ReadOnly = True
        Me.txtShow.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtShow.Size = New System.Drawing.Size(455, 301)
        Me.txtShow.TabIndex = 3
        '
        'btnSaveToFile
        '
        Me.btnSaveToFile.Enabled = False
        Me.btnSaveToFile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveToFile.Location = New System.Drawing.Point(163, 431)
        Me.btnSaveToFile.Name = "btnSaveToFile"
        Me.btnSaveToFile.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveToFile.TabIndex = 4
        Me.btnSaveToFile.Text = "Save to file"
        Me.btnSaveToFile.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(266, 431)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ShowCommands
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 473)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSaveToFile)
        Me.Controls.Add(Me.txtShow)
        Me.Controls.Add(Me.btnShow)
        Me.Controls.Add(Me.boxCommandList)
        Me.Controls.Add(Me.lblShow)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(531, 500)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(531, 500)
        Me.Name = "ShowCommands"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ShowCommands"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblShow As System.Windows.Forms.Label
    Friend WithEvents boxCommandList As System.Windows.Forms.ComboBox
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents txtShow As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveToFile As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
