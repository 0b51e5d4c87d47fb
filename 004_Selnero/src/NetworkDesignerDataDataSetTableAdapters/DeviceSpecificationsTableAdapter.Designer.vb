Namespace NetworkDesignerDataDataSetTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=8.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class DeviceSpecificationsTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlServerCe.SqlCeDataAdapter
        
        Private _connection As Global.System.Data.SqlServerCe.SqlCeConnection
        
        Private _transaction As Global.System.Data.SqlServerCe.SqlCeTransaction
        
        Private _commandCollection() As Global.System.Data.SqlServerCe.SqlCeCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlServerCe.SqlCeDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Property Connection() As Global.System.Data.SqlServerCe.SqlCeConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlServerCe.SqlCeCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Property Transaction() As Global.System.Data.SqlServerCe.SqlCeTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlServerCe.SqlCeCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlServerCe.SqlCeDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "DeviceSpecifications"
            tableMapping.ColumnMappings.Add("Model", "Model")
            tableMapping.ColumnMappings.Add("Series", "Series")
            tableMapping.ColumnMappings.Add("DeviceType", "DeviceType")
            tableMapping.ColumnMappings.Add("Wans", "Wans")
            tableMapping.ColumnMappings.Add("Slots", "Slots")
            tableMapping.ColumnMappings.Add("DefaultEthernetInterfaces", "DefaultEthernetInterfaces")
            tableMapping.ColumnMappings.Add("DefaultFastEthernetInterfaces", "DefaultFastEthernetInterfaces")
            tableMapping.ColumnMappings.Add("DefaultGigabitEthernetInterfaces", "DefaultGigabitEthernetInterfaces")
            tableMapping.ColumnMappings.Add("DefaultConsoleInterfaces", "DefaultConsoleInterfaces")
            tableMapping.ColumnMappings.Add("DefaultSerialInterfaces", "DefaultSerialInterfaces")
            tableMapping.ColumnMappings.Add("DefaultBriInterfaces", "DefaultBriInterfaces")
            tableMapping.ColumnMappings.Add("NumberOfOptions", "NumberOfOptions")
            tableMapping.ColumnMappings.Add("EthernetInterfacesOnOptionOne", "EthernetInterfacesOnOptionOne")
            tableMapping.ColumnMappings.Add("FastEthernetInterfacesOnOptionOne", "FastEthernetInterfacesOnOptionOne")
            tableMapping.ColumnMappings.Add("GigabitEthernetInterfacesOnOptionOne", "GigabitEthernetInterfacesOnOptionOne")
            tableMapping.ColumnMappings.Add("SerialInterfacesOnOptionOne", "SerialInterfacesOnOptionOne")
            tableMapping.ColumnMappings.Add("BriInterfacesOnOptionOne", "BriInterfacesOnOptionOne")
            tableMapping.ColumnMappings.Add("EthernetInterfacesOnOptionTwo", "EthernetInterfacesOnOptionTwo")
            tableMapping.ColumnMappings.Add("FastEthernetInterfacesOnOptionTwo", "FastEthernetInterfacesOnOptionTwo")
            tableMapping.ColumnMappings.Add("GigabitEthernetInterfacesOnOptionTwo", "GigabitEthernetInterfacesOnOptionTwo")
            tableMapping.ColumnMappings.Add("SerialInterfacesOnOptionTwo", "SerialInterfacesOnOptionTwo")
            tableMapping.ColumnMappings.Add("BriInterfacesOnOptionTwo", "BriInterfacesOnOptionTwo")
            tableMapping.ColumnMappings.Add("EthernetInterfacesOnOptionThree", "EthernetInterfacesOnOptionThree")
            tableMapping.ColumnMappings.Add("FastEthernetInterfacesOnOptionThree", "FastEthernetInterfacesOnOptionThree")
            tableMapping.ColumnMappings.Add("GigabitEthernetInterfacesOnOptionThree", "GigabitEthernetInterfacesOnOptionThree")
            tableMapping.ColumnMappings.Add("SerialInterfacesOnOptionThree", "SerialInterfacesOnOptionThree")
            tableMapping.ColumnMappings.Add("BriInterfacesOnOptionThree", "BriInterfacesOnOptionThree")
            tableMapping.ColumnMappings.Add("EthernetInterfacesOnOptionFour", "EthernetInterfacesOnOptionFour")
            tableMapping.ColumnMappings.Add("FastEthernetInterfacesOnOptionFour", "FastEthernetInterfacesOnOptionFour")
            tableMapping.ColumnMappings.Add("GigabitEthernetInterfacesOnOptionFour", "GigabitEthernetInterfacesOnOptionFour")
            tableMapping.ColumnMappings.Add("SerialInterfacesOnOptionFour", "SerialInterfacesOnOptionFour")
            tableMapping.ColumnMappings.Add("BriInterfacesOnOptionFour", "BriInterfacesOnOptionFour")
            tableMapping.ColumnMappings.Add("EthernetInterfacesOnOptionFive", "EthernetInterfacesOnOptionFive")
            tableMapping.ColumnMappings.Add("FastEthernetInterfacesOnOptionFive", "FastEthernetInterfacesOnOptionFive")
            tableMapping.ColumnMappings.Add("GigabitEthernetInterfacesOnOptionFive", "GigabitEthernetInterfacesOnOptionFive")
            tableMapping.ColumnMappings.Add("SerialInterfacesOnOptionFive", "SerialInterfacesOnOptionFive")
            tableMapping.ColumnMappings.Add("BriInterfacesOnOptionFive", "BriInterfacesOnOptionFive")
            tableMapping.ColumnMappings.Add("EthernetInterfacesOnOptionSix", "EthernetInterfacesOnOptionSix")
            tableMapping.ColumnMappings.Add("FastEthernetInterfacesOnOptionSix", "FastEthernetInterfacesOnOptionSix")
            tableMapping.ColumnMappings.Add("GigabitEthernetInterfacesOnOptionSix", "GigabitEthernetInterfacesOnOptionSix")
            tableMapping.ColumnMappings.Add("SerialInterfacesOnOptionSix", "SerialInterfacesOnOptionSix")
            tableMapping.ColumnMappings.Add("BriInterfacesOnOptionSix", "BriInterfacesOnOptionSix")
            tableMapping.ColumnMappings.Add("EthernetInterfacesOnOptionSeven", "EthernetInterfacesOnOptionSeven")
            tableMapping.ColumnMappings.Add("FastEthernetInterfacesOnOptionSeven", "FastEthernetInterfacesOnOptionSeven")
            tableMapping.ColumnMappings.Add("GigabitEthernetInterfacesOnOptionSeven", "GigabitEthernetInterfacesOnOptionSeven")
            tableMapping.ColumnMappings.Add("SerialInterfacesOnOptionSeven", "SerialInterfacesOnOptionSeven")
            tableMapping.ColumnMappings.Add("BriInterfacesOnOptionSeven", "BriInterfacesOnOptionSeven")
            tableMapping.ColumnMappings.Add("EthernetInterfacesOnOptionEight", "EthernetInterfacesOnOptionEight")
            tableMapping.ColumnMappings.Add("FastEthernetInterfacesOnOptionEight", "FastEthernetInterfacesOnOptionEight")
            tableMapping.ColumnMappings.Add("GigabitEthernetInterfacesOnOptionEight", "GigabitEthernetInterfacesOnOptionEight")
            tableMapping.ColumnMappings.Add("SerialInterfacesOnOptionEight", "SerialInterfacesOnOptionEight")
            tableMapping.ColumnMappings.Add("BriInterfacesOnOptionEight", "BriInterfacesOnOptionEight")
            tableMapping.ColumnMappings.Add("EthernetInterfacesOnOptionNine", "EthernetInterfacesOnOptionNine")
            tableMapping.ColumnMappings.Add("FastEthernetInterfacesOnOptionNine", "FastEthernetInterfacesOnOptionNine")
            tableMapping.ColumnMappings.Add("GigabitEthernetInterfacesOnOptionNine", "GigabitEthernetInterfacesOnOptionNine")
            tableMapping.ColumnMappings.Add("SerialInterfacesOnOptionNine", "SerialInterfacesOnOptionNine")
            tableMapping.ColumnMappings.Add("BriInterfacesOnOptionNine", "BriInterfacesOnOptionNine")
            tableMapping.ColumnMappings.Add("CiscoModel", "CiscoModel")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlServerCe.SqlCeCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [DeviceSpecifications] WHERE (([Model] = @p1))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "Model", Global.System.Data.DataRowVersion.Original, Nothing))
            Me._adapter.InsertCommand = New Global.System.Data.SqlServerCe.SqlCeCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [DeviceSpecifications] ([Model], [Series], [DeviceType], [Wans], [Slo"& _ 
                "ts], [DefaultEthernetInterfaces], [DefaultFastEthernetInterfaces], [DefaultGigab"& _ 
                "itEthernetInterfaces], [DefaultConsoleInterfaces], [DefaultSerialInterfaces], [D"& _ 
                "efaultBriInterfaces], [NumberOfOptions], [EthernetInterfacesOnOptionOne], [FastE"& _ 
                "thernetInterfacesOnOptionOne], [GigabitEthernetInterfacesOnOptionOne], [SerialIn"& _ 
                "terfacesOnOptionOne], [BriInterfacesOnOptionOne], [EthernetInterfacesOnOptionTwo"& _ 
                "], [FastEthernetInterfacesOnOptionTwo], [GigabitEthernetInterfacesOnOptionTwo], "& _ 
                "[SerialInterfacesOnOptionTwo], [BriInterfacesOnOptionTwo], [EthernetInterfacesOn"& _ 
                "OptionThree], [FastEthernetInterfacesOnOptionThree], [GigabitEthernetInterfacesO"& _ 
                "nOptionThree], [SerialInterfacesOnOptionThree], [BriInterfacesOnOptionThree], [E"& _ 
                "thernetInterfacesOnOptionFour], [FastEthernetInterfacesOnOptionFour], [GigabitEt"& _ 
                "hernetInterfacesOnOptionFour], [SerialInterfacesOnOptionFour], [BriInterfacesOnO"& _ 
                "ptionFour], [EthernetInterfacesOnOptionFive], [FastEthernetInterfacesOnOptionFiv"& _ 
                "e], [GigabitEthernetInterfacesOnOptionFive], [SerialInterfacesOnOptionFive], [Br"& _ 
                "iInterfacesOnOptionFive], [EthernetInterfacesOnOptionSix], [FastEthernetInterfac"& _ 
                "esOnOptionSix], [GigabitEthernetInterfacesOnOptionSix], [SerialInterfacesOnOptio"& _ 
                "nSix], [BriInterfacesOnOptionSix], [EthernetInterfacesOnOptionSeven], [FastEther"& _ 
                "netInterfacesOnOptionSeven], [GigabitEthernetInterfacesOnOptionSeven], [SerialIn"& _ 
                "terfacesOnOptionSeven], [BriInterfacesOnOptionSeven], [EthernetInterfacesOnOptio"& _ 
                "nEight], [FastEthernetInterfacesOnOptionEight], [GigabitEthernetInterfacesOnOpti"& _ 
                "onEight], [SerialInterfacesOnOptionEight], [BriInterfacesOnOptionEight], [Ethern"& _ 
                "etInterfacesOnOptionNine], [FastEthernetInterfacesOnOptionNine], [GigabitEtherne"& _ 
                "tInterfacesOnOptionNine], [SerialInterfacesOnOptionNine], [BriInterfacesOnOption"& _ 
                "Nine], [CiscoModel]) VALUES (@p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, "& _ 
                "@p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p"& _ 
                "24, @p25, @p26, @p27, @p28, @p29, @p30, @p31, @p32, @p33, @p34, @p35, @p36, @p37"& _ 
                ", @p38, @p39, @p40, @p41, @p42, @p43, @p44, @p45, @p46, @p47, @p48, @p49, @p50, "& _ 
                "@p51, @p52, @p53, @p54, @p55, @p56, @p57, @p58)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "Model", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "Series", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p3", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DeviceType", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p4", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "Wans", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p5", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "Slots", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p6", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DefaultEthernetInterfaces", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p7", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DefaultFastEthernetInterfaces", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p8", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DefaultGigabitEthernetInterfaces", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p9", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DefaultConsoleInterfaces", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p10", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DefaultSerialInterfaces", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p11", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DefaultBriInterfaces", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p12", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "NumberOfOptions", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p13", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionOne", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p14", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionOne", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p15", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionOne", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p16", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionOne", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p17", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionOne", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p18", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionTwo", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p19", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionTwo", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p20", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionTwo", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p21", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionTwo", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p22", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionTwo", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p23", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionThree", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p24", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionThree", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p25", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionThree", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p26", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionThree", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p27", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionThree", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p28", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionFour", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p29", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionFour", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p30", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionFour", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p31", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionFour", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p32", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionFour", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p33", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionFive", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p34", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionFive", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p35", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionFive", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p36", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionFive", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p37", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionFive", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p38", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionSix", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p39", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionSix", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p40", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionSix", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p41", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionSix", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p42", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionSix", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p43", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionSeven", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p44", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionSeven", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p45", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionSeven", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p46", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionSeven", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p47", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionSeven", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p48", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionEight", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p49", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionEight", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p50", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionEight", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p51", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionEight", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p52", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionEight", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p53", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionNine", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p54", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionNine", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p55", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionNine", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p56", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionNine", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p57", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionNine", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p58", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "CiscoModel", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlServerCe.SqlCeCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [DeviceSpecifications] SET [Model] = @p1, [Series] = @p2, [DeviceType] = "& _ 
                "@p3, [Wans] = @p4, [Slots] = @p5, [DefaultEthernetInterfaces] = @p6, [DefaultFast"& _ 
                "EthernetInterfaces] = @p7, [DefaultGigabitEthernetInterfaces] = @p8, [DefaultCon"& _ 
                "soleInterfaces] = @p9, [DefaultSerialInterfaces] = @p10, [DefaultBriInterfaces] "& _ 
                "= @p11, [NumberOfOptions] = @p12, [EthernetInterfacesOnOptionOne] = @p13, [FastE"& _ 
                "thernetInterfacesOnOptionOne] = @p14, [GigabitEthernetInterfacesOnOptionOne] = @"& _ 
                "p15, [SerialInterfacesOnOptionOne] = @p16, [BriInterfacesOnOptionOne] = @p17, [E"& _ 
                "thernetInterfacesOnOptionTwo] = @p18, [FastEthernetInterfacesOnOptionTwo] = @p19"& _ 
                ", [GigabitEthernetInterfacesOnOptionTwo] = @p20, [SerialInterfacesOnOptionTwo] ="& _ 
                " @p21, [BriInterfacesOnOptionTwo] = @p22, [EthernetInterfacesOnOptionThree] = @p"& _ 
                "23, [FastEthernetInterfacesOnOptionThree] = @p24, [GigabitEthernetInterfacesOnOp"& _ 
                "tionThree] = @p25, [SerialInterfacesOnOptionThree] = @p26, [BriInterfacesOnOptio"& _ 
                "nThree] = @p27, [EthernetInterfacesOnOptionFour] = @p28, [FastEthernetInterfaces"& _ 
                "OnOptionFour] = @p29, [GigabitEthernetInterfacesOnOptionFour] = @p30, [SerialInt"& _ 
                "erfacesOnOptionFour] = @p31, [BriInterfacesOnOptionFour] = @p32, [EthernetInterf"& _ 
                "acesOnOptionFive] = @p33, [FastEthernetInterfacesOnOptionFive] = @p34, [GigabitE"& _ 
                "thernetInterfacesOnOptionFive] = @p35, [SerialInterfacesOnOptionFive] = @p36, [B"& _ 
                "riInterfacesOnOptionFive] = @p37, [EthernetInterfacesOnOptionSix] = @p38, [FastE"& _ 
                "thernetInterfacesOnOptionSix] = @p39, [GigabitEthernetInterfacesOnOptionSix] = @"& _ 
                "p40, [SerialInterfacesOnOptionSix] = @p41, [BriInterfacesOnOptionSix] = @p42, [E"& _ 
                "thernetInterfacesOnOptionSeven] = @p43, [FastEthernetInterfacesOnOptionSeven] = "& _ 
                "@p44, [GigabitEthernetInterfacesOnOptionSeven] = @p45, [SerialInterfacesOnOption"& _ 
                "Seven] = @p46, [BriInterfacesOnOptionSeven] = @p47, [EthernetInterfacesOnOptionE"& _ 
                "ight] = @p48, [FastEthernetInterfacesOnOptionEight] = @p49, [GigabitEthernetInte"& _ 
                "rfacesOnOptionEight] = @p50, [SerialInterfacesOnOptionEight] = @p51, [BriInterfa"& _ 
                "cesOnOptionEight] = @p52, [EthernetInterfacesOnOptionNine] = @p53, [FastEthernet"& _ 
                "InterfacesOnOptionNine] = @p54, [GigabitEthernetInterfacesOnOptionNine] = @p55, "& _ 
                "[SerialInterfacesOnOptionNine] = @p56, [BriInterfacesOnOptionNine] = @p57, [Cisc"& _ 
                "oModel] = @p58 WHERE (([Model] = @p59))"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "Model", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "Series", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p3", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DeviceType", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p4", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "Wans", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p5", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "Slots", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p6", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DefaultEthernetInterfaces", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p7", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DefaultFastEthernetInterfaces", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p8", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DefaultGigabitEthernetInterfaces", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p9", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DefaultConsoleInterfaces", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p10", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DefaultSerialInterfaces", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p11", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "DefaultBriInterfaces", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p12", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "NumberOfOptions", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p13", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionOne", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p14", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionOne", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p15", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionOne", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p16", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionOne", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p17", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionOne", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p18", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionTwo", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p19", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionTwo", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p20", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionTwo", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p21", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionTwo", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p22", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionTwo", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p23", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionThree", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p24", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionThree", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p25", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionThree", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p26", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionThree", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p27", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionThree", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p28", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionFour", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p29", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionFour", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p30", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionFour", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p31", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionFour", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p32", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionFour", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p33", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionFive", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p34", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionFive", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p35", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionFive", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p36", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionFive", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p37", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionFive", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p38", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionSix", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p39", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionSix", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p40", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionSix", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p41", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionSix", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p42", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionSix", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p43", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionSeven", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p44", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionSeven", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p45", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionSeven", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p46", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionSeven", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p47", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionSeven", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p48", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionEight", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p49", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionEight", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p50", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionEight", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p51", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionEight", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p52", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionEight", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p53", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "EthernetInterfacesOnOptionNine", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p54", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "FastEthernetInterfacesOnOptionNine", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p55", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "GigabitEthernetInterfacesOnOptionNine", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p56", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "SerialInterfacesOnOptionNine", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p57", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "BriInterfacesOnOptionNine", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p58", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "CiscoModel", Global.System.Data.DataRowVersion.Current, Nothing))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@p59", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, true, CType(0,Byte), CType(0,Byte), "Model", Global.System.Data.DataRowVersion.Original, Nothing))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlServerCe.SqlCeConnection()
            Me._connection.ConnectionString = Global.Selnero.My.MySettings.Default.NetworkDesignerDataConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlServerCe.SqlCeCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlServerCe.SqlCeCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT [Model], [Series], [DeviceType], [Wans], [Slots], [DefaultEthernetInterfa"& _ 
                "ces], [DefaultFastEthernetInterfaces], [DefaultGigabitEthernetInterfaces], [Defa"& _ 
                "ultConsoleInterfaces], [DefaultSerialInterfaces], [DefaultBriInterfaces], [Numbe"& _ 
                "rOfOptions], [EthernetInterfacesOnOptionOne], [FastEthernetInterfacesOnOptionOne"& _ 
                "], [GigabitEthernetInterfacesOnOptionOne], [SerialInterfacesOnOptionOne], [BriIn"& _ 
                "terfacesOnOptionOne], [EthernetInterfacesOnOptionTwo], [FastEthernetInterfacesOn"& _ 
                "OptionTwo], [GigabitEthernetInterfacesOnOptionTwo], [SerialInterfacesOnOptionTwo"& _ 
                "], [BriInterfacesOnOptionTwo], [EthernetInterfacesOnOptionThree], [FastEthernetI"& _ 
                "nterfacesOnOptionThree], [GigabitEthernetInterfacesOnOptionThree], [SerialInterf"& _ 
                "acesOnOptionThree], [BriInterfacesOnOptionThree], [EthernetInterfacesOnOptionFou"& _ 
                "r], [FastEthernetInterfacesOnOptionFour], [GigabitEthernetInterfacesOnOptionFour"& _ 
                "], [SerialInterfacesOnOptionFour], [BriInterfacesOnOptionFour], [EthernetInterfa"& _ 
                "cesOnOptionFive], [FastEthernetInterfacesOnOptionFive], [GigabitEthernetInterfac"& _ 
                "esOnOptionFive], [SerialInterfacesOnOptionFive], [BriInterfacesOnOptionFive], [E"& _ 
                "thernetInterfacesOnOptionSix], [FastEthernetInterfacesOnOptionSix], [GigabitEther"& _ 
                "netInterfacesOnOptionSix], [SerialInterfacesOnOptionSix], [BriInterfacesOnOption"& _ 
                "Six], [EthernetInterfacesOnOptionSeven], [FastEthernetInterfacesOnOptionSeven], "& _ 
                "[GigabitEthernetInterfacesOnOptionSeven], [SerialInterfacesOnOptionSeven], [BriI"& _ 
                "nterfacesOnOptionSeven], [EthernetInterfacesOnOptionEight], [FastEthernetInterfa"& _ 
                "cesOnOptionEight], [GigabitEthernetInterfacesOnOptionEight], [SerialInterfacesOn"& _ 
                "OptionEight], [BriInterfacesOnOptionEight], [EthernetInterfacesOnOptionNine], [F"& _ 
                "astEthernetInterfacesOnOptionNine], [GigabitEthernetInterfacesOnOptionNine], [Se"& _ 
                "rialInterfacesOnOptionNine], [BriInterfacesOnOptionNine], [CiscoModel] FROM [Dev"& _ 
                "iceSpecifications]"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As NetworkDesignerDataDataSet.DeviceSpecificationsDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As NetworkDesignerDataDataSet.DeviceSpecificationsDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As NetworkDesignerDataDataSet.DeviceSpecificationsDataTable = New NetworkDesignerDataDataSet.DeviceSpecificationsDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As NetworkDesignerDataDataSet.DeviceSpecificationsDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As NetworkDesignerDataDataSet) As Integer
            Return Me.Adapter.Update(dataSet, "DeviceSpecifications")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal p1 As String) As Integer
            If (p1 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("p1")
            Else
                Me.Adapter.DeleteCommand.Parameters(0).Value = CType(p1,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As Boolean, ByVal p5 As Byte, ByVal p6 As Short, ByVal p7 As Short, ByVal p8 As Short, ByVal p9 As Short, ByVal p10 As Short, ByVal p11 As Short, ByVal p12 As Byte, ByVal p13 As Short, ByVal p14 As Short, ByVal p15 As Short, ByVal p16 As Short, ByVal p17 As Short, ByVal p18 As Short, ByVal p19 As Short, ByVal p20 As Short, ByVal p21 As Short, ByVal p22 As Short, ByVal p23 As Short, ByVal p24 As Short, ByVal p25 As Short, ByVal p26 As Short, ByVal p27 As Short, ByVal p28 As Short, ByVal p29 As Short, ByVal p30 As Short, ByVal p31 As Short, ByVal p32 As Short, ByVal p33 As Short, ByVal p34 As Short, ByVal p35 As Short, ByVal p36 As Short, ByVal p37 As Short, ByVal p38 As Short, ByVal p39 As Short, ByVal p40 As Short, ByVal p41 As Short, ByVal p42 As Short, ByVal p43 As Short, ByVal p44 As Short, ByVal p45 As Short, ByVal p46 As Short, ByVal p47 As Short, ByVal p48 As Short, ByVal p49 As Short, ByVal p50 As Short, ByVal p51 As Short, ByVal p52 As Short, ByVal p53 As Short, ByVal p54 As Short, ByVal p55 As Short, ByVal p56 As Short, ByVal p57 As Short, ByVal p58 As Global.System.Nullable(Of Boolean)) As Integer
            If (p1 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("p1")
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(p1,String)
            End If
            If (p2 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("p2")
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(p2,String)
            End If
            If (p3 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("p3")
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(p3,String)
            End If
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(p4,Boolean)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(p5,Byte)
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(p6,Short)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(p7,Short)
            Me.Adapter.InsertCommand.Parameters(7).Value = CType(p8,Short)
            Me.Adapter.InsertCommand.Parameters(8).Value = CType(p9,Short)
            Me.Adapter.InsertCommand.Parameters(9).Value = CType(p10,Short)
            Me.Adapter.InsertCommand.Parameters(10).Value = CType(p11,Short)
            Me.Adapter.InsertCommand.Parameters(11).Value = CType(p12,Byte)
            Me.Adapter.InsertCommand.Parameters(12).Value = CType(p13,Short)
            Me.Adapter.InsertCommand.Parameters(13).Value = CType(p14,Short)
            Me.Adapter.InsertCommand.Parameters(14).Value = CType(p15,Short)
            Me.Adapter.InsertCommand.Parameters(15).Value = CType(p16,Short)
            Me.Adapter.InsertCommand.Parameters(16).Value = CType(p17,Short)
            Me.Adapter.InsertCommand.Parameters(17).Value = CType(p18,Short)
            Me.Adapter.InsertCommand.Parameters(18).Value = CType(p19,Short)
            Me.Adapter.InsertCommand.Parameters(19).Value = CType(p20,Short)
            Me.Adapter.InsertCommand.Parameters(20).Value = CType(p21,Short)
            Me.Adapter.InsertCommand.Parameters(21).Value = CType(p22,Short)
            Me.Adapter.InsertCommand.Parameters(22).Value = CType(p23,Short)
            Me.Adapter.InsertCommand.Parameters(23).Value = CType(p24,Short)
            Me.Adapter.InsertCommand.Parameters(24).Value = CType(p25,Short)
            Me.Adapter.InsertCommand.Parameters(25).Value = CType(p26,Short)
            Me.Adapter.InsertCommand.Parameters(26).Value = CType(p27,Short)
            Me.Adapter.InsertCommand.Parameters(27).Value = CType(p28,Short)
            Me.Adapter.InsertCommand.Parameters(28).Value = CType(p29,Short)
            Me.Adapter.InsertCommand.Parameters(29).Value = CType(p30,Short)
            Me.Adapter.InsertCommand.Parameters(30).Value = CType(p31,Short)
            Me.Adapter.InsertCommand.Parameters(31).Value = CType(p32,Short)
            Me.Adapter.InsertCommand.Parameters(32).Value = CType(p33,Short)
            Me.Adapter.InsertCommand.Parameters(33).Value = CType(p34,Short)
            Me.Adapter.InsertCommand.Parameters(34).Value = CType(p35,Short)
            Me.Adapter.InsertCommand.Parameters(35).Value = CType(p36,Short)
            Me.Adapter.InsertCommand.Parameters(36).Value = CType(p37,Short)
            Me.Adapter.InsertCommand.Parameters(37).Value = CType(p38,Short)
            Me.Adapter.InsertCommand.Parameters(38).Value = CType(p39,Short)
            Me.Adapter.InsertCommand.Parameters(39).Value = CType(p40,Short)
            Me.Adapter.InsertCommand.Parameters(40).Value = CType(p41,Short)
            Me.Adapter.InsertCommand.Parameters(41).Value = CType(p42,Short)
            Me.Adapter.InsertCommand.Parameters(42).Value = CType(p43,Short)
            Me.Adapter.InsertCommand.Parameters(43).Value = CType(p44,Short)
            Me.Adapter.InsertCommand.Parameters(44).Value = CType(p45,Short)
            Me.Adapter.InsertCommand.Parameters(45).Value = CType(p46,Short)
            Me.Adapter.InsertCommand.Parameters(46).Value = CType(p47,Short)
            Me.Adapter.InsertCommand.Parameters(47).Value = CType(p48,Short)
            Me.Adapter.InsertCommand.Parameters(48).Value = CType(p49,Short)
            Me.Adapter.InsertCommand.Parameters(49).Value = CType(p50,Short)
            Me.Adapter.InsertCommand.Parameters(50).Value = CType(p51,Short)
            Me.Adapter.InsertCommand.Parameters(51).Value = CType(p52,Short)
            Me.Adapter.InsertCommand.Parameters(52).Value = CType(p53,Short)
            Me.Adapter.InsertCommand.Parameters(53).Value = CType(p54,Short)
            Me.Adapter.InsertCommand.Parameters(54).Value = CType(p55,Short)
            Me.Adapter.InsertCommand.Parameters(55).Value = CType(p56,Short)
            Me.Adapter.InsertCommand.Parameters(56).Value = CType(p57,Short)
            If (p58.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(57).Value = CType(p58.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(57).Value = Global.System.DBNull.Value
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As Boolean, ByVal p5 As Byte, ByVal p6 As Short, ByVal p7 As Short, ByVal p8 As Short, ByVal p9 As Short, ByVal p10 As Short, ByVal p11 As Short, ByVal p12 As Byte, ByVal p13 As Short, ByVal p14 As Short, ByVal p15 As Short, ByVal p16 As Short, ByVal p17 As Short, ByVal p18 As Short, ByVal p19 As Short, ByVal p20 As Short, ByVal p21 As Short, ByVal p22 As Short, ByVal p23 As Short, ByVal p24 As Short, ByVal p25 As Short, ByVal p26 As Short, ByVal p27 As Short, ByVal p28 As Short, ByVal p29 As Short, ByVal p30 As Short, ByVal p31 As Short, ByVal p32 As Short, ByVal p33 As Short, ByVal p34 As Short, ByVal p35 As Short, ByVal p36 As Short, ByVal p37 As Short, ByVal p38 As Short, ByVal p39 As Short, ByVal p40 As Short, ByVal p41 As Short, ByVal p42 As Short, ByVal p43 As Short, ByVal p44 As Short, ByVal p45 As Short, ByVal p46 As Short, ByVal p47 As Short, ByVal p48 As Short, ByVal p49 As Short, ByVal p50 As Short, ByVal p51 As Short, ByVal p52 As Short, ByVal p53 As Short, ByVal p54 As Short, ByVal p55 As Short, ByVal p56 As Short, ByVal p57 As Short, ByVal p58 As Global.System.Nullable(Of Boolean), ByVal p59 As String) As Integer
            If (p1 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("p1")
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(p1,String)
            End If
            If (p2 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("p2")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(p2,String)
            End If
            If (p3 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("p3")
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(p3,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(p4,Boolean)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(p5,Byte)
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(p6,Short)
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(p7,Short)
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(p8,Short)
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(p9,Short)
            Me.Adapter.UpdateCommand.Parameters(9).Value = CType(p10,Short)
            Me.Adapter.UpdateCommand.Parameters(10).Value = CType(p11,Short)
            Me.Adapter.UpdateCommand.Parameters(11).Value = CType(p12,Byte)
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(p13,Short)
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(p14,Short)
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(p15,Short)
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(p16,Short)
            Me.Adapter.UpdateCommand.Parameters(16).Value = CType(p17,Short)
            Me.Adapter.UpdateCommand.Parameters(17).Value = CType(p18,Short)
            Me.Adapter.UpdateCommand.Parameters(18).Value = CType(p19,Short)
            Me.Adapter.UpdateCommand.Parameters(19).Value = CType(p20,Short)
            Me.Adapter.UpdateCommand.Parameters(20).Value = CType(p21,Short)
            Me.Adapter.UpdateCommand.Parameters(21).Value = CType(p22,Short)
            Me.Adapter.UpdateCommand.Parameters(22).Value = CType(p23,Short)
            Me.Adapter.UpdateCommand.Parameters(23).Value = CType(p24,Short)
            Me.Adapter.UpdateCommand.Parameters(24).Value = CType(p25,Short)
            Me.Adapter.UpdateCommand.Parameters(25).Value = CType(p26,Short)
            Me.Adapter.UpdateCommand.Parameters(26).Value = CType(p27,Short)
            Me.Adapter.UpdateCommand.Parameters(27).Value = CType(p28,Short)
            Me.Adapter.UpdateCommand.Parameters(28).Value = CType(p29,Short)
            Me.Adapter.UpdateCommand.Parameters(29).Value = CType(p30,Short)
            Me.Adapter.UpdateCommand.Parameters(30).Value = CType(p31,Short)
            Me.Adapter.UpdateCommand.Parameters(31).Value = CType(p32,Short)
            Me.Adapter.UpdateCommand.Parameters(32).Value = CType(p33,Short)
            Me.Adapter.UpdateCommand.Parameters(33).Value = CType(p34,Short)
            Me.Adapter.UpdateCommand.Parameters(34).Value = CType(p35,Short)
            Me.Adapter.UpdateCommand.Parameters(35).Value = CType(p36,Short)
            Me.Adapter.UpdateCommand.Parameters(36).Value = CType(p37,Short)
            Me.Adapter.UpdateCommand.Parameters(37).Value = CType(p38,Short)
            Me.Adapter.UpdateCommand.Parameters(38).Value = CType(p39,Short)
            Me.Adapter.UpdateCommand.Parameters(39).Value = CType(p40,Short)
            Me.Adapter.UpdateCommand.Parameters(40).Value = CType(p41,Short)
            Me.Adapter.UpdateCommand.Parameters(41).Value = CType(p42,Short)
            Me.Adapter.UpdateCommand.Parameters(42).Value = CType(p43,Short)
            Me.Adapter.UpdateCommand.Parameters(43).Value = CType(p44,Short)
            Me.Adapter.UpdateCommand.Parameters(44).Value = CType(p45,Short)
            Me.Adapter.UpdateCommand.Parameters(45).Value = CType(p46,Short)
            Me.Adapter.UpdateCommand.Parameters(46).Value = CType(p47,Short)
            Me.Adapter.UpdateCommand.Parameters(47).Value = CType(p48,Short)
            Me.Adapter.UpdateCommand.Parameters(48).Value = CType(p49,Short)
            Me.Adapter.UpdateCommand.Parameters(49).Value = CType(p50,Short)
            Me.Adapter.UpdateCommand.Parameters(50).Value = CType(p51,Short)
            Me.Adapter.UpdateCommand.Parameters(51).Value = CType(p52,Short)
            Me.Adapter.UpdateCommand.Parameters(52).Value = CType(p53,Short)
            Me.Adapter.UpdateCommand.Parameters(53).Value = CType(p54,Short)
            Me.Adapter.UpdateCommand.Parameters(54).Value = CType(p55,Short)
            Me.Adapter.UpdateCommand.Parameters(55).Value = CType(p56,Short)
            Me.Adapter.UpdateCommand.Parameters(56).Value = CType(p57,Short)
            If (p58.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(57).Value = CType(p58.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(57).Value = Global.System.DBNull.Value
            End If
            If (p59 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("p59")
            Else
                Me.Adapter.UpdateCommand.Parameters(58).Value = CType(p59,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal p2 As String, ByVal p3 As String, ByVal p4 As Boolean, ByVal p5 As Byte, ByVal p6 As Short, ByVal p7 As Short, ByVal p8 As Short, ByVal p9 As Short, ByVal p10 As Short, ByVal p11 As Short, ByVal p12 As Byte, ByVal p13 As Short, ByVal p14 As Short, ByVal p15 As Short, ByVal p16 As Short, ByVal p17 As Short, ByVal p18 As Short, ByVal p19 As Short, ByVal p20 As Short, ByVal p21 As Short, ByVal p22 As Short, ByVal p23 As Short, ByVal p24 As Short, ByVal p25 As Short, ByVal p26 As Short, ByVal p27 As Short, ByVal p28 As Short, ByVal p29 As Short, ByVal p30 As Short, ByVal p31 As Short, ByVal p32 As Short, ByVal p33 As Short, ByVal p34 As Short, ByVal p35 As Short, ByVal p36 As Short, ByVal p37 As Short, ByVal p38 As Short, ByVal p39 As Short, ByVal p40 As Short, ByVal p41 As Short, ByVal p42 As Short, ByVal p43 As Short, ByVal p44 As Short, ByVal p45 As Short, ByVal p46 As Short, ByVal p47 As Short, ByVal p48 As Short, ByVal p49 As Short, ByVal p50 As Short, ByVal p51 As Short, ByVal p52 As Short, ByVal p53 As Short, ByVal p54 As Short, ByVal p55 As Short, ByVal p56 As Short, ByVal p57 As Short, ByVal p58 As Global.System.Nullable(Of Boolean), ByVal p59 As String) As Integer
            Return Me.Update(p59, p2, p3, p4, p5, p6, p7, p8, p9, p10, p11, p12, p13, p14, p15, p16, p17, p18, p19, p20, p21, p22, p23, p24, p25, p26, p27, p28, p29, p30, p31, p32, p33, p34, p35, p36, p37, p38, p39, p40, p41, p42, p43, p44, p45, p46, p47, p48, p49, p50, p51, p52, p53, p54, p55, p56, p57, p58, p59)
        End Function
    End Class
    
End Namespace
