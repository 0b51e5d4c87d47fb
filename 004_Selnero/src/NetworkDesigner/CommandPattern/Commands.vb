Imports System.Windows
Imports Selnero.NetworkDesigner.Connectors
Imports Selnero.NetworkDesigner.Devices

Namespace NetworkDesigner.CommandPattern

    ''' <summary>
    ''' Adding a device: reverting takes it off its topology, performing puts it back.
    ''' </summary>
    Public Class Command_AddDevice
        Implements Command
        Private m_Device As Device

        Public Sub New(ByVal _Device As Device)
            m_Device = _Device
        End Sub

        Public Sub execute(Optional ByVal _Revert As Boolean = False) Implements Command.execute
            If _Revert Then
                m_Device.ParentTopology.DeleteChild(m_Device.ID)
            Else
                m_Device.AddToTopology()
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Adding a link (a path by its ID, or a serial link): reverting hides it, performing shows it.
    ''' </summary>
    Public Class Command_AddLink
        Implements Command
        Private m_LocalDevice As Device
        Private m_RemoteDevice As Device
        Private m_LinkID As Integer
        Private m_SerialLink As SerialLink

        Public Sub New(ByVal _LocalDevice As Device, ByVal _RemoteDevice As Device, ByVal _LinkID As Integer, ByVal _SerialLink As SerialLink)
            m_LocalDevice = _LocalDevice
            m_RemoteDevice = _RemoteDevice
            m_LinkID = _LinkID
            m_SerialLink = _SerialLink
        End Sub

        Public Sub execute(Optional ByVal _Revert As Boolean = False) Implements Command.execute
            ShowLink(m_LocalDevice, m_LinkID, m_SerialLink, Not _Revert)
        End Sub

        Friend Shared Sub ShowLink(ByVal _Device As Device, ByVal _LinkID As Integer, ByVal _SerialLink As SerialLink, ByVal _Show As Boolean)
            Dim Link As UIElement = _SerialLink
            If Link Is Nothing Then
                Link = _Device.ParentTopology.GetThisPath("path" & _LinkID)
            End If
            If _Show Then
                Link.Visibility = Visibility.Visible
            Else
                Link.Visibility = Visibility.Hidden
            End If
            _Device.Device_Moved()
        End Sub
    End Class

    ''' <summary>
    ''' Deleting a link: performing hides it, reverting shows it again.
    ''' </summary>
    Public Class Command_DeleteLink
        Implements Command
        Private m_Device As Device
        Private m_LinkID As Integer
        Private m_SerialLink As SerialLink

        Public Sub New(ByVal _Device As Device, ByVal _LinkID As Integer, ByVal _SerialLink As SerialLink)
            m_Device = _Device
            m_LinkID = _LinkID
            m_SerialLink = _SerialLink
        End Sub

        Public Sub execute(Optional ByVal _Revert As Boolean = False) Implements Command.execute
            Command_AddLink.ShowLink(m_Device, m_LinkID, m_SerialLink, _Revert)
        End Sub
    End Class

End Namespace
