''' <summary>
''' Builds the UDP port part of an extended access-list rule, with separate source and destination
''' editors that work the same way. Each side has an operator combo box and a panel that holds three
''' port-entry controls: equality, less-than/greater-than and range. The constructor adds those
''' controls to the panels, fills both equality service lists and loads the equality control on each
''' side. After that, a change of operator calls LoadControl with the matching control. The getters
''' read the current operator to choose which control's Protocol to return. The setters instead
''' choose a control from the form of the value and never change the operator. So a value written
''' through a setter is only read back if the operator already selects that same control.
''' </summary>
Public Class addextendedentryrule_udp

#Region "Properties"
    Public ReadOnly Property SourceOperatorPrefix() As String
        Get
            Return getSourceOperatorPrefix()
        End Get
    End Property

    Public ReadOnly Property DestinationOperatorPrefix() As String
        Get
            Return getDestinationOperatorPrefix()
        End Get
    End Property

    Public Property SourceProtocol() As String
        Get
            Return getSourceProtocol()
        End Get
        Set(ByVal value As String)
            setSourceProtocol(value)
        End Set
    End Property

    Public Property DestinationProtocol() As String
        Get
            Return getDestinationProtocol()
        End Get
        Set(ByVal value As String)
            setDestinationProtocol(value)
        End Set
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' All three controls for a side are added to the panel here, once. Operator changes only pass
    ''' one of them and the panel's collection to LoadControl; they never create new controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' add three controls for each dropdown 
        Dim ControlCollection As Windows.Forms.Control.ControlCollection

        ControlCollection = pnlSourceProtocol.Controls
        ControlCollection.Add(m_SourceEquality)
        ControlCollection.Add(m_SourceLessThanGreaterThan)
        ControlCollection.Add(m_SourceRange)

        ControlCollection = pnlDestinationProtocol.Controls
        ControlCollection.Add(m_DestinationEquality)
        ControlCollection.Add(m_DestinationLessThanGreaterThan)
        ControlCollection.Add(m_DestinationRange)

        ControlCollection = Nothing
        ' Each service entry is a "name (port)" string, with "any" first. The source and
        ' destination lists are filled with the same entries in the same order.
        With m_SourceEquality.Services.ServicesList.Items
            .Add("any")
            .Add("biff (512)")
            .Add("bootpc (68)")
            .Add("bootps (67)")
            .Add("discard (9)")
            .Add("dnsix (195)")
            .Add("domain (53)")
            .Add("echo (7)")
            .Add("isakmp (500)")
            .Add("mobile-ip (434)")
            .Add("nameserver (42)")
            .Add("netbios-dgm (138)")
            .Add("netbios-ns (137)")
            .Add("netbios-ss (139)")
            .Add("non500-isakmp (4500)")
            .Add("ntp (123)")
            .Add("pim-auto-rp (496)")
            .Add("rip (520)")
            .Add("snmp (161)")
            .Add("snmptrap (162)")
            .Add("sunrpc (111)")
            .Add("syslog (514)")
            .Add("tacacs (49)")
            .Add("talk (517)")
            .Add("tftp (69)")
            .Add("time (37)")
            .Add("who (513)")
            .Add("xdmcp (177)")
        End With

        With m_DestinationEquality.Services.ServicesList.Items
            .Add("any")
            .Add("biff (512)")
            .Add("bootpc (68)")
            .Add("bootps (67)")
            .Add("discard (9)")
            .Add("dnsix (195)")
            .Add("domain (53)")
            .Add("echo (7)")
            .Add("isakmp (500)")
            .Add("mobile-ip (434)")
            .Add("nameserver (42)")
            .Add("netbios-dgm (138)")
            .Add("netbios-ns (137)")
            .Add("netbios-ss (139)")
            .Add("non500-isakmp (4500)")
            .Add("ntp (123)")
            .Add("pim-auto-rp (496)")
            .Add("rip (520)")
            .Add("snmp (161)")
            .Add("snmptrap (162)")
            .Add("sunrpc (111)")
            .Add("syslog (514)")
            .Add("tacacs (49)")
            .Add("talk (517)")
            .Add("tftp (69)")
            .Add("time (37)")
            .Add("who (513)")
            .Add("xdmcp (177)")
        End With

        ' set the initial selected value of each combobox and load the appropriate user control in the panel
        cmbSourceOperator.SelectedIndex = 0
        ' Setting SelectedIndex can raise the SelectedValueChanged handler below, because it is
        ' wired with Handles and InitializeComponent has already run.
        cmbDestinationOperator.SelectedIndex = 0

        ' The equality controls are loaded explicitly here, whatever operator item 0 is.
        LoadControl(m_SourceEquality, pnlSourceProtocol.Controls)
        LoadControl(m_DestinationEquality, pnlDestinationProtocol.Controls)

    End Sub
#End Region

#Region "User Control Methods"
    ''' <summary>
    ''' One handler serves both combo boxes and tells them apart by Name. Any item other than "=",
    ''' "not=", "&lt;" or "&gt;" loads the range control. For example, "not=" loads the equality
    ''' control and "range" loads the range control. A null SelectedItem makes ToString throw.
    ''' </summary>
    Private Sub ComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSourceOperator.SelectedValueChanged, cmbDestinationOperator.SelectedValueChanged
        Dim cmbOperator As ComboBox = DirectCast(sender, ComboBox)
        Dim strItem As String

        If cmbOperator.Name = cmbSourceOperator.Name Then
            strItem = cmbOperator.SelectedItem.ToString()
            If strItem = "=" OrElse strItem = "not=" Then
                LoadControl(m_SourceEquality, pnlSourceProtocol.Controls)
            ElseIf (strItem = "<" OrElse strItem = ">") Then
                LoadControl(m_SourceLessThanGreaterThan, pnlSourceProtocol.Controls)
            Else
                LoadControl(m_SourceRange, pnlSourceProtocol.Controls)
            End If
        Else
            strItem = cmbOperator.SelectedItem.ToString()
            If strItem = "=" OrElse strItem = "not=" Then
                LoadControl(m_DestinationEquality, pnlDestinationProtocol.Controls)
            ElseIf (strItem = ">" OrElse strItem = "<") Then
                LoadControl(m_DestinationLessThanGreaterThan, pnlDestinationProtocol.Controls)
            Else
                LoadControl(m_DestinationRange, pnlDestinationProtocol.Controls)
            End If
        End If
    End Sub
#End Region

#Region "Main Methods"
    ''' <summary>
    ''' Returns a keyword with a trailing space so that a port can be appended directly. For
    ''' example, "&gt;" gives "gt ". Both "=" and "range" fall to Nothing, which adds nothing when
    ''' concatenated.
    ''' </summary>
    Private Function getSourceOperatorPrefix() As String
        Dim strItem As String = cmbSourceOperator.SelectedItem.ToString

        Select Case strItem
            Case "not="
                Return "neq "
            Case ">"
                Return "gt "
            Case "<"
                Return "lt "
            Case Else
                Return Nothing
        End Select
    End Function

    Private Function getDestinationOperatorPrefix() As String

        Dim strItem As String = cmbDestinationOperator.SelectedItem.ToString

        Select Case strItem
            Case "not="
                Return "neq "
            Case ">"
                Return "gt "
            Case "<"
                Return "lt "
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Unlike the prefix getter, any operator outside the four handled cases throws instead of
    ''' returning Nothing. The "range" case only matches that exact text.
    ''' </summary>
    Private Function getSourceProtocol() As String

        Dim strItem As String = cmbSourceOperator.SelectedItem.ToString

        Select Case strItem
            Case "=", "not="
                Return m_SourceEquality.Protocol
            Case ">", "<"
                Return m_SourceLessThanGreaterThan.Protocol
            Case "range"
                Return m_SourceRange.Protocol
            Case Else
                Throw New Exception("No user control is currently visible for source protocol.")
        End Select

    End Function

    ''' <summary>
    ''' The value is routed by its form, not by the selected operator. For example, "53" goes to the
    ''' less-than/greater-than box, and "-5" also goes there because IsNumeric accepts it.
    ''' "1000-2000" is split into "1000" and "2000" for the range boxes. A hyphenated string that
    ''' IsSourceService accepts goes to the equality box. A Nothing value fails IsNumeric and then
    ''' throws at Contains.
    ''' </summary>
    Friend Sub setSourceProtocol(ByVal protocol As String)
        If IsNumeric(protocol) Then
            m_SourceLessThanGreaterThan.txtProtocol.Text = protocol
        Else
            If protocol.Contains("-") AndAlso (Not IsSourceService(protocol)) Then
                ' When the value has more than two hyphen-separated parts, only the first two are
                ' used.
                Dim PortArray() As String = protocol.Split("-"c)
                Dim Port1 As String = PortArray(0)
                Dim Port2 As String = PortArray(1)

                m_SourceRange.txtRangeStart.Text = Port1
                m_SourceRange.txtRangeEnd.Text = Port2
            Else
                m_SourceEquality.txtProtocol.Text = protocol
            End If
        End If
    End Sub

    Private Function getDestinationProtocol() As String

        Dim strItem As String = cmbDestinationOperator.SelectedItem.ToString

        Select Case strItem
            Case "=", "not="
                Return m_DestinationEquality.Protocol
            Case ">", "<"
                Return m_DestinationLessThanGreaterThan.Protocol
            Case "range"
                Return m_DestinationRange.Protocol
            Case Else
                Throw New Exception("No user control is currently visible for source protocol.")
        End Select

    End Function

    ''' <summary>
    ''' Mirrors setSourceProtocol, but checks services against the destination equality control.
    ''' </summary>
    Private Sub setDestinationProtocol(ByVal protocol As String)
        If IsNumeric(protocol) Then
            m_DestinationLessThanGreaterThan.txtProtocol.Text = protocol
        Else
            If protocol.Contains("-") AndAlso (Not IsDestinationService(protocol)) Then
                Dim PortArray() As String = protocol.Split("-"c)
                Dim Port1 As String = PortArray(0)
                Dim Port2 As String = PortArray(1)

                m_DestinationRange.txtRangeStart.Text = Port1
                m_DestinationRange.txtRangeEnd.Text = Port2
            Else
                m_DestinationEquality.txtProtocol.Text = protocol
            End If
        End If
    End Sub
#End Region

#Region "Helper Methods"
    ''' <summary>
    ''' VB runs these initializers before the constructor body, so the controls already exist when
    ''' Sub New adds them to the panels. Each side has its own instances, so no control is placed in
    ''' both panels.
    ''' </summary>
    Private m_SourceEquality As New addextendedentryrule_tcpudp_equality
    Private m_SourceLessThanGreaterThan As New addextendedentryrule_tcpudp_lessthangreaterthan
    Private m_SourceRange As New addextendedentryrule_tcpudp_range
    Private m_DestinationEquality As New addextendedentryrule_tcpudp_equality
    Private m_DestinationLessThanGreaterThan As New addextendedentryrule_tcpudp_lessthangreaterthan
    Private m_DestinationRange As New addextendedentryrule_tcpudp_range

    ''' <summary>
    ''' Only the source equality control's service list is consulted, and that list is filled in the
    ''' constructor.
    ''' </summary>
    Public Function IsSourceService(ByVal protocol As String) As Boolean
        Return m_SourceEquality.Services.IsService(protocol)
    End Function
    Public Function IsDestinationService(ByVal protocol As String) As Boolean
        Return m_DestinationEquality.Services.IsService(protocol)
    End Function
#End Region

End Class
