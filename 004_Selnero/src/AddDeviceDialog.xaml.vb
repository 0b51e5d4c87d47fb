' Implements a dialog for picking a router, switch, PC or IP phone model from a tree built from
' the NVDataTable rows, choosing its add-ons and a name, and then constructing the device against
' callingTopology. The constructor fills the tree and caches one ModelInformationForGUI per model
' leaf in listOfInformationPerModel. Later handlers find a model's data in that cache by the
' selected leaf's header text. Selecting a node sets invalidModel, which
' ChangeVisibilityOfDeviceDetails turns into showing or hiding the detail panels. Closing is
' cancelled and the window only hidden, so one instance and its tree can be shown again through
' Display.
Imports System.Windows.Markup
Imports Selnero.NetworkDesigner.Miscellaneous
Imports Selnero.NetworkDesigner.TopologyManagement
Imports Selnero.NetworkDesigner.Devices
Imports System.Windows.Controls

Partial Public Class AddDeviceDialog
#Region "Private Members Declarations"
    ''' <summary>
    ''' New devices are built with this topology, and the default name counts its routers, switches
    ''' and PCs; callers can replace it before showing the dialog.
    ''' </summary>
    Public callingTopology As New Topology()
    ''' <summary>
    ''' Starts True so the detail panels stay hidden until a real model leaf is selected.
    ''' </summary>
    Private invalidModel As Boolean = True
    Private db As NVDataTable
    ''' <summary>
    ''' Holds one entry per model leaf; lookup compares Model text and returns the first match, so a
    ''' model name repeated across series resolves to the earliest cached entry.
    ''' </summary>
    Private listOfInformationPerModel As New ArrayList
#End Region

#Region "Constructor"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Must be assigned before InitializeTreeView, which queries it.
        db = NVDataTable.GetInstance()
        InitializeTreeView()
    End Sub
#End Region

#Region "Public Methods"
    Public Sub Display()
        ShowDialog()
    End Sub
#End Region

#Region "Event Handlers"
    Private Sub trvDevicesAndConnectors_SelectedItemChanged(ByVal sender As Object, ByVal e As System.Windows.RoutedPropertyChangedEventArgs(Of Object)) Handles trvDevicesAndConnectors.SelectedItemChanged
        Try
            Dim modelString As String = CType(trvDevicesAndConnectors.SelectedItem, TreeViewItem).Header.ToString()
            ' Group nodes are rejected by their header text: series nodes, "Available
            ' Routers"/"Available Switches", "Other Devices", "PC" and "IP Phone". A header
            ' containing "PC" passes only if it also contains "WinPC". The phone leaf "7961"
            ' contains no "Phone", so it passes as a model.
            If (modelString.Contains("Series") = True Or modelString.Contains(DeviceTypes.Router.ToString()) = True Or modelString.Contains(DeviceTypes.Switch.ToString()) = True Or modelString.Contains("Other Devices") = True Or (modelString.Contains(DeviceTypes.PC.ToString()) = True And modelString.Contains("WinPC") = False) Or (modelString.Contains("Phone") = True And modelString.Contains("IP Phone") = False) Or modelString = "IP Phone") Then
                invalidModel = True
            Else
                invalidModel = False

                ' An unknown header yields Nothing here, the next line then throws, and the Catch
                ' treats the selection as invalid.
                Dim currentInformation As ModelInformationForGUI = GetInformationOnThisModel(modelString)
                ' show the current captions for the interfaces on the next panel
                lstNumberOfInterfacesPerType.ItemsSource = currentInformation.DefaultInterfaces.Items

                ' create the available number of addons
                cboAddons.Items.Clear()
                ' The combo offers 1 through NumberOfAvailableAddons; with zero available the loop
                ' adds nothing and the add-on panel is hidden.
                For i As Integer = 1 To currentInformation.NumberOfAvailableAddons
                    cboAddons.Items.Add(i)
                Next
                If currentInformation.NumberOfAvailableAddons = 0 Then
                    spNumberOfAddons.Visibility = Windows.Visibility.Hidden
                Else
                    spNumberOfAddons.Visibility = Windows.Visibility.Visible
                End If
                ' Moving the selection from -1 to the first entry raises
                ' cboAddons_SelectionChanged, which fills spOptions for one add-on.
                cboAddons.SelectedIndex = 0

                ' update the name chooser
                UpdateTheNameChooser()
            End If

            ChangeVisibilityOfDeviceDetails()

            ' mark this event as handled 
            e.Handled = True
        Catch ex As Exception
            ' Any failure while updating, such as a null selection in the cast, hides the details
            ' instead of propagating.
            invalidModel = True
            ChangeVisibilityOfDeviceDetails()
        End Try
    End Sub

    Private Sub InitializeTreeView()
        Dim deviceTypeString As String
        ' Pass 1 builds the router branch and pass 2 the switch branch; only the plural suffix of
        ' the header differs ("Routers", "Switches").
        For i As Integer = 1 To 2
            Dim item As New TreeViewItem
            Select Case i
                Case 1
                    deviceTypeString = DeviceTypes.Router.ToString()
                    item.Header = "Available " & deviceTypeString & "s"
                Case 2
                    deviceTypeString = DeviceTypes.Switch.ToString()
                    item.Header = "Available " & deviceTypeString & "es"
            End Select

            ' Series come from rows of this device type with the CiscoModel flag set, excluding
            ' "IP Phone", taken once each and then ordered by DeviceSeriesComparer in the loop
            ' below.
            Dim seriesString As IEnumerable(Of String) = From seriesRow As NVDataRow In db Where seriesRow.DeviceType = deviceTypeString And seriesRow.CiscoModel = True And seriesRow.Series <> "IP Phone" Select seriesRow.Series Distinct Order By Series

            For Each series As String In seriesString.OrderBy(Of String)(Function(x) x, New DeviceSeriesComparer())
                Dim innerItem As New TreeViewItem
                innerItem.Header = series & " " & "Series"
                ' Models are chosen by series text alone and sorted by Model, so any row sharing
                ' the series string appears here whatever its device type.
                Dim modelQuery = From modelRow As NVDataRow In db Where modelRow.Series = series Select modelRow Order By modelRow.Model Ascending

                For Each model As NVDataRow In modelQuery
                    Dim modelItem As New TreeViewItem
                    modelItem.Header = model.Model
                    innerItem.Items.Add(modelItem)

                    'store the information about the device creator model in order to look up if needed
                    Dim currentInformation As New ModelInformationForGUI(model)
                    listOfInformationPerModel.Add(currentInformation)
                Next
                item.Items.Add(innerItem)
            Next
            trvDevicesAndConnectors.Items.Add(item)
        Next

        Dim otherDevices As New TreeViewItem
        otherDevices.Header = "Other Devices"

        Dim pc As New TreeViewItem()
        pc.Header = "PC"
        ' PC rows are matched case-insensitively against the PC enum name and listed in table
        ' order without sorting.
        Dim pcLine As IEnumerable(Of NVDataRow) = From pcRow As NVDataRow In db Where pcRow.DeviceType.ToLower = DeviceTypes.PC.ToString.ToLower Select pcRow
        For Each model In pcLine
            Dim item As New TreeViewItem()
            item.Header = model.Model
            pc.Items.Add(item)

            'store this model information in an arraylist to be looked up later if addons need to be added
            Dim currentInformation As New ModelInformationForGUI(model)
            listOfInformationPerModel.Add(currentInformation)
        Next
        otherDevices.Items.Add(pc)
        trvDevicesAndConnectors.Items.Add(otherDevices)

        Dim otherPhone As New TreeViewItem()
        otherPhone.Header = "7961"
        Dim ipPhone As New TreeViewItem()
        ipPhone.Header = "IP Phone"
        ipPhone.Items.Add(otherPhone)
        otherDevices.Items.Add(ipPhone)
        ' The phone leaf is fixed to "7961"; First throws if no row has that model, which aborts
        ' construction of the dialog.
        Dim phoneLine As IEnumerable(Of NVDataRow) = From phoneRow As NVDataRow In db Where phoneRow.Model.ToLower = "7961" Select phoneRow
        Dim phoneInformation As New ModelInformationForGUI(phoneLine.First)
        listOfInformationPerModel.Add(phoneInformation)
    End Sub

    Private Sub cboAddons_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles cboAddons.SelectionChanged
        Dim modelString As String = CType(trvDevicesAndConnectors.SelectedItem, TreeViewItem).Header.ToString()
        spOptions.Children.Clear()
        ' CInt of an empty selection gives 0, so clearing the combo adds no entries; otherwise
        ' entries 1 through the chosen count come from the model's default indexer.
        For i As Integer = 1 To CInt(cboAddons.SelectedValue)
            spOptions.Children.Add(GetInformationOnThisModel(modelString)(i))
        Next
    End Sub

    Private Sub ChangeVisibilityOfDeviceDetails()
        If invalidModel = True Then
            cnvDeviceDetails.Visibility = Windows.Visibility.Hidden
            bdrNameChooser.Visibility = Windows.Visibility.Hidden
            ' Enter triggers Create only while a valid model is shown.
            btnCreateDevice.IsDefault = False
        Else
            cnvDeviceDetails.Visibility = Windows.Visibility.Visible
            bdrNameChooser.Visibility = Windows.Visibility.Visible
            btnCreateDevice.IsDefault = True
        End If
    End Sub

    Private Function GetInformationOnThisModel(ByVal model As String) As ModelInformationForGUI
        For Each modelInfo As ModelInformationForGUI In listOfInformationPerModel
            If modelInfo.Model = model Then
                Return modelInfo
            End If
        Next
        ' Returned for group headers or any text with no cached model.
        Return Nothing
    End Function

    ''' <summary>
    ''' Offers the selected model's device type numbered after the ones already in the topology,
    ''' e.g. "Router3", as the default name. A selected group node changes nothing.
    ''' </summary>
    Public Sub UpdateTheNameChooser()
        Dim modelInformation As ModelInformationForGUI = GetInformationOnThisModel(CType(trvDevicesAndConnectors.SelectedItem, TreeViewItem).Header.ToString())
        If modelInformation Is Nothing Then Return
        Dim numberOfDevices As Integer
        Select Case modelInformation.DeviceType
            Case DeviceTypes.Router.ToString()
                numberOfDevices = callingTopology.NumberOfRouters
            Case DeviceTypes.Switch.ToString()
                numberOfDevices = callingTopology.NumberOfSwitches
            Case DeviceTypes.PC.ToString()
                numberOfDevices = callingTopology.NumberOfPCs
        End Select
        ' Any other device type leaves numberOfDevices at 0, giving suffix 1; a topology with 2
        ' routers yields "Router3".
        optDefaultCaption.Content = modelInformation.DeviceType & (numberOfDevices + 1)
    End Sub

    Private Sub btnCreateDevice_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnCreateDevice.Click
        Dim model As String = CType(trvDevicesAndConnectors.SelectedItem, TreeViewItem).Header.ToString()
        Dim deviceName As String
        If optCustomCaption.IsChecked = True Then
            deviceName = txtCustomCaption.Text
        Else
            deviceName = CType(optDefaultCaption.Content, String)
        End If

        Dim model1Information As ModelInformationForGUI = GetInformationOnThisModel(model)
        ' The add-on count indexes every interface count below, so the chosen add-ons decide how
        ' many ports the device gets.
        Dim currentNumAddons As Integer = CInt(cboAddons.SelectedValue)
        With model1Information
            Dim numberOfEthernet, numberOfFastEthernet, numberOfGigabitEthernet As Integer
            numberOfEthernet = .Ethernet(currentNumAddons)
            numberOfFastEthernet = .FastEthernet(currentNumAddons)
            numberOfGigabitEthernet = .GigabitEthernet(currentNumAddons)
            Dim numberOfSerial, numberOfBri As Integer
            numberOfSerial = .Serial(currentNumAddons)
            numberOfBri = .Bri(currentNumAddons)

            Dim numberOfConsole As Integer = .Console
            Dim creationPoint As New System.Windows.Point
            ' Only the Y coordinate of the adjusted point is used; X is passed to the constructors
            ' as -1.
            creationPoint = Topology.AdjustCoordinates(-1, New Windows.Point(-1, MyBase.Height))
            Select Case .DeviceType
                Case DeviceTypes.Router.ToString()
                    Dim newRouter As New Router(callingTopology, deviceName, .Series, .Model, numberOfEthernet, numberOfFastEthernet, numberOfGigabitEthernet, numberOfSerial, numberOfBri, numberOfConsole, "-1", -1, CInt(creationPoint.Y))
                Case DeviceTypes.Switch.ToString()
                    Dim newSwitch As New [Switch](callingTopology, deviceName, .Series, .Model, numberOfEthernet, numberOfFastEthernet, numberOfGigabitEthernet, numberOfConsole, -1, CInt(creationPoint.Y))
                Case DeviceTypes.PC.ToString()
                    ' A PC receives the add-on combo value as its number, converted to text.
                    Dim pcNumber As Integer = CInt(cboAddons.SelectedValue)
                    Dim newPC As New PC(callingTopology, deviceName, .Model, pcNumber.ToString(), CBool(chkTrafficGenerator.IsChecked), CBool(chkTftpServer.IsChecked), CBool(chkAaaServer.IsChecked), CBool(chkVpnClient.IsChecked), -1, CInt(creationPoint.Y))
            End Select
        End With

        ' Hiding rather than closing keeps this instance and its cached tree for the next Display;
        ' a device type outside the three cases creates nothing but still hides.
        Hide()
    End Sub

    Private Sub txtCustomCaption_GotFocus(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles txtCustomCaption.GotFocus
        ' Focusing the text box selects the custom option, which in turn raises
        ' optCustomCaption_Checked.
        If optCustomCaption.IsChecked = False Then
            optCustomCaption.IsChecked = True
        End If
    End Sub

    Private Sub optCustomCaption_Checked(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles optCustomCaption.Checked
        If String.IsNullOrEmpty(txtCustomCaption.Text) = False Then
            ' Choosing the custom option always starts from an empty box, so earlier typed text is
            ' discarded.
            txtCustomCaption.Clear()
        End If
        txtCustomCaption.Focus()
    End Sub

    Private Sub AddDeviceDialog_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If trvDevicesAndConnectors.SelectedItem IsNot Nothing Then
            ' Refreshes the default name on each activation so it reflects devices added since the
            ' dialog was last shown.
            UpdateTheNameChooser()
        End If
    End Sub

    Private Sub AddDeviceDialog_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling the close keeps the window alive for reuse; the dialog is only ever hidden.
        e.Cancel = True
        Hide()
    End Sub

#End Region

End Class
