<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vpn_transformset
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button_Add = New System.Windows.Forms.Button
        Me.Button_Edit = New System.Windows.Forms.Button
        Me.Button_Delete = New System.Windows.Forms.Button
        Me.DgV_TransformSets1 = New NetSimSDM.DGV_TransformSets
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Transform Set"
        '
        'Button_Add
        '
        Me.Button_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Add.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Add.FlatAppearance.BorderSize = 0
        Me.Button_Add.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Add.Location = New System.Drawing.Point(400, 6)
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.Size = New System.Drawing.Size(55, 23)
        Me.Button_Add.TabIndex = 1
        Me.Button_Add.Text = "Add..."
        Me.Button_Add.UseVisualStyleBackColor = False
        '
        'Button_Edit
        '
        Me.Button_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Edit.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Edit.FlatAppearance.BorderSize = 0
        Me.Button_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Edit.Location = New System.Drawing.Point(461, 6)
        Me.Button_Edit.Name = "Button_Edit"
        Me.Button_Edit.Size = New System.Drawing.Size(55, 23)
        Me.Button_Edit.TabIndex = 2
        Me.Button_Edit.Text = "Edit..."
        Me.Button_Edit.UseVisualStyleBackColor = False
        '
        'Button_Delete
        '
        Me.Button_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Delete.FlatAppearance.BorderSize = 0
        Me.Button_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Delete.Location = New System.Drawing.Point(522, 6)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(55, 23)
        Me.Button_Delete.TabIndex = 3
        Me.Button_Delete.Text = "Delete"
        Me.Button_Delete.UseVisualStyleBackColor = False
        '
        'DgV_TransformSets1
        '
        Me.DgV_TransformSets1.AddButton = Me.Button_Add
        Me.DgV_TransformSets1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgV_TransformSets1.DeleteButton = Me.Button_Delete
        Me.DgV_TransformSets1.EditButton = Me.Button_Edit
        Me.DgV_TransformSets1.Location = New System.Drawing.Point(5, 39)
        Me.DgV_TransformSets1.Name = "DgV_TransformSets1"
        Me.DgV_TransformSets1.Size = New System.Drawing.Size(570, 539)
        Me.DgV_TransformSets1.TabIndex = 4
        Me.DgV_TransformSets1.TSetCollection = Nothing
        '
        'vpn_transformset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.DgV_TransformSets1)
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.Button_Edit)
        Me.Controls.Add(Me.Button_Add)
        Me.Controls.Add(Me.Label1)
        Me.Name = "vpn_transformset"
        Me.Size = New System.Drawing.Size(580, 583)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Add As System.Windows.Forms.Button
    Friend WithEvents Button_Edit As System.Windows.Forms.Button
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents DgV_TransformSets1 As NetSimSDM.DGV_TransformSets

End Class
