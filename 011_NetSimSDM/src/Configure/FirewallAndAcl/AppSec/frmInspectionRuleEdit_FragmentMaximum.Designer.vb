Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInspectionRuleEdit_FragmentMaximum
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInspectionRuleEdit_FragmentMaximum))
        Me.UserControl_SunkenTable1 = New UserControl_SunkenTable
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblFragmentMaximum = New System.Windows.Forms.Label
        Me.txtFragmentMaximum = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'UserControl_SunkenTable1
        '
        Me.UserControl_SunkenTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable1.Location = New System.Drawing.Point(12, 12)
        Me.UserControl_SunkenTable1.Name = "UserControl_SunkenTable1"
        Me.UserControl_SunkenTable1.Size = New System.Drawing.Size(355, 197)
        Me.UserControl_SunkenTable1.TabIndex = 1
        '
        'btnHelp
        '
        Me.btnHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(234, 226)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 6
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(153, 226)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(72, 226)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblFragmentMaximum
        '
        Me.lblFragmentMaximum.AutoSize = True
        Me.lblFragmentMaximum.Location = New System.Drawing.Point(26, 32)
        Me.lblFragmentMaximum.Name = "lblFragmentMaximum"
        Me.lblFragmentMaximum.Size = New System.Drawing.Size(121, 15)
        Me.lblFragmentMaximum.TabIndex = 7
        Me.lblFragmentMaximum.Text = "Fragment maximum:"
        '
        'txtFragmentMaximum
        '
        Me.txtFragmentMaximum.Location = New System.Drawing.Point(173, 29)
        Me.txtFragmentMaximum.Name = "txtFragmentMaximum"
        Me.txtFragmentMaximum.Size = New System.Drawing.Size(180, 21)
        Me.txtFragmentMaximum.TabIndex = 8
        '
        'frmInspectionRuleEdit_FragmentMaximum
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(379, 261)
        Me.Controls.Add(Me.txtFragmentMaximum)
        Me.Controls.Add(Me.lblFragmentMaximum)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.UserControl_SunkenTable1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(387, 288)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(387, 288)
        Me.Name = "frmInspectionRuleEdit_FragmentMaximum"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Inspection Rule"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents UserControl_SunkenTable1 As UserControl_SunkenTable
    Public WithEvents btnHelp As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblFragmentMaximum As System.Windows.Forms.Label
    Friend WithEvents txtFragmentMaximum As System.Windows.Forms.TextBox
End Class
End Namespace
