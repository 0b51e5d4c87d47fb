Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInspectionRuleEdit_RouterTraffic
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
        Me.lblRouterTraffic = New System.Windows.Forms.Label
        Me.chkRouterTraffic = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'UserControl_SunkenTable1
        '
        Me.UserControl_SunkenTable1.Location = New System.Drawing.Point(12, 12)
        '
        'lblRouterTraffic
        '
        Me.lblRouterTraffic.AutoSize = True
        Me.lblRouterTraffic.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRouterTraffic.Location = New System.Drawing.Point(30, 142)
        Me.lblRouterTraffic.Name = "lblRouterTraffic"
        Me.lblRouterTraffic.Size = New System.Drawing.Size(79, 15)
        Me.lblRouterTraffic.TabIndex = 10
        Me.lblRouterTraffic.Text = "Router traffic:"
        '
        'chkRouterTraffic
        '
        Me.chkRouterTraffic.AutoSize = True
        Me.chkRouterTraffic.Location = New System.Drawing.Point(198, 143)
        Me.chkRouterTraffic.Name = "chkRouterTraffic"
        Me.chkRouterTraffic.Size = New System.Drawing.Size(15, 14)
        Me.chkRouterTraffic.TabIndex = 11
        Me.chkRouterTraffic.UseVisualStyleBackColor = True
        '
        'frmInspectionRuleEdit_RouterTraffic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(379, 261)
        Me.Controls.Add(Me.lblRouterTraffic)
        Me.Controls.Add(Me.chkRouterTraffic)
        Me.Name = "frmInspectionRuleEdit_RouterTraffic"
        Me.Controls.SetChildIndex(Me.UserControl_SunkenTable1, 0)
        Me.Controls.SetChildIndex(Me.chkRouterTraffic, 0)
        Me.Controls.SetChildIndex(Me.lblRouterTraffic, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnHelp, 0)
        Me.Controls.SetChildIndex(Me.lblAlert, 0)
        Me.Controls.SetChildIndex(Me.lblTimeout, 0)
        Me.Controls.SetChildIndex(Me.lblAudit, 0)
        Me.Controls.SetChildIndex(Me.cmbAlert, 0)
        Me.Controls.SetChildIndex(Me.cmbAudit, 0)
        Me.Controls.SetChildIndex(Me.txtTimeout, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRouterTraffic As System.Windows.Forms.Label
    Friend WithEvents chkRouterTraffic As System.Windows.Forms.CheckBox
End Class
End Namespace
