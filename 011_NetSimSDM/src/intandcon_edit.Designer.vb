<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class intandcon_edit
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button_Add = New System.Windows.Forms.Button
        Me.Button_Edit = New System.Windows.Forms.Button
        Me.Button_Delete = New System.Windows.Forms.Button
        Me.Button_Summary = New System.Windows.Forms.Button
        Me.Button_Details = New System.Windows.Forms.Button
        Me.Button_ChangeStatus = New System.Windows.Forms.Button
        Me.Button_TestConnection = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label_InterfaceName = New System.Windows.Forms.Label
        Me.DgV_InterfaceList1 = New NetSimSDM.DGV_InterfaceList
        Me.DgV_InterfaceDetails1 = New NetSimSDM.DGV_InterfaceDetails
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Interface List"
        '
        'Button_Add
        '
        Me.Button_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Add.BackgroundImage = My.Resources.Resources.intandcon_add_norm
        Me.Button_Add.Enabled = False
        Me.Button_Add.FlatAppearance.BorderSize = 0
        Me.Button_Add.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Add.Location = New System.Drawing.Point(232, 11)
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.Size = New System.Drawing.Size(57, 23)
        Me.Button_Add.TabIndex = 3
        Me.Button_Add.UseVisualStyleBackColor = True
        '
        'Button_Edit
        '
        Me.Button_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Edit.BackgroundImage = My.Resources.Resources.intandcon_edit_norm
        Me.Button_Edit.Enabled = False
        Me.Button_Edit.FlatAppearance.BorderSize = 0
        Me.Button_Edit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Edit.Location = New System.Drawing.Point(295, 11)
        Me.Button_Edit.Name = "Button_Edit"
        Me.Button_Edit.Size = New System.Drawing.Size(49, 23)
        Me.Button_Edit.TabIndex = 4
        Me.Button_Edit.UseVisualStyleBackColor = True
        '
        'Button_Delete
        '
        Me.Button_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Delete.BackgroundImage = My.Resources.Resources.intandcon_delete_norm
        Me.Button_Delete.Enabled = False
        Me.Button_Delete.FlatAppearance.BorderSize = 0
        Me.Button_Delete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Delete.Location = New System.Drawing.Point(350, 11)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(62, 23)
        Me.Button_Delete.TabIndex = 5
        Me.Button_Delete.UseVisualStyleBackColor = True
        '
        'Button_Summary
        '
        Me.Button_Summary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Summary.BackgroundImage = My.Resources.Resources.intandcon_summary_norm
        Me.Button_Summary.FlatAppearance.BorderSize = 0
        Me.Button_Summary.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Summary.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Summary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Summary.Location = New System.Drawing.Point(418, 11)
        Me.Button_Summary.Name = "Button_Summary"
        Me.Button_Summary.Size = New System.Drawing.Size(77, 23)
        Me.Button_Summary.TabIndex = 6
        Me.Button_Summary.UseVisualStyleBackColor = True
        '
        'Button_Details
        '
        Me.Button_Details.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Details.BackgroundImage = My.Resources.Resources.intandcon_details_down
        Me.Button_Details.FlatAppearance.BorderSize = 0
        Me.Button_Details.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Details.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Details.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Details.Location = New System.Drawing.Point(501, 11)
        Me.Button_Details.Name = "Button_Details"
        Me.Button_Details.Size = New System.Drawing.Size(66, 23)
        Me.Button_Details.TabIndex = 7
        Me.Button_Details.UseVisualStyleBackColor = True
        '
        'Button_ChangeStatus
        '
        Me.Button_ChangeStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_ChangeStatus.BackgroundImage = My.Resources.Resources.intandcon_disable_norm
        Me.Button_ChangeStatus.FlatAppearance.BorderSize = 0
        Me.Button_ChangeStatus.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_ChangeStatus.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_ChangeStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ChangeStatus.Location = New System.Drawing.Point(573, 11)
        Me.Button_ChangeStatus.Name = "Button_ChangeStatus"
        Me.Button_ChangeStatus.Size = New System.Drawing.Size(61, 23)
        Me.Button_ChangeStatus.TabIndex = 8
        Me.Button_ChangeStatus.UseVisualStyleBackColor = True
        '
        'Button_TestConnection
        '
        Me.Button_TestConnection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_TestConnection.BackgroundImage = My.Resources.Resources.intandcon_testconnection_norm
        Me.Button_TestConnection.Enabled = False
        Me.Button_TestConnection.FlatAppearance.BorderSize = 0
        Me.Button_TestConnection.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_TestConnection.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_TestConnection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_TestConnection.Location = New System.Drawing.Point(640, 11)
        Me.Button_TestConnection.Name = "Button_TestConnection"
        Me.Button_TestConnection.Size = New System.Drawing.Size(107, 23)
        Me.Button_TestConnection.TabIndex = 9
        Me.Button_TestConnection.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 43)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DgV_InterfaceDetails1)
        Me.SplitContainer1.Size = New System.Drawing.Size(738, 497)
        Me.SplitContainer1.SplitterDistance = 248
        Me.SplitContainer1.TabIndex = 10
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DgV_InterfaceList1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer2.Size = New System.Drawing.Size(738, 248)
        Me.SplitContainer2.SplitterDistance = 205
        Me.SplitContainer2.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label_InterfaceName)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(738, 39)
        Me.Panel1.TabIndex = 1
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = My.Resources.Resources.reddown
        Me.PictureBox2.Location = New System.Drawing.Point(587, 11)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 6
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.greenup
        Me.PictureBox1.Location = New System.Drawing.Point(434, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(450, 11)
        Me.Label5.Margin = New System.Windows.Forms.Padding(15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Administratively Up"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(603, 11)
        Me.Label3.Margin = New System.Windows.Forms.Padding(15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Administratively Down"
        '
        'Label_InterfaceName
        '
        Me.Label_InterfaceName.AutoSize = True
        Me.Label_InterfaceName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_InterfaceName.Location = New System.Drawing.Point(15, 11)
        Me.Label_InterfaceName.Margin = New System.Windows.Forms.Padding(15)
        Me.Label_InterfaceName.Name = "Label_InterfaceName"
        Me.Label_InterfaceName.Size = New System.Drawing.Size(132, 15)
        Me.Label_InterfaceName.TabIndex = 2
        Me.Label_InterfaceName.Text = "Details about Interface:"
        '
        'DgV_InterfaceList1
        '
        Me.DgV_InterfaceList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgV_InterfaceList1.InterfaceList = Nothing
        Me.DgV_InterfaceList1.Location = New System.Drawing.Point(0, 0)
        Me.DgV_InterfaceList1.Name = "DgV_InterfaceList1"
        Me.DgV_InterfaceList1.Size = New System.Drawing.Size(738, 205)
        Me.DgV_InterfaceList1.TabIndex = 2
        '
        'DgV_InterfaceDetails1
        '
        Me.DgV_InterfaceDetails1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgV_InterfaceDetails1.InterfaceToLoad = Nothing
        Me.DgV_InterfaceDetails1.Location = New System.Drawing.Point(0, 0)
        Me.DgV_InterfaceDetails1.Name = "DgV_InterfaceDetails1"
        Me.DgV_InterfaceDetails1.Size = New System.Drawing.Size(738, 245)
        Me.DgV_InterfaceDetails1.TabIndex = 2
        Me.DgV_InterfaceDetails1.UseCustomList = False
        '
        'intandcon_edit
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Button_TestConnection)
        Me.Controls.Add(Me.Button_ChangeStatus)
        Me.Controls.Add(Me.Button_Details)
        Me.Controls.Add(Me.Button_Summary)
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.Button_Edit)
        Me.Controls.Add(Me.Button_Add)
        Me.Controls.Add(Me.Label2)
        Me.Name = "intandcon_edit"
        Me.Size = New System.Drawing.Size(763, 552)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_Add As System.Windows.Forms.Button
    Friend WithEvents Button_Edit As System.Windows.Forms.Button
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents Button_Summary As System.Windows.Forms.Button
    Friend WithEvents Button_Details As System.Windows.Forms.Button
    Friend WithEvents Button_ChangeStatus As System.Windows.Forms.Button
    Friend WithEvents Button_TestConnection As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents DgV_InterfaceList1 As NetSimSDM.DGV_InterfaceList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_InterfaceName As System.Windows.Forms.Label
    Friend WithEvents DgV_InterfaceDetails1 As NetSimSDM.DGV_InterfaceDetails

End Class
