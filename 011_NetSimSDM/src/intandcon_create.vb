''' <summary>
''' Shows a description and picture in one shared label and picture box for the chosen connection
''' kind: LAN, Ethernet WAN/PPPoE or serial. LAN is selected on load, and each radio change runs one
''' loader that overwrites both controls.
''' </summary>
Public Class intandcon_create

#Region " Properties "


#End Region

#Region " Methods "

    Private Sub intandcon_create_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadControl()
    End Sub

    ''' <summary>
    ''' Dispatch is by the sender's Name, so any sender other than the LAN or PPPoE button falls to
    ''' the serial branch.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_Lan.CheckedChanged, RadioButton_PPPoE.CheckedChanged, RadioButton_Serial.CheckedChanged
        Dim Rad As RadioButton = DirectCast(sender, RadioButton)
        
        If Rad.Name = RadioButton_Lan.Name Then
            LoadLanType()
        ElseIf Rad.Name = RadioButton_PPPoE.Name Then
            LoadPPPType()
        Else
            LoadSerialType()
        End If


    End Sub
#End Region

#Region " Functions "

    Private Sub LoadControl()

        ' If the button was already checked no CheckedChanged fires, so LoadLanType is also called
        ' directly to fill the controls either way.
        RadioButton_Lan.Checked = True
        LoadLanType()

    End Sub

    Private Sub LoadLanType()
        Label_Information.Text = "Configure Ethernet LAN interface for straight routing and 802.1q trunking."
        PictureBox_ConnectionType.Image = My.Resources.Resources.intandcon_lan
    End Sub

    Private Sub LoadPPPType()
        Label_Information.Text = "You can configure an Ethernet WAN interface for PPPoE or unencapsulated routing. Click Create New Connection to start."
        PictureBox_ConnectionType.Image = My.Resources.Resources.intandcon_dslcon
    End Sub

    Private Sub LoadSerialType()
        Label_Information.Text = "You can configure a serial interface for HDLC, PPP or Frame Relay. Click Create New Connection to start."
        PictureBox_ConnectionType.Image = My.Resources.Resources.intandcon_serial
    End Sub
#End Region


End Class
