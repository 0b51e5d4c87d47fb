Imports System.Windows
Imports System.Windows.Controls
Imports Selnero.NetworkDesigner.Devices
Imports Selnero.NetworkDesigner.Interfaces

Namespace NetworkDesigner.Miscellaneous

    ''' <summary>
    ''' Joins free serial interfaces of the topology's devices through a new frame relay cloud,
    ''' each with its line (its DLCI).
    ''' </summary>
    Public Class FrameRelayConnections
        Inherits Window

        ''' <summary>
        ''' Set by Display and read by btnConnect_Click for the topology and the position of the new
        ''' cloud, so Display must run before Connect can be clicked.
        ''' </summary>
        Private m_CallingDevice As Device
        ''' <summary>
        ''' Holds one horizontal row per offered interface, with the CheckBox at index 0 and the
        ''' TextBox at index 1. btnConnect_Click casts by those positions, so the row layout must
        ''' not change.
        ''' </summary>
        Private m_Choices As New StackPanel
        Private WithEvents btnConnect As New Button

        Public Sub New()
            Title = "Frame Relay"
            SizeToContent = SizeToContent.WidthAndHeight
            btnConnect.Content = "Connect"
            Dim Panel As New StackPanel
            Panel.Children.Add(m_Choices)
            Panel.Children.Add(btnConnect)
            Content = Panel
        End Sub

        Public Sub Display(ByVal _CallingDevice As Device)
            m_CallingDevice = _CallingDevice
            m_Choices.Children.Clear()
            For Each Child As Object In _CallingDevice.ParentTopology.Children
                Dim ThisDevice As Device = TryCast(Child, Device)
                If ThisDevice IsNot Nothing Then
                    For Each iFace As DeviceInterface In ThisDevice.Interfaces
                        iFace.Detach()
                        If TypeOf iFace Is SerialInterface AndAlso Not iFace.Locked Then
                            Dim Choice As New CheckBox
                            Choice.Content = ThisDevice.Caption & " " & iFace.Name
                            ' The interface rides in Tag, so Connect can pass it straight to the
                            ' Cloud without a lookup.
                            Choice.Tag = iFace
                            Dim Line As New TextBox
                            ' The default line number is 100 plus the rows already listed, so the
                            ' first offered interface gets 100 and the third gets 102.
                            Line.Text = CStr(100 + m_Choices.Children.Count)
                            Dim Row As New StackPanel
                            Row.Orientation = Orientation.Horizontal
                            Row.Children.Add(Choice)
                            Row.Children.Add(Line)
                            m_Choices.Children.Add(Row)
                        End If
                    Next
                End If
            Next
            ShowDialog()
        End Sub

        Private Sub btnConnect_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles btnConnect.Click
            Dim SerialInterfaces As New ArrayList
            Dim Lines As New ArrayList
            ' Checked rows are read in list order, so Lines(i) holds the text typed for
            ' SerialInterfaces(i). The text goes to the Cloud as entered.
            For Each Row As StackPanel In m_Choices.Children
                Dim Choice As CheckBox = DirectCast(Row.Children(0), CheckBox)
                If Choice.IsChecked Then
                    SerialInterfaces.Add(Choice.Tag)
                    Lines.Add(DirectCast(Row.Children(1), TextBox).Text)
                End If
            Next
            ' With nothing checked, no cloud is made and the dialog simply hides.
            If SerialInterfaces.Count > 0 Then
                Dim Topology As TopologyManagement.Topology = m_CallingDevice.ParentTopology
                ' The cloud sits 150 units to the right of the calling device at the same height;
                ' a device at (40, 80) gives (190, 80).
                Dim ThisCloud As New Cloud(Topology, "Cloud" & Topology.GetNewChildID, _
                    New Point(m_CallingDevice.XPos + 150, m_CallingDevice.YPos), SerialInterfaces, Lines)
                Topology.BringAllDevicesToFront()
            End If
            Hide()
        End Sub

        Private Sub FrameRelayConnections_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
            ' A closed WPF window cannot be shown again, so closing is cancelled and the window
            ' hidden instead. This keeps the single instance reusable by the next Display.
            e.Cancel = True
            Hide()
        End Sub
    End Class

End Namespace
