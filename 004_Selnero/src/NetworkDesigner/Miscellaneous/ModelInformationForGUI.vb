Imports System.Windows
Imports System.Windows.Controls

Namespace NetworkDesigner.Miscellaneous

    ''' <summary>
    ''' What the Add Device dialog shows and builds for one catalogue model. With n add-ons a model
    ''' has its default interfaces plus those of options one to n; item i describes option i.
    ''' </summary>
    Public Class ModelInformationForGUI
        ''' <summary>
        ''' Maps an option number to its column suffix: option 1 reads "One" and option 9 reads
        ''' "Nine". Option numbers outside 1 to 9 raise IndexOutOfRangeException.
        ''' </summary>
        Private Shared ReadOnly OptionNames() As String = {"One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine"}
        Private m_Row As NVDataRow
        ''' <summary>
        ''' Filled once in the constructor with one "Type: count" line per interface type.
        ''' </summary>
        Private m_DefaultInterfaces As New ItemsControl

        Public Sub New(ByVal _Row As NVDataRow)
            m_Row = _Row
            ' Console is listed here but not in the add-on sums, because the catalogue has no
            ' per-option console columns.
            For Each InterfaceType As String In New String() {"Ethernet", "FastEthernet", "GigabitEthernet", "Serial", "Bri", "Console"}
                ' A row with DefaultSerialInterfaces 2 adds "Serial: 2"; a null column shows 0.
                m_DefaultInterfaces.Items.Add(InterfaceType & ": " & Count("Default" & InterfaceType & "Interfaces"))
            Next
        End Sub

        Public ReadOnly Property Model() As String
            Get
                Return m_Row.Model
            End Get
        End Property

        Public ReadOnly Property Series() As String
            Get
                Return m_Row.Series
            End Get
        End Property

        Public ReadOnly Property DeviceType() As String
            Get
                Return m_Row.DeviceType
            End Get
        End Property

        Public ReadOnly Property DefaultInterfaces() As ItemsControl
            Get
                Return m_DefaultInterfaces
            End Get
        End Property

        ''' <summary>
        ''' How many options the model offers, read from NumberOfOptions; a null cell gives 0.
        ''' </summary>
        Public ReadOnly Property NumberOfAvailableAddons() As Integer
            Get
                Return Count("NumberOfOptions")
            End Get
        End Property

        Public ReadOnly Property Console() As Integer
            Get
                Return Count("DefaultConsoleInterfaces")
            End Get
        End Property

        Public ReadOnly Property Ethernet(ByVal _Addons As Integer) As Integer
            Get
                Return InterfacesWithAddons("Ethernet", _Addons)
            End Get
        End Property

        Public ReadOnly Property FastEthernet(ByVal _Addons As Integer) As Integer
            Get
                Return InterfacesWithAddons("FastEthernet", _Addons)
            End Get
        End Property

        Public ReadOnly Property GigabitEthernet(ByVal _Addons As Integer) As Integer
            Get
                Return InterfacesWithAddons("GigabitEthernet", _Addons)
            End Get
        End Property

        Public ReadOnly Property Serial(ByVal _Addons As Integer) As Integer
            Get
                Return InterfacesWithAddons("Serial", _Addons)
            End Get
        End Property

        Public ReadOnly Property Bri(ByVal _Addons As Integer) As Integer
            Get
                Return InterfacesWithAddons("Bri", _Addons)
            End Get
        End Property

        ''' <summary>
        ''' A line naming what option i adds.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal _Option As Integer) As UIElement
            Get
                ' Option 2 adding 1 FastEthernet and 4 Serial reads "Add-on 2: 1 FastEthernet 4
                ' Serial". Types adding zero or null are left out, so an empty option reads
                ' "Add-on 2:".
                Dim Text As String = "Add-on " & _Option & ":"
                For Each InterfaceType As String In New String() {"Ethernet", "FastEthernet", "GigabitEthernet", "Serial", "Bri"}
                    Dim Number As Integer = Count(InterfaceType & "InterfacesOnOption" & OptionNames(_Option - 1))
                    If Number > 0 Then Text &= " " & Number & " " & InterfaceType
                Next
                Return New TextBlock With {.Text = Text}
            End Get
        End Property

        ''' <summary>
        ''' Sums cumulatively: with 2 default FastEthernet, option One adding 1 and option Two
        ''' adding 4, _Addons 2 gives 2 + 1 + 4 = 7. _Addons 0 skips the loop and returns the
        ''' default alone.
        ''' </summary>
        Private Function InterfacesWithAddons(ByVal _InterfaceType As String, ByVal _Addons As Integer) As Integer
            Dim Total As Integer = Count("Default" & _InterfaceType & "Interfaces")
            For i As Integer = 1 To _Addons
                Total += Count(_InterfaceType & "InterfacesOnOption" & OptionNames(i - 1))
            Next
            Return Total
        End Function

        Private Function Count(ByVal _Column As String) As Integer
            ' Null cells count as 0, so models that leave a type or option blank need no special
            ' case. A column name absent from the table makes IsNull throw.
            If m_Row.IsNull(_Column) Then Return 0
            Return CInt(m_Row(_Column))
        End Function
    End Class

End Namespace
