Imports System.Data

''' <summary>
''' The device catalogue (NetworkDesignerData.sdf): one table, DeviceSpecifications, with the
''' columns that DeviceSpecificationsTableAdapter reads and writes.
''' </summary>
Partial Public Class NetworkDesignerDataDataSet
    Inherits DataSet

    Public Sub New()
        DataSetName = "NetworkDesignerDataDataSet"
        Tables.Add(New DeviceSpecificationsDataTable)
    End Sub

    Public ReadOnly Property DeviceSpecifications() As DeviceSpecificationsDataTable
        Get
            Return DirectCast(Tables("DeviceSpecifications"), DeviceSpecificationsDataTable)
        End Get
    End Property

    ''' <summary>
    ''' Model (the key), Series, DeviceType, Wans, Slots, the default count of each interface type,
    ''' NumberOfOptions, the count each option (One to Nine) adds per type, and CiscoModel.
    ''' </summary>
    Public Class DeviceSpecificationsDataTable
        Inherits DataTable

        Public Sub New()
            TableName = "DeviceSpecifications"
            Columns.Add("Model", GetType(String))
            Columns.Add("Series", GetType(String))
            Columns.Add("DeviceType", GetType(String))
            Columns.Add("Wans", GetType(Boolean))
            Columns.Add("Slots", GetType(Byte))
            For Each InterfaceType As String In New String() {"Ethernet", "FastEthernet", "GigabitEthernet", "Console", "Serial", "Bri"}
                Columns.Add("Default" & InterfaceType & "Interfaces", GetType(Short))
            Next
            Columns.Add("NumberOfOptions", GetType(Byte))
            For Each OptionName As String In New String() {"One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine"}
                For Each InterfaceType As String In New String() {"Ethernet", "FastEthernet", "GigabitEthernet", "Serial", "Bri"}
                    Columns.Add(InterfaceType & "InterfacesOnOption" & OptionName, GetType(Short))
                Next
            Next
            Columns.Add("CiscoModel", GetType(Boolean))
            PrimaryKey = New DataColumn() {Columns("Model")}
        End Sub
    End Class
End Class
