' A WPF dialog lets the user pick one free interface on a calling device and one matching free
' interface on another device in the same topology, then joins them point-to-point or passes the
' device to the frame relay dialog. GenerateSelections is the entry point: it stores the device,
' builds the interface-type filter, collects the other devices and fills the local lists. Setting
' a SelectedIndex raises a SelectionChanged handler, so changes cascade from local interface to
' remote device to remote interface, and each step ends by refreshing panel visibility and the
' Connect button. Closing only hides the window, so it can be filled again later.
Option Explicit On
Option Strict On
Imports System.Windows.Controls
Imports Selnero.NetworkDesigner
Imports Selnero.NetworkDesigner.Interfaces

Partial Public Class NewConnections

#Region " Properties "
    ''' <summary>
    ''' Other devices of the calling device's topology. Captions are added to cboRemoteDevices in
    ''' this same order, so UpdateTheRemoteInterfaces maps the combo's SelectedIndex back into this
    ''' list.
    ''' </summary>
    Private listOfRemoteDevices As New ArrayList
    ''' <summary>
    ''' The device the dialog works for. GenerateSelections replaces the instance created here, and
    ''' every later method reads from that device.
    ''' </summary>
    Private m_CallingDevice As New Devices.Device

#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Order matters here. The device must be stored before the filter is built, because the filter
    ''' reads DeviceType. listOfRemoteDevices must be filled before PopulateTheLocalInterfaces,
    ''' because selecting a local interface raises handlers that read that list.
    ''' </summary>
    Public Sub GenerateSelections(ByVal _callingDevice As Devices.Device)
        m_CallingDevice = _callingDevice
        ' This sets the filter's SelectedIndex, which raises cboInterfaceType_SelectionChanged.
        ' That handler does nothing while the window is not visible, so the local lists are filled
        ' explicitly at the end of this method.
        GenerateInterfaceTypesSupportedByTheCallingDevice()
        With _callingDevice
            Me.Title = "New Connection: " + .Caption
            lblModelName.Content = .Model
            lblSeries.Content = .Series
            lblDeviceType.Content = .DeviceType
        End With
        ' Cleared so that devices from an earlier call do not remain selectable.
        listOfRemoteDevices.Clear()
        For Each node As Object In _callingDevice.ParentTopology.Children
            Dim remoteDevice As Devices.Device = TryCast(node, Devices.Device)
            ' Devices are excluded by caption, not by reference, so any other device sharing the
            ' caller's caption is also left out. Children that are not Device objects are skipped
            ' by TryCast.
            If remoteDevice IsNot Nothing AndAlso remoteDevice.Caption <> _callingDevice.Caption Then
                listOfRemoteDevices.Add(remoteDevice)
            End If
        Next
        PopulateTheLocalInterfaces()
    End Sub

#End Region

#Region " Private Methods "
    ''' <summary>
    ''' Every device gets All, Console and Ethernet. A Switch also gets FastEthernet and
    ''' GigabitEthernet, making five entries, and a Router gets BRI and Serial as well, making
    ''' seven. Device types are compared by their enum names.
    ''' </summary>
    Private Sub GenerateInterfaceTypesSupportedByTheCallingDevice()
        cboInterfaceType.Items.Clear()

        Dim cboInterfaceAll As New ComboBoxItem With {.Content = "All"}
        Dim cboInterfaceConsole As New ComboBoxItem With {.Content = "Console"}
        Dim cboInterfaceEthernet As New ComboBoxItem With {.Content = "Ethernet"}
        Dim cboInterfaceFastEthernet As New ComboBoxItem With {.Content = "FastEthernet"}
        Dim cboInterfaceGigabitEthernet As New ComboBoxItem With {.Content = "GigabitEthernet"}
        Dim cboInterfaceBri As New ComboBoxItem With {.Content = "BRI"}
        Dim cboInterfaceSerial As New ComboBoxItem With {.Content = "Serial"}

        With cboInterfaceType.Items
            .Clear()
            .Add(cboInterfaceAll)
            .Add(cboInterfaceConsole)
            .Add(cboInterfaceEthernet)
            If (m_CallingDevice.DeviceType.ToString = (Devices.DeviceTypes.Switch.ToString)) Or (m_CallingDevice.DeviceType.ToString = (Devices.DeviceTypes.Router.ToString)) Then
                .Add(cboInterfaceFastEthernet)
                .Add(cboInterfaceGigabitEthernet)
                If m_CallingDevice.DeviceType.ToString = (Devices.DeviceTypes.Router.ToString) Then
                    .Add(cboInterfaceBri)
                    .Add(cboInterfaceSerial)
                End If
            End If
        End With
        ' always preset with item one...
        cboInterfaceType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the local lists under the current filter. Locked interfaces go to the read-only
    ''' connected list; all others become choices in the disconnected combo.
    ''' </summary>
    Private Sub PopulateTheLocalInterfaces()

        Dim bolLockedValueRequired As Boolean = True

        cboDisconnectedLocalInterfaces.Items.Clear()
        lstConnectedLocalInterfaces.Items.Clear()
        ' Remote choices are cleared as well. They are refilled only through the SelectionChanged
        ' chain that starts when a local interface is selected below.
        cboRemoteDevices.Items.Clear()
        cboDisconnectedRemoteInterfaces.Items.Clear()

        lblNoRemoteDevices.Visibility = Windows.Visibility.Hidden
        lblNoRemoteInterfaces.Visibility = Windows.Visibility.Hidden
        cnvConnectedRemoteInterfaces.Visibility = Windows.Visibility.Hidden

        ' The filter text comes from the ComboBoxItem content, so a selection must exist; the
        ' filter's handler checks SelectedIndex > -1 before calling this method.
        Dim strInterfaceType As String = CType(cboInterfaceType.SelectedItem, ComboBoxItem).Content.ToString

        Select Case strInterfaceType.ToLower
            Case "all"
                For Each localInterface As DeviceInterface In m_CallingDevice.Interfaces
                    localInterface.Detach()
                    If localInterface.Locked = bolLockedValueRequired Then
                        lstConnectedLocalInterfaces.Items.Add(localInterface)
                    Else
                        cboDisconnectedLocalInterfaces.Items.Add(localInterface)
                    End If
                Next
            Case Else
                For Each currentInterface As DeviceInterface In m_CallingDevice.Interfaces
                    ' The match is exact apart from case, so the "Ethernet" filter does not list
                    ' FastEthernet or GigabitEthernet interfaces.
                    If currentInterface.InterfaceType.ToLower = strInterfaceType.ToLower Then
                        currentInterface.Detach()
                        If currentInterface.Locked = bolLockedValueRequired Then
                            lstConnectedLocalInterfaces.Items.Add(currentInterface)
                        Else
                            cboDisconnectedLocalInterfaces.Items.Add(currentInterface)
                        End If
                    End If
                Next
        End Select

        ' With no free local interface, the remote panels are hidden. Otherwise the first
        ' interface is selected, which raises cboDisconnectedLocalInterfaces_SelectionChanged and
        ' goes on to fill the remote devices.
        Dim intLocalConnect As Integer = cboDisconnectedLocalInterfaces.Items.Count
        Select Case intLocalConnect
            Case 0
                lblNoLocalInterfaces.Visibility = Windows.Visibility.Visible
                cnvRemoteDevice.Visibility = Windows.Visibility.Hidden
                cnvRemoteInterface.Visibility = Windows.Visibility.Hidden
            Case Else
                lblNoLocalInterfaces.Visibility = Windows.Visibility.Hidden
                cboDisconnectedLocalInterfaces.SelectedIndex = 0
                cnvRemoteDevice.Visibility = Windows.Visibility.Visible
        End Select
        ' Each rebuild resets the mode to point-to-point. Setting IsChecked in code does not raise
        ' Click, so optPointToPoint_Click does not run again.
        optPointToPoint.IsChecked = True

    End Sub
    Private Sub cboInterfaceType_SelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles cboInterfaceType.SelectionChanged
        ' The check on the window's own Visibility skips the rebuild while the window is hidden,
        ' for example while GenerateSelections sets the filter's first item.
        Dim bolNotInitializing As Boolean = (Visibility = Windows.Visibility.Visible)
        Dim bolSelectionValid As Boolean = (cboInterfaceType.SelectedIndex > -1)
        If bolNotInitializing And bolSelectionValid Then
            PopulateTheLocalInterfaces()
            ChangeVisbilityOfInterfaceConfigurationDetails()
            ChangeEnabledStatusOfBtnConnect()
        End If
    End Sub
    ''' <summary>
    ''' This also fires when Clear empties the combo. In that case every panel is hidden except the
    ''' local interface panel and its "none" label.
    ''' </summary>
    Private Sub cboDisconnectedLocalInterfaces_SelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles cboDisconnectedLocalInterfaces.SelectionChanged
        If cboDisconnectedLocalInterfaces.Items.Count > 0 Then
            UpdateTheRemoteDevices()
        Else
            HideControls()
            cnvLocalInterface.Visibility = Windows.Visibility.Visible
            lblNoLocalInterfaces.Visibility = Windows.Visibility.Visible
        End If
        ChangeVisbilityOfInterfaceConfigurationDetails()
    End Sub
    ''' <summary>
    ''' Hides every canvas and message label. Frame relay mode uses this because it needs no local
    ''' or remote choices in this window.
    ''' </summary>
    Private Sub HideControls()
        Dim visShow As Windows.Visibility = Windows.Visibility.Visible
        Dim visHide As Windows.Visibility = Windows.Visibility.Hidden
        cnvLocalInterface.Visibility = visHide
        cnvConnectedLocalInterfaces.Visibility = visHide
        cnvLocalISDNSettings.Visibility = visHide
        cnvConnectedRemoteInterfaces.Visibility = visHide
        cnvRemoteDevice.Visibility = visHide
        cnvRemoteInterface.Visibility = visHide
        cnvRemoteISDNSettings.Visibility = visHide
        lblNoLocalInterfaces.Visibility = visHide
        lblNoRemoteDevices.Visibility = visHide
        lblNoRemoteInterfaces.Visibility = visHide
        cnvISDNSwitchType.Visibility = visHide
        cnvDCESettings.Visibility = visHide
    End Sub
    ''' <summary>
    ''' In frame relay mode ChangeEnabledStatusOfBtnConnect always enables Connect, since it only
    ''' disables the button in point-to-point mode.
    ''' </summary>
    Private Sub optFrameRelay_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles optFrameRelay.Click
        HideControls()
        ChangeEnabledStatusOfBtnConnect()
    End Sub
    ''' <summary>
    ''' The rebuild brings back the panels that frame relay mode hid, and it selects index 0. The
    ''' saved local index is then reassigned so the user's earlier choice is selected again.
    ''' </summary>
    Private Sub optPointToPoint_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles optPointToPoint.Click
        Dim currentLocalInterfaceIndex As Integer
        currentLocalInterfaceIndex = cboDisconnectedLocalInterfaces.SelectedIndex
        PopulateTheLocalInterfaces()
        cboDisconnectedLocalInterfaces.SelectedIndex = currentLocalInterfaceIndex
        ChangeEnabledStatusOfBtnConnect()
    End Sub
    ''' <summary>
    ''' In frame relay mode the window hides and the shared frame relay dialog takes over with the
    ''' calling device. Otherwise the two selected interfaces are configured by type and joined.
    ''' Both paths end by bringing all devices to the front.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnConnect.Click
        If optFrameRelay.IsChecked = True Then
            Hide()
            Miscellaneous.GlobalVariables.FrameRelayConnectionsDialog.Display(m_CallingDevice)
        ElseIf optFrameRelay.IsChecked = False Then
            Dim thisInterface = CType(cboDisconnectedLocalInterfaces.SelectedItem, DeviceInterface)
            Dim otherInterface = CType(cboDisconnectedRemoteInterfaces.SelectedItem, DeviceInterface)

            If thisInterface.InterfaceType = InterfaceTypes.Serial.ToString Then
                Dim thisSerialInterface = CType(thisInterface, SerialInterface)
                ' Casting the remote side as serial relies on UpdateTheRemoteInterfaces. For any
                ' local type outside the Ethernet family, it lists only remote interfaces of
                ' exactly the same type.
                Dim otherSerialInterface = CType(otherInterface, SerialInterface)
                ' Exactly one end is made DCE. For example, with optLocalDCE checked, the local
                ' interface gets DCE True and the remote interface gets DCE False.
                If optLocalDCE.IsChecked Then
                    thisSerialInterface.DCE = True
                    otherSerialInterface.DCE = False
                Else
                    thisSerialInterface.DCE = False
                    otherSerialInterface.DCE = True
                End If
                thisInterface = thisSerialInterface
                otherInterface = otherSerialInterface
            End If

            If thisInterface.InterfaceType = InterfaceTypes.BRI.ToString Then
                Dim thisBriInterface = CType(thisInterface, BriInterface)
                Dim otherBriInterface = CType(otherInterface, BriInterface)

                With thisBriInterface
                    .DialerString = txtLocalDialerString.Text
                    .SpidOne = txtLocalSpid1.Text
                    .SpidTwo = txtLocalSpid2.Text
                    ' The value comes from the model strings bound in NewConnections_Loaded. Both
                    ' ends receive the same ISDN switch type, while the dialer string and both
                    ' SPIDs come from separate local and remote fields.
                    .IsdnSwitchType = cboISDNSwitchType.SelectedValue.ToString
                End With

                With otherBriInterface
                    .DialerString = txtRemoteDialerString.Text
                    .SpidOne = txtRemoteSpid1.Text
                    .SpidTwo = txtRemoteSpid2.Text
                    .IsdnSwitchType = cboISDNSwitchType.SelectedValue.ToString
                End With

                thisInterface = thisBriInterface
                otherInterface = otherBriInterface
            End If

            ' The connection is made from the local interface toward the remote one.
            thisInterface.ConnectToThisInterface(otherInterface)

            Hide()
        End If
        m_CallingDevice.ParentTopology.BringAllDevicesToFront()
    End Sub
    Private Sub NewConnections_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        ' cbo ISDN Switch Types
        Dim dt = Miscellaneous.NVDataTable.GetInstance
        ' This selects the Model of each NVDataTable row whose Series equals the ISDN connector
        ' type name. The query runs when the combo enumerates its ItemsSource.
        Dim allIsdnSwitchTypes = From row As Miscellaneous.NVDataRow In dt _
                    Where row.Series = Connectors.ConnectorTypes.ISDN.ToString _
                    Select row.Model

        cboISDNSwitchType.ItemsSource = allIsdnSwitchTypes
        ' Preselects the first switch type so SelectedValue is set when a BRI connection is made.
        cboISDNSwitchType.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills the remote-device combo with captions in list order. Selecting index 0 raises
    ''' cboRemoteDevices_SelectionChanged, which fills the remote interfaces. With no other devices,
    ''' only the "no remote devices" label is shown.
    ''' </summary>
    Private Sub UpdateTheRemoteDevices()
        Dim numberOfRemoteDevices As Integer = listOfRemoteDevices.Count
        Select Case numberOfRemoteDevices
            Case 0
                lblNoRemoteDevices.Visibility = Windows.Visibility.Visible
                cnvRemoteInterface.Visibility = Windows.Visibility.Hidden
            Case Else
                cnvRemoteInterface.Visibility = Windows.Visibility.Visible
                lblNoRemoteDevices.Visibility = Windows.Visibility.Hidden
                cboRemoteDevices.Items.Clear()
                For Each remoteDevice As Devices.Device In listOfRemoteDevices
                    cboRemoteDevices.Items.Add(remoteDevice.Caption)
                Next
                cboRemoteDevices.SelectedIndex = 0
        End Select
        ChangeVisbilityOfInterfaceConfigurationDetails()
    End Sub
    Private Sub cboRemoteDevices_SelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles cboRemoteDevices.SelectionChanged
        ' The guard matters because Clear raises this event with SelectedIndex -1, and
        ' UpdateTheRemoteInterfaces uses that index to look up listOfRemoteDevices.
        If cboRemoteDevices.Items.Count > 0 Then
            UpdateTheRemoteInterfaces()
        End If
        ChangeVisbilityOfInterfaceConfigurationDetails()
    End Sub

    ''' <summary>
    ''' Lists the selected remote device's interfaces that can pair with the selected local
    ''' interface, split into locked (connected) and free ones. Any Ethernet-family type pairs with
    ''' any other; for example, a local FastEthernet can pair with a remote GigabitEthernet. All
    ''' other types need an exact, case-sensitive type match.
    ''' </summary>
    Private Sub UpdateTheRemoteInterfaces()

        Dim bolLockedValueRequired As Boolean = True

        cboDisconnectedRemoteInterfaces.Items.Clear()
        lstConnectedRemoteInterfaces.Items.Clear()

        Dim strInterfaceType As String = CType(cboInterfaceType.SelectedItem, ComboBoxItem).Content.ToString

        ' Relies on listOfRemoteDevices and cboRemoteDevices having the same order, as filled by
        ' UpdateTheRemoteDevices.
        Dim currentRemoteDevice As Devices.Device = CType(listOfRemoteDevices.Item(cboRemoteDevices.SelectedIndex), Devices.Device)
        Dim p2pDeviceInterface As DeviceInterface = CType(cboDisconnectedLocalInterfaces.SelectedItem, DeviceInterface)

        ' With no local interface selected, both remote lists stay empty, and the count check
        ' below shows the "no remote interfaces" label.
        If Not p2pDeviceInterface Is Nothing Then

            Dim numberOfInterfaces As Integer = currentRemoteDevice.Interfaces.Count
            Select Case numberOfInterfaces
                Case 0
                    cnvRemoteISDNSettings.Visibility = Windows.Visibility.Hidden
                    cnvRemoteInterface.Visibility = Windows.Visibility.Hidden
                    lblNoRemoteInterfaces.Visibility = Windows.Visibility.Visible
                Case Is > 0
                    lblNoRemoteInterfaces.Visibility = Windows.Visibility.Hidden
                    cnvRemoteInterface.Visibility = Windows.Visibility.Visible
                    ' Enum ToString gives the member name, so the test looks for the text
                    ' "Ethernet" inside the local type name.
                    If p2pDeviceInterface.InterfaceType.Contains((InterfaceTypes.Ethernet.ToString)) Then
                        For Each currentInterface As DeviceInterface In currentRemoteDevice.Interfaces
                            If currentInterface.InterfaceType.Contains(InterfaceTypes.Ethernet.ToString) Then
                                currentInterface.Detach()
                                If currentInterface.Locked = bolLockedValueRequired Then
                                    lstConnectedRemoteInterfaces.Items.Add(currentInterface)
                                Else
                                    cboDisconnectedRemoteInterfaces.Items.Add(currentInterface)
                                End If
                            End If
                        Next
                    Else
                        For Each currentInterface As DeviceInterface In currentRemoteDevice.Interfaces
                            If currentInterface.InterfaceType = p2pDeviceInterface.InterfaceType Then
                                currentInterface.Detach()
                                If currentInterface.Locked = bolLockedValueRequired Then
                                    lstConnectedRemoteInterfaces.Items.Add(currentInterface)
                                Else
                                    cboDisconnectedRemoteInterfaces.Items.Add(currentInterface)
                                End If
                            End If
                        Next
                    End If

            End Select

        End If

        ' The first free remote interface is preselected, which raises
        ' cboDisconnectedRemoteInterfaces_SelectionChanged and refreshes the panels and Connect.
        Dim intRemoteDisconnected As Integer = cboDisconnectedRemoteInterfaces.Items.Count
        Select Case intRemoteDisconnected
            Case 0
                lblNoRemoteInterfaces.Visibility = Windows.Visibility.Visible
            Case Else
                lblNoRemoteInterfaces.Visibility = Windows.Visibility.Hidden
                cboDisconnectedRemoteInterfaces.SelectedIndex = 0
        End Select

    End Sub
    ''' <summary>
    ''' Shows the remote connected-interfaces panel when there are free choices, then refreshes the
    ''' dependent panels and the Connect button.
    ''' </summary>
    Private Sub cboDisconnectedRemoteInterfaces_SelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles cboDisconnectedRemoteInterfaces.SelectionChanged
        If cboDisconnectedRemoteInterfaces.Items.Count > 0 Then
            cnvConnectedRemoteInterfaces.Visibility = Windows.Visibility.Visible
        End If
        ChangeVisbilityOfInterfaceConfigurationDetails()
        ChangeEnabledStatusOfBtnConnect()
    End Sub
    ''' <summary>
    ''' The common refresh run after each selection change. Each of the four calls sets its own
    ''' panels from the current combo contents.
    ''' </summary>
    Private Sub ChangeVisbilityOfInterfaceConfigurationDetails()
        ChangeVisibilityOfSerialConnectionTypeSelector()
        ChangeVisibilityOfDCESelector()
        ChangeVisibilityOfBRIConfigurations()
        ChangeVisibilityOfConnectedInterfaces()
    End Sub
    ''' <summary>
    ''' The DCE/DTE choice is shown only in point-to-point mode, when local interfaces, remote
    ''' devices and remote interfaces all have entries and both selected interfaces are Serial.
    ''' </summary>
    Private Sub ChangeVisibilityOfDCESelector()

        Dim visShow As Windows.Visibility = Windows.Visibility.Visible
        Dim visHide As Windows.Visibility = Windows.Visibility.Hidden
        Dim strSerial As String = InterfaceTypes.Serial.ToString.ToLower

        If cboDisconnectedLocalInterfaces.Items.Count = 0 OrElse optFrameRelay.IsChecked Then
            cnvDCESettings.Visibility = visHide
        Else
            Select Case cboRemoteDevices.Items.Count
                Case 0
                    cnvDCESettings.Visibility = visHide
                Case Is > 0
                    Select Case cboDisconnectedRemoteInterfaces.Items.Count
                        Case 0
                            cnvDCESettings.Visibility = visHide
                        Case Is > 0
                            If CType(cboDisconnectedLocalInterfaces.SelectedItem, DeviceInterface).InterfaceType.ToLower = strSerial _
                                And _
                               CType(cboDisconnectedRemoteInterfaces.SelectedItem, DeviceInterface).InterfaceType.ToLower = strSerial _
                            Then
                                cnvDCESettings.Visibility = visShow
                            Else
                                cnvDCESettings.Visibility = visHide
                            End If
                    End Select
            End Select
        End If

    End Sub
    ''' <summary>
    ''' The local connected list is shown whenever free local interfaces exist; otherwise it is
    ''' shown only if some local interface is locked. The remote list follows the same rule using
    ''' the remote combos.
    ''' </summary>
    Private Sub ChangeVisibilityOfConnectedInterfaces()
        If cboDisconnectedLocalInterfaces.Items.Count > 0 Then
            cnvConnectedLocalInterfaces.Visibility = Windows.Visibility.Visible
        Else
            Select Case lstConnectedLocalInterfaces.Items.Count
                Case 0 : cnvConnectedLocalInterfaces.Visibility = Windows.Visibility.Hidden
                Case Else : cnvConnectedLocalInterfaces.Visibility = Windows.Visibility.Visible
            End Select
        End If

        If cboRemoteDevices.Items.Count <= 0 Or cboDisconnectedRemoteInterfaces.Items.Count <= 0 Then
            Select Case lstConnectedRemoteInterfaces.Items.Count
                Case 0 : cnvConnectedRemoteInterfaces.Visibility = Windows.Visibility.Hidden
                Case Else : cnvConnectedRemoteInterfaces.Visibility = Windows.Visibility.Visible
            End Select
        Else
            cnvConnectedRemoteInterfaces.Visibility = Windows.Visibility.Visible
        End If

    End Sub
    ''' <summary>
    ''' The local ISDN fields appear when the selected local interface is BRI; if nothing is
    ''' selected, their visibility is left unchanged. The remote ISDN fields and the switch-type
    ''' picker follow the selected remote interface.
    ''' </summary>
    Private Sub ChangeVisibilityOfBRIConfigurations()

        Dim visShow As Windows.Visibility = Windows.Visibility.Visible
        Dim visHide As Windows.Visibility = Windows.Visibility.Hidden

        Select Case cboDisconnectedLocalInterfaces.Items.Count
            Case 0 : cnvLocalISDNSettings.Visibility = Windows.Visibility.Hidden
            Case Is > 0
                If cboDisconnectedLocalInterfaces.SelectedIndex > -1 Then
                    If CType(cboDisconnectedLocalInterfaces.SelectedItem, DeviceInterface).InterfaceType.ToLower = InterfaceTypes.BRI.ToString.ToLower Then
                        cnvLocalISDNSettings.Visibility = Windows.Visibility.Visible
                    Else
                        cnvLocalISDNSettings.Visibility = Windows.Visibility.Hidden
                    End If
                End If
        End Select

        If cboRemoteDevices.Items.Count <= 0 Or cboDisconnectedRemoteInterfaces.Items.Count <= 0 Then
            cnvRemoteISDNSettings.Visibility = Windows.Visibility.Hidden
            cnvISDNSwitchType.Visibility = Windows.Visibility.Hidden
        Else
            Dim remoteInterfaceType As String = CType(cboDisconnectedRemoteInterfaces.SelectedItem, DeviceInterface).InterfaceType.ToLower
            Select Case remoteInterfaceType
                Case InterfaceTypes.BRI.ToString.ToLower
                    cnvRemoteISDNSettings.Visibility = visShow
                    cnvISDNSwitchType.Visibility = visShow
                Case Else
                    cnvRemoteISDNSettings.Visibility = visHide
                    cnvISDNSwitchType.Visibility = visHide
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Shown only when the selected local interface is Serial. With entries present but no
    ''' selection, the panel keeps its current visibility.
    ''' </summary>
    Private Sub ChangeVisibilityOfSerialConnectionTypeSelector()
        Select Case cboDisconnectedLocalInterfaces.Items.Count
            Case 0 : cnvSerialConnectionType.Visibility = Windows.Visibility.Hidden
            Case Is > 0
                If cboDisconnectedLocalInterfaces.SelectedIndex > -1 Then
                    If CType(cboDisconnectedLocalInterfaces.SelectedItem, DeviceInterface).InterfaceType.ToLower = InterfaceTypes.Serial.ToString.ToLower Then
                        cnvSerialConnectionType.Visibility = Windows.Visibility.Visible
                    Else
                        cnvSerialConnectionType.Visibility = Windows.Visibility.Hidden
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Connect is disabled only in point-to-point mode when any of the three combos is empty; in
    ''' frame relay mode it stays enabled.
    ''' </summary>
    Private Sub ChangeEnabledStatusOfBtnConnect()
        Dim bolEnabled As Boolean = True
        If (optPointToPoint.IsChecked = True) AndAlso _
            (cboDisconnectedLocalInterfaces.Items.Count <= 0 Or _
             cboRemoteDevices.Items.Count <= 0 Or _
             cboDisconnectedRemoteInterfaces.Items.Count <= 0) Then
            bolEnabled = False
        End If
        If bolEnabled Then
            btnConnect.IsEnabled = True
        Else
            btnConnect.IsEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the close and hiding keeps this window instance usable; the next
    ''' GenerateSelections call rebuilds all of its lists.
    ''' </summary>
    Private Sub NewConnections_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
    End Sub

#End Region

End Class
