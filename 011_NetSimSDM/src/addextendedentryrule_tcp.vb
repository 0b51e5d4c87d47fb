''' <summary>
''' A Windows Forms control for one TCP extended access-list entry, which reads and writes the
''' source and destination port conditions. Each side owns three port editors (equality,
''' less/greater-than and range), chosen by that side's operator combo box. Choosing an operator
''' shows the matching editor, and the getters read from the editor that the current operator
''' selects. The setters fill an editor chosen by the form of the text and leave the combo box
''' unchanged. A caller that sets a port must also pick a matching operator before reading it back.
''' </summary>
Public Class addextendedentryrule_tcp

    ''' <summary>
    ''' Editors are built once per instance and reused, so text typed into one stays there while the
    ''' user switches to another operator.
    ''' </summary>
    Private m_SourceEquality As addextendedentryrule_tcpudp_equality = New addextendedentryrule_tcpudp_equality
    Private m_SourceLessThanGreaterThan As addextendedentryrule_tcpudp_lessthangreaterthan = New addextendedentryrule_tcpudp_lessthangreaterthan
    Private m_SourceRange As addextendedentryrule_tcpudp_range = New addextendedentryrule_tcpudp_range
    Private m_DestinationEquality As addextendedentryrule_tcpudp_equality = New addextendedentryrule_tcpudp_equality
    Private m_DestinationLessThanGreaterThan As addextendedentryrule_tcpudp_lessthangreaterthan = New addextendedentryrule_tcpudp_lessthangreaterthan
    Private m_DestinationRange As addextendedentryrule_tcpudp_range = New addextendedentryrule_tcpudp_range

    ''' <summary>
    ''' Read-only text placed before the port value, taken from the source operator; it is Nothing
    ''' for "=" and "range".
    ''' </summary>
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

    ''' <summary>
    ''' Reading goes through the operator currently selected. Writing picks an editor from the
    ''' value's form, so a written value can land in an editor that reading does not consult.
    ''' </summary>
    Public Property SourceProtocol() As String
        Get
            Return getSourceProtocol()
        End Get
        Set(ByVal Value As String)
            setSourceProtocol(Value)
        End Set
    End Property

    Public Property DestinationProtocol() As String
        Get
            Return getDestinationProtocol()
        End Get
        Set(ByVal Value As String)
            setDestinationProtocol(Value)
        End Set
    End Property

    ''' <summary>
    ''' InitializeComponent must run first, because the panels and combo boxes used below are
    ''' created there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' All three editors are added to the panel up front; GlobalFunctions.LoadControl is then
        ' handed the one to use for the current operator.
        With pnlSourceProtocol.Controls
            .Add(m_SourceEquality)
            .Add(m_SourceLessThanGreaterThan)
            .Add(m_SourceRange)
        End With
        With pnlDestinationProtocol.Controls
            .Add(m_DestinationEquality)
            .Add(m_DestinationLessThanGreaterThan)
            .Add(m_DestinationRange)
        End With
        ' Each entry is a service name with its well-known TCP port in parentheses, and "any"
        ' comes first. The destination list below is an identical copy kept on a separate editor.
        With m_SourceEquality.Services.ServicesList.Items
            .Add("any")
            .Add("bgp (179)")
            .Add("chargen (19)")
            .Add("cmd (514)")
            .Add("daytime (13)")
            .Add("discard (9)")
            .Add("domain (53)")
            .Add("echo (7)")
            .Add("exec (512)")
            .Add("finger (79)")
            .Add("ftp (21)")
            .Add("ftp-data (20)")
            .Add("gopher (70)")
            .Add("hostname (101)")
            .Add("ident (113)")
            .Add("irc (194)")
            .Add("klogin (543)")
            .Add("kshell (544)")
            .Add("login (513)")
            .Add("lpd (515)")
            .Add("nntp (119)")
            .Add("pim-auto-rp (496)")
            .Add("pop2 (109)")
            .Add("pop3 (110)")
            .Add("smtp (25)")
            .Add("sunrpc (111)")
            .Add("tacacs (49)")
            .Add("talk (517)")
            .Add("telnet (23)")
            .Add("time (37)")
            .Add("uucp (540)")
            .Add("whois (43)")
            .Add("www (80)")
        End With
        With m_DestinationEquality.Services.ServicesList.Items
            .Add("any")
            .Add("bgp (179)")
            .Add("chargen (19)")
            .Add("cmd (514)")
            .Add("daytime (13)")
            .Add("discard (9)")
            .Add("domain (53)")
            .Add("echo (7)")
            .Add("exec (512)")
            .Add("finger (79)")
            .Add("ftp (21)")
            .Add("ftp-data (20)")
            .Add("gopher (70)")
            .Add("hostname (101)")
            .Add("ident (113)")
            .Add("irc (194)")
            .Add("klogin (543)")
            .Add("kshell (544)")
            .Add("login (513)")
            .Add("lpd (515)")
            .Add("nntp (119)")
            .Add("pim-auto-rp (496)")
            .Add("pop2 (109)")
            .Add("pop3 (110)")
            .Add("smtp (25)")
            .Add("sunrpc (111)")
            .Add("tacacs (49)")
            .Add("talk (517)")
            .Add("telnet (23)")
            .Add("time (37)")
            .Add("uucp (540)")
            .Add("whois (43)")
            .Add("www (80)")
        End With

        ' Both operators start at the first item.
        cmbSourceOperator.SelectedIndex = 0
        cmbDestinationOperator.SelectedIndex = 0

        ' The equality editors are loaded explicitly, so that is the initial view whatever the
        ' first combo item is.
        GlobalFunctions.LoadControl(m_SourceEquality, pnlSourceProtocol.Controls)
        GlobalFunctions.LoadControl(m_DestinationEquality, pnlDestinationProtocol.Controls)
    End Sub

    ''' <summary>
    ''' One handler serves both combo boxes and tells them apart by Name. Any sender other than the
    ''' source combo falls into the destination branch.
    ''' </summary>
    Private Sub ComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSourceOperator.SelectedValueChanged, cmbDestinationOperator.SelectedValueChanged
        Dim l_ComboBox As ComboBox = sender
        If l_ComboBox.Name = cmbSourceOperator.Name Then
            Select Case l_ComboBox.SelectedItem.ToString
                Case "=", "not="
                    GlobalFunctions.LoadControl(m_SourceEquality, pnlSourceProtocol.Controls)
                Case "<", ">"
                    GlobalFunctions.LoadControl(m_SourceLessThanGreaterThan, pnlSourceProtocol.Controls)
                ' Every operator other than "=", "not=", "<" and ">" shows the range editor, while
                ' the getters only accept the literal "range".
                Case Else
                    GlobalFunctions.LoadControl(m_SourceRange, pnlSourceProtocol.Controls)
            End Select
        Else
            Select Case l_ComboBox.SelectedItem.ToString
                Case "=", "not="
                    GlobalFunctions.LoadControl(m_DestinationEquality, pnlDestinationProtocol.Controls)
                Case ">", "<"
                    GlobalFunctions.LoadControl(m_DestinationLessThanGreaterThan, pnlDestinationProtocol.Controls)
                Case Else
                    GlobalFunctions.LoadControl(m_DestinationRange, pnlDestinationProtocol.Controls)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Maps the operator to a keyword with a trailing space so it can be joined straight onto the
    ''' port. For example, "not=" gives "neq ", so port 80 would read "neq 80", and "=" adds
    ''' nothing.
    ''' </summary>
    Private Function getSourceOperatorPrefix() As String
        Select Case cmbSourceOperator.SelectedItem.ToString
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
        Select Case cmbDestinationOperator.SelectedItem.ToString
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
    ''' Reads only the editor that matches the operator, even if the other editors hold text. An
    ''' operator outside the four cases throws, so callers must keep the combo items in step with
    ''' these cases.
    ''' </summary>
    Private Function getSourceProtocol() As String
        Dim l_OperatorSelected As String = cmbSourceOperator.SelectedItem.ToString
        Select Case l_OperatorSelected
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
    ''' Sorts the text by its form. Plain numbers go to the less/greater-than editor, and text
    ''' containing a hyphen goes to the range editor unless the equality editor recognises it as a
    ''' service. Everything else goes to the equality editor.
    ''' </summary>
    Friend Sub setSourceProtocol(ByVal protocol As String)
        If IsNumeric(protocol) Then
            m_SourceLessThanGreaterThan.txtProtocol.Text = protocol
        Else
            ' The service check keeps hyphenated names such as "ftp-data" out of the range branch.
            If protocol.Contains("-") AndAlso Not IsSourceService(protocol) Then
                'if its a range, fill the range fields
                Dim l_Splitted() As String = protocol.Split("-")
                m_SourceRange.txtRangeStart.Text = l_Splitted(0)
                m_SourceRange.txtRangeEnd.Text = l_Splitted(1)
            Else 'if not, fill the equality
                m_SourceEquality.txtProtocol.Text = protocol
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same selection as the source getter, applied to the destination editors.
    ''' </summary>
    Private Function getDestinationProtocol() As String
        Dim l_OperatorSelected As String = cmbDestinationOperator.SelectedItem.ToString
        Select Case l_OperatorSelected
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
    ''' Same sorting rules as setSourceProtocol, writing into the destination editors.
    ''' </summary>
    Private Sub setDestinationProtocol(ByVal protocol As String)
        If IsNumeric(protocol) Then
            m_DestinationLessThanGreaterThan.txtProtocol.Text = protocol
        Else
            If protocol.Contains("-") AndAlso Not IsDestinationService(protocol) Then
                'if its a range, fill the range fields
                Dim l_Splitted() As String = protocol.Split("-")
                m_DestinationRange.txtRangeStart.Text = l_Splitted(0)
                m_DestinationRange.txtRangeEnd.Text = l_Splitted(1)
            Else 'if not, fill the equality
                m_DestinationEquality.txtProtocol.Text = protocol
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks the equality editor's service list, so only names known to that editor count as
    ''' services.
    ''' </summary>
    Public Function IsSourceService(ByVal protocol As String) As Boolean
        Return m_SourceEquality.Services.IsService(protocol)
    End Function

    Public Function IsDestinationService(ByVal protocol As String) As Boolean
        Return m_DestinationEquality.Services.IsService(protocol)
    End Function

End Class
