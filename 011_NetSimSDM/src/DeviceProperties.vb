' Edits a router's host name, domain name, message of the day and enable secret through a form
' with two tabbed user controls. Load copies the router's current values into the Shared fields.
' Ok builds a list of CLI commands from those fields with BuildOutput and hands that list to
' Delivery. ChangeMyRouter is passed to Delivery as a callback and writes the same fields back
' onto SDMRouter.
Imports SDMClasses

Public Class DeviceProperties
    Implements IDelivery

    ''' <summary>
    ''' The control chosen by the tab buttons, which LoadControl is then given.
    ''' </summary>
    Dim CurrentUC As UserControl
    Dim MyUserControls As New List(Of UserControl)
    Dim ConfigDevice As New addtasks_device
    Dim ConfigPassword As New addtasks_pw
    Dim LiveRouter As Router

    ''' <summary>
    ''' These fields are Shared, so every open instance of this form reads and writes the same
    ''' values.
    ''' </summary>
    Public Shared HostName As String
    Public Shared DeviceName As String
    Public Shared MessageOTDay As String
    Public Shared NewPassword As String
    Public Shared ReNewPassword As String

    Public GlobalCommandList As List(Of String)

    Private Sub DeviceProperties_Load(ByVal SENDER As Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles MyBase.Load
        Me.Icon = My.Resources.netsim
        ' BuildOutput compares the edited values against LiveRouter, while LoadRealData and
        ' ChangeMyRouter work on SDMRouter directly.
        LiveRouter = SDMRouter
        ' The fields must be filled before the controls are loaded.
        LoadRealData()
        MyUserControls.Add(ConfigDevice)
        MyUserControls.Add(ConfigPassword)
        AddNewControls(MyUserControls, Panel6, 0, 0)
        CurrentUC = ConfigDevice
        LoadControl(CurrentUC)
        ' --------------------------------------
        ' Adds all of the user controls to the
        ' proper panel.
        ' --------------------------------------

    End Sub

    Private Sub Button_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseClick, Button5.MouseClick
        ' --------------------------------------
        ' Sets all buttons to the up state
        ' --------------------------------------
        Button4.BackgroundImage = My.Resources.addtasks_device_up
        Button5.BackgroundImage = My.Resources.addtasks_pw_up

        ' --------------------------------------
        ' Brings the correct User Control to the
        ' front
        ' --------------------------------------
        Select Case CType(sender, Button).Name

            Case "Button4"
                ConfigPassword.Visible = False
                Button4.BackgroundImage = My.Resources.addtasks_device_down
                CurrentUC = ConfigDevice

            Case Else
                ConfigDevice.Visible = False
                Button5.BackgroundImage = My.Resources.addtasks_pw_down
                CurrentUC = ConfigPassword

        End Select
        LoadControl(CurrentUC)
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub LoadRealData() Implements IDelivery.LoadRealData
        HostName = SDMRouter.Hostname
        DeviceName = SDMRouter.DomainName
        MessageOTDay = SDMRouter.MOTD
        ' Both password fields start empty, so BuildOutput adds no enable secret line unless the
        ' user types one.
        NewPassword = ""
        ReNewPassword = ""

        ' --------------------------------------
        ' Passwords not included at this point
        ' --------------------------------------
    End Sub

    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' A fresh list on each click keeps commands from an earlier Ok out of the new output.
        GlobalCommandList = New List(Of String)
        GlobalCommandList.Clear()
        If BuildOutput() Then
            ' ChangeMyRouter is passed rather than called, so the router changes only if Delivery
            ' invokes it.
            Delivery.ShowConfiguration(AddressOf ChangeMyRouter, GlobalCommandList)
        End If

    End Sub


    Public Function BuildOutput() As Boolean Implements IDelivery.BuildOutput
        ' A command is added only for a value that differs from the router. For example, HostName
        ' "R2" against "R1" adds "hostname R2".
        If LiveRouter.Hostname <> HostName Then GlobalCommandList.Add("hostname " & HostName)
        If LiveRouter.DomainName <> DeviceName Then GlobalCommandList.Add("ip domain " & DeviceName)
        ' Message Welcome becomes: banner motd ~Welcome~
        If LiveRouter.MOTD <> MessageOTDay Then GlobalCommandList.Add("banner motd ~" & MessageOTDay & "~")
        If NewPassword <> ReNewPassword Then
            MsgBox("The passwords you entered do not match.")
            ' This leaves without reaching Return True, so the result is False and Ok_Click does
            ' not call Delivery.
            Exit Function
        Else
            ' Nothing is added for an empty password or one equal to the current secret. Any other
            ' password is wrapped in the [Key] and [/Key] tags.
            If NewPassword <> "" And NewPassword <> LiveRouter.EnableSecret Then GlobalCommandList.Add("enable secret [Key]" & NewPassword & "[/Key]")

        End If
        Return True
    End Function

    Public Function ChangeMyRouter() As Boolean Implements IDelivery.ChangeMyRouter
        SDMRouter.Hostname = HostName
        SDMRouter.DomainName = DeviceName
        ' Uses the same ~ delimiter as the banner motd command.
        SDMRouter.SetMOTD("~", MessageOTDay & "~")
        If NewPassword <> "" Then SDMRouter.EnableSecret = NewPassword
        ' Closes once the delivery has returned; a Close while Delivery is on top does nothing under Mono.
        DialogResult = DialogResult.OK
    End Function
End Class
