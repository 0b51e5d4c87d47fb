Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInspectionRuleEdit_MaxData
    Inherits NetSimSDM.Configure.FirewallAndAcl.AppSec.frmInspectionRuleEdit

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMaxData = New System.Windows.Forms.Label
        Me.txtMaxData = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblMaxData
        '
        Me.lblMaxData.AutoSize = True
        Me.lblMaxData.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxData.Location = New System.Drawing.Point(30, 146)
        Me.lblMaxData.Name = "lblMaxData"
        Me.lblMaxData.Size = New System.Drawing.Size(58, 15)
        Me.lblMaxData.TabIndex = 10
        Me.lblMaxData.Text = "Max data:"
        '
        'txtMaxData
        '
        Me.txtMaxData.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxData.Location = New System.Drawing.Point(198, 143)
        Me.txtMaxData.Name = "txtMaxData"
        Me.txtMaxData.Size = New System.Drawing.Size(142, 21)
        Me.txtMaxData.TabIndex = 11
        '
        'frmInspectionRuleEdit_MaxData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(379, 261)
        Me.Controls.Add(Me.txtMaxData)
        Me.Controls.Add(Me.lblMaxData)
        Me.Name = "frmInspectionRuleEdit_MaxData"
        Me.Controls.SetChildIndex(Me.UserControl_SunkenTable1, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnHelp, 0)
        Me.Controls.SetChildIndex(Me.lblAlert, 0)
        Me.Controls.SetChildIndex(Me.lblTimeout, 0)
        Me.Controls.SetChildIndex(Me.lblAudit, 0)
        Me.Controls.SetChildIndex(Me.cmbAlert, 0)
        Me.Controls.SetChildIndex(Me.cmbAudit, 0)
        Me.Controls.SetChildIndex(Me.txtTimeout, 0)
        Me.Controls.SetChildIndex(Me.lblMaxData, 0)
        Me.Controls.SetChildIndex(Me.txtMaxData, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMaxData As System.Windows.Forms.Label
    Friend WithEvents txtMaxData As System.Windows.Forms.TextBox
End Class
End Namespace
