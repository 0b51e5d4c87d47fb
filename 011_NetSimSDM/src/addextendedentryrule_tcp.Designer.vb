<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addextendedentryrule_tcp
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
        Me.lblDestinationHeader = New System.Windows.Forms.Label()
        Me.lblSourceHeader = New System.Windows.Forms.Label()
        Me.cmbSourceOperator = New System.Windows.Forms.ComboBox()
        Me.lblSourceService = New System.Windows.Forms.Label()
        Me.cmbDestinationOperator = New System.Windows.Forms.ComboBox()
        Me.lblDestinationService = New System.Windows.Forms.Label()
        Me.UserControl_SunkenTable_Destination = New NetSimSDM.UserControl_SunkenTable()
        Me.UserControl_SunkenTable_Source = New NetSimSDM.UserControl_SunkenTable()
        Me.pnlSourceProtocol = New System.Windows.Forms.Panel()
        Me.pnlDestinationProtocol = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'lblDestinationHeader
        '
        Me.lblDestinationHeader.AutoSize = True
        Me.lblDestinationHeader.Location = New System.Drawing.Point(345, 2)
        Me.lblDestinationHeader.Name = "lblDestinationHeader"
        Me.lblDestinationHeader.Size = New System.Drawing.Size(95, 15)
        Me.lblDestinationHeader.TabIndex = 5
        Me.lblDestinationHeader.Text = "Destination Port"
        '
        'lblSourceHeader
        '
        Me.lblSourceHeader.AutoSize = True
        Me.lblSourceHeader.Location = New System.Drawing.Point(22, 2)
        Me.lblSourceHeader.Name = "lblSourceHeader"
        Me.lblSourceHeader.Size = New System.Drawing.Size(71, 15)
        Me.lblSourceHeader.TabIndex = 4
        Me.lblSourceHeader.Text = "Source Port"
        '
        'cmbSourceOperator
        '
        Me.cmbSourceOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSourceOperator.FormattingEnabled = True
        Me.cmbSourceOperator.Items.AddRange(New Object() {"=", "not=", ">", "<", "range"})
        Me.cmbSourceOperator.Location = New System.Drawing.Point(65, 32)
        Me.cmbSourceOperator.Name = "cmbSourceOperator"
        Me.cmbSourceOperator.Size = New System.Drawing.Size(74, 23)
        Me.cmbSourceOperator.TabIndex = 11
        '
        'lblSourceService
        '
        Me.lblSourceService.AutoSize = True
        Me.lblSourceService.Location = New System.Drawing.Point(12, 35)
        Me.lblSourceService.Name = "lblSourceService"
        Me.lblSourceService.Size = New System.Drawing.Size(47, 15)
        Me.lblSourceService.TabIndex = 10
        Me.lblSourceService.Text = "Service"
        '
        'cmbDestinationOperator
        '
        Me.cmbDestinationOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDestinationOperator.FormattingEnabled = True
        Me.cmbDestinationOperator.Items.AddRange(New Object() {"=", "not=", ">", "<", "range"})
        Me.cmbDestinationOperator.Location = New System.Drawing.Point(392, 32)
        Me.cmbDestinationOperator.Name = "cmbDestinationOperator"
        Me.cmbDestinationOperator.Size = New System.Drawing.Size(74, 23)
        Me.cmbDestinationOperator.TabIndex = 15
        '
        'lblDestinationService
        '
        Me.lblDestinationService.AutoSize = True
        Me.lblDestinationService.Location = New System.Drawing.Point(336, 35)
        Me.lblDestinationService.Name = "lblDestinationService"
        Me.lblDestinationService.Size = New System.Drawing.Size(47, 15)
        Me.lblDestinationService.TabIndex = 14
        Me.lblDestinationService.Text = "Service"
        '
        'UserControl_SunkenTable_Destination
        '
        Me.UserControl_SunkenTable_Destination.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_Destination.Location = New System.Drawing.Point(328, 8)
        Me.UserControl_SunkenTable_Destination.Name = "UserControl_SunkenTable_Destination"
        Me.UserControl_SunkenTable_Destination.Size = New System.Drawing.Size(305, 60)
        Me.UserControl_SunkenTable_Destination.TabIndex = 3
        '
        'UserControl_SunkenTable_Source
        '
        Me.UserControl_SunkenTable_Source.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_Source.Location = New System.Drawing.Point(3, 8)
        Me.UserControl_SunkenTable_Source.Name = "UserControl_SunkenTable_Source"
        Me.UserControl_SunkenTable_Source.Size = New System.Drawing.Size(305, 60)
        Me.UserControl_SunkenTable_Source.TabIndex = 2
        '
        'pnlSourceProtocol
        '
        Me.pnlSourceProtocol.Location = New System.Drawing.Point(146, 10)
        Me.pnlSourceProtocol.Name = "pnlSourceProtocol"
        Me.pnlSourceProtocol.Size = New System.Drawing.Size(160, 55)
        Me.pnlSourceProtocol.TabIndex = 16
        '
        'pnlDestinationProtocol
        '
        Me.pnlDestinationProtocol.Location = New System.Drawing.Point(472, 10)
        Me.pnlDestinationProtocol.Name = "pnlDestinationProtocol"
        Me.pnlDestinationProtocol.Size = New System.Drawing.Size(160, 55)
        Me.pnlDestinationProtocol.TabIndex = 17
        '
        'addextendedentryrule_tcp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.pnlDestinationProtocol)
        Me.Controls.Add(Me.pnlSourceProtocol)
        Me.Controls.Add(Me.cmbDestinationOperator)
        Me.Controls.Add(Me.lblDestinationService)
        Me.Controls.Add(Me.cmbSourceOperator)
        Me.Controls.Add(Me.lblSourceService)
        Me.Controls.Add(Me.lblDestinationHeader)
        Me.Controls.Add(Me.lblSourceHeader)
        Me.Controls.Add(Me.UserControl_SunkenTable_Destination)
        Me.Controls.Add(Me.UserControl_SunkenTable_Source)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "addextendedentryrule_tcp"
        Me.Size = New System.Drawing.Size(636, 71)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserControl_SunkenTable_Destination As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents UserControl_SunkenTable_Source As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents lblDestinationHeader As System.Windows.Forms.Label
    Friend WithEvents lblSourceHeader As System.Windows.Forms.Label
    Friend WithEvents cmbSourceOperator As System.Windows.Forms.ComboBox
    Friend WithEvents lblSourceService As System.Windows.Forms.Label
    Friend WithEvents cmbDestinationOperator As System.Windows.Forms.ComboBox
    Friend WithEvents lblDestinationService As System.Windows.Forms.Label
    Friend WithEvents pnlSourceProtocol As System.Windows.Forms.Panel
    Friend WithEvents pnlDestinationProtocol As System.Windows.Forms.Panel

End Class
