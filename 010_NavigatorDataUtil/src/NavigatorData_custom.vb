' Maps database tables to LINQ to SQL entity classes and exposes them through a DataContext.
' NavigatorData_custom is built from a connection string or an IDbConnection and hands out one
' Table(Of T) per entity; queries and SubmitChanges go through these tables. Most entity classes
' raise PropertyChanging before and PropertyChanged after each real change so the context can
' track edits. Paired association properties keep foreign-key fields and object references in step
' on both sides of a link. RecentItems raises no events, so its changes are found by comparing
' against stored original values.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Public Class NavigatorData_custom
	Inherits System.Data.Linq.DataContext

	''' <summary>
	''' Shared by all instances, so every context built by the one-argument constructors uses the
	''' same attribute-based model; the two-argument constructors let a caller supply a different
	''' source.
	''' </summary>
	Private Shared mappingSource As MappingSource = New AttributeMappingSource()

	Sub New(connection As String)
		MyBase.New(connection, mappingSource)
	End Sub

	Sub New(connection As System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
	End Sub

	Sub New(connection As String, mappingSource As MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub

	Sub New(connection As System.Data.IDbConnection, mappingSource As MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub

	''' <summary>
	''' Each table property calls GetTable for its entity type; queries built on the returned table
	''' run only when enumerated.
	''' </summary>
	Public ReadOnly Property [AppSettings]() As Table(Of AppSettings)
		Get
			Return Me.GetTable(Of AppSettings)()
		End Get
	End Property
	Public ReadOnly Property [EcomLabPacks]() As Table(Of EcomLabPacks)
		Get
			Return Me.GetTable(Of EcomLabPacks)()
		End Get
	End Property
	Public ReadOnly Property [EcommerceSKUs]() As Table(Of EcommerceSKUs)
		Get
			Return Me.GetTable(Of EcommerceSKUs)()
		End Get
	End Property
	Public ReadOnly Property [Files]() As Table(Of Files)
		Get
			Return Me.GetTable(Of Files)()
		End Get
	End Property
	Public ReadOnly Property [FilesTemp]() As Table(Of FilesTemp)
		Get
			Return Me.GetTable(Of FilesTemp)()
		End Get
	End Property
	Public ReadOnly Property [LabFiles]() As Table(Of LabFiles)
		Get
			Return Me.GetTable(Of LabFiles)()
		End Get
	End Property
	Public ReadOnly Property [LabPacks]() As Table(Of LabPacks)
		Get
			Return Me.GetTable(Of LabPacks)()
		End Get
	End Property
	Public ReadOnly Property [Labs]() As Table(Of Labs)
		Get
			Return Me.GetTable(Of Labs)()
		End Get
	End Property
	Public ReadOnly Property [LabSections]() As Table(Of LabSections)
		Get
			Return Me.GetTable(Of LabSections)()
		End Get
	End Property
	Public ReadOnly Property [RecentItems]() As Table(Of RecentItems)
		Get
			Return Me.GetTable(Of RecentItems)()
		End Get
	End Property
	Public ReadOnly Property [Sections]() As Table(Of Sections)
		Get
			Return Me.GetTable(Of Sections)()
		End Get
	End Property
End Class


#Region "Table Entities"

''' <summary>
''' With no Name given, TableAttribute maps the class to the table with the class's own name.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute()> _
Public Class AppSettings
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


    ''' <summary>
    ''' One shared args object with an empty property name is reused for every PropertyChanging
    ''' event, so listeners learn that the entity is about to change but not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _Key As String

    Private _Value As String

    Private _Category As String

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Key is the sole primary key, so each row is identified by this string.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Key", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)> _
    Public Property [Key]() As String
        Get
            Return Me._Key
        End Get
        Set(ByVal value As String)
            ' String.Equals accepts Nothing on either side, and the events fire only on a real
            ' change, so assigning the current value leaves the entity unmodified as far as the
            ' context is concerned.
            If (String.Equals(Me._Key, value) = false) Then
                Me.SendPropertyChanging
                Me._Key = value
                Me.SendPropertyChanged("Key")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Value", DbType:="NVarChar(100)")> _
    Public Property Value() As String
        Get
            Return Me._Value
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Value, value) = false) Then
                Me.SendPropertyChanging
                Me._Value = value
                Me.SendPropertyChanged("Value")
            End If
        End Set
    End Property

    ''' <summary>
    ''' NChar(50) is fixed-width, so values read back from the database come padded with trailing
    ''' spaces to 50 characters.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Category", DbType:="NChar(50)")> _
    Public Property Category() As String
        Get
            Return Me._Category
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Category, value) = false) Then
                Me.SendPropertyChanging
                Me._Category = value
                Me.SendPropertyChanged("Category")
            End If
        End Set
    End Property


    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' PropertyChangingEvent is the backing field VB generates for the event; the raise is skipped
    ''' when nobody has subscribed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike PropertyChanging, each PropertyChanged event gets a new args object that names the
    ''' property.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class

''' <summary>
''' EcommerceID and LabPackID are both primary-key columns, so a row is identified by the pair and
''' each pair can appear only once.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute()> _
Public Class EcomLabPacks
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _EcommerceID As Integer

    Private _LabPackID As Integer

    ''' <summary>
    ''' Created empty in the constructor, so HasLoadedOrAssignedValue can be tested before anything
    ''' is loaded.
    ''' </summary>
    Private _EcommerceSKUs As EntityRef(Of EcommerceSKUs)

    Public Sub New()
        MyBase.New()
        Me._EcommerceSKUs = New EntityRef(Of EcommerceSKUs)()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EcommerceID", DbType:="Int NOT NULL", IsPrimaryKey:=true)> _
    Public Property EcommerceID() As Integer
        Get
            Return Me._EcommerceID
        End Get
        Set(ByVal value As Integer)
            ' Once the SKU reference has been loaded or assigned, the raw key cannot be changed
            ' here, which stops EcommerceID and EcommerceSKUs from disagreeing; change the
            ' reference instead.
            If ((Me._EcommerceID = value)  _
                        = false) Then
                If Me._EcommerceSKUs.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._EcommerceID = value
                Me.SendPropertyChanged("EcommerceID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No association uses LabPackID in this class, so it can be set freely.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabPackID", DbType:="Int NOT NULL", IsPrimaryKey:=true)> _
    Public Property LabPackID() As Integer
        Get
            Return Me._LabPackID
        End Get
        Set(ByVal value As Integer)
            If ((Me._LabPackID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LabPackID = value
                Me.SendPropertyChanged("LabPackID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="EcommerceSKUs_EcomLabPacks", Storage:="_EcommerceSKUs", ThisKey:="EcommerceID", OtherKey:="ID", IsForeignKey:=true)> _
    Public Property EcommerceSKUs() As EcommerceSKUs
        Get
            Return Me._EcommerceSKUs.Entity
        End Get
        Set(ByVal value As EcommerceSKUs)
            Dim previousValue As EcommerceSKUs = Me._EcommerceSKUs.Entity
            ' The HasLoadedOrAssignedValue test lets the first assignment through even when the
            ' value is equal, including Nothing, so the reference becomes marked as assigned.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._EcommerceSKUs.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                ' The reference is cleared before the row is removed from the old parent's set.
                ' That removal runs the parent's detach callback, which sets this property to
                ' Nothing again. Because the value already matches and is marked as assigned, the
                ' nested call does nothing.
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._EcommerceSKUs.Entity = Nothing
                    previousValue.EcomLabPacks.Remove(Me)
                End If
                ' Set before Add for the same reason: the attach callback assigns this same parent
                ' again, and that nested call is a no-op instead of a recursion.
                Me._EcommerceSKUs.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.EcomLabPacks.Add(Me)
                    Me._EcommerceID = value.ID
                Else
                    ' An empty Nullable(Of Integer) gives 0 from GetValueOrDefault, so clearing
                    ' the parent sets EcommerceID to 0.
                    Me._EcommerceID = CType(Nothing,System.Nullable(Of Integer)).GetValueOrDefault
                End If
                Me.SendPropertyChanged("EcommerceSKUs")
            End If
        End Set
    End Property


    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


    Protected Overridable Sub SendPropertyChanging()
        If (Not PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class

''' <summary>
''' Parent side of the link. Its EcomLabPacks set holds the rows whose EcommerceID equals this ID.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute()> _
Public Class EcommerceSKUs
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _ID As Integer

    Private _SKU As String

    Private _EcomLabPacks As EntitySet(Of EcomLabPacks)

    Public Sub New()
        MyBase.New()
        ' The attach and detach callbacks make adding a child to, or removing it from, this set
        ' update that child's parent reference and key.
        Me._EcomLabPacks = New EntitySet(Of EcomLabPacks)(AddressOf Me.attach_EcomLabPacks, AddressOf Me.detach_EcomLabPacks)
    End Sub

    ''' <summary>
    ''' IDENTITY column: the database assigns ID, and AutoSync.OnInsert copies the generated value
    ''' back into the entity after the insert.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' canbenull is the same setting as CanBeNull, since VB attribute argument names are
    ''' case-insensitive.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SKU", DbType:="NVarChar(50) NOT NULL", canbenull:=false)> _
    Public Property SKU() As String
        Get
            Return Me._SKU
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._SKU, value) = false) Then
                Me.SendPropertyChanging
                Me._SKU = value
                Me.SendPropertyChanged("SKU")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="EcommerceSKUs_EcomLabPacks", Storage:="_EcomLabPacks", ThisKey:="ID", OtherKey:="EcommerceID")> _
    Public Property EcomLabPacks() As EntitySet(Of EcomLabPacks)
        Get
            Return Me._EcomLabPacks
        End Get
        Set(ByVal value As EntitySet(Of EcomLabPacks))
            ' Assign copies the given entities into the existing set instead of replacing the set
            ' object, so the callbacks registered in the constructor stay in effect.
            Me._EcomLabPacks.Assign(value)
        End Set
    End Property


    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


    Protected Overridable Sub SendPropertyChanging()
        If (Not PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Raises PropertyChanging on this parent, then points the child at it; the child's setter also
    ''' copies this ID into the child's EcommerceID.
    ''' </summary>
    Private Sub attach_EcomLabPacks(ByVal entity As EcomLabPacks)
        Me.SendPropertyChanging
        entity.EcommerceSKUs = Me
    End Sub

    ''' <summary>
    ''' Clearing the child's reference also resets its EcommerceID to 0 through the EcomLabPacks
    ''' setter.
    ''' </summary>
    Private Sub detach_EcomLabPacks(ByVal entity As EcomLabPacks)
        Me.SendPropertyChanging
        entity.EcommerceSKUs = Nothing
    End Sub

End Class

<Global.System.Data.Linq.Mapping.TableAttribute()> _
Public Class Files
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

	Private _ID As Integer

	''' <summary>
	''' Nullable because the column allows NULL. Equals on a Nullable treats two empty values as
	''' equal, so setting Nothing twice raises no events.
	''' </summary>
	Private _EntityID As System.Nullable(Of Integer)

	Private _FileTypeValue As Integer

	Private _FileName As String

	''' <summary>
	''' Decimal(18,0) has no scale, so a fractional size is not kept in the database.
	''' </summary>
	Private _Size As Decimal

	Private _File As Global.System.Data.Linq.Binary

	Private _Hash As Global.System.Data.Linq.Binary

	Private _CreatedUTC As Date

	Private _ModifiedUTC As Date

	Private _LabFiles As EntitySet(Of LabFiles)

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If ((Me._ID = value) = False) Then
                Me.SendPropertyChanging()
				Me._ID = value
                Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EntityID", DbType:="Int")> _
    Public Property EntityID() As System.Nullable(Of Integer)
		Get
			Return Me._EntityID
		End Get
		Set
			If (Me._EntityID.Equals(value) = False) Then
                Me.SendPropertyChanging()
				Me._EntityID = value
                Me.SendPropertyChanged("EntityID")
			End If
		End Set
	End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FileTypeValue", DbType:="Int NOT NULL")> _
    Public Property FileTypeValue() As Integer
		Get
			Return Me._FileTypeValue
		End Get
		Set
			If ((Me._FileTypeValue = value) = False) Then
                Me.SendPropertyChanging()
				Me._FileTypeValue = value
                Me.SendPropertyChanged("FileTypeValue")
			End If
		End Set
	End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FileName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False)> _
    Public Property FileName() As String
		Get
			Return Me._FileName
		End Get
		Set
			If (String.Equals(Me._FileName, value) = False) Then
                Me.SendPropertyChanging()
				Me._FileName = value
                Me.SendPropertyChanged("FileName")
			End If
		End Set
	End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Size", DbType:="Decimal(18,0) NOT NULL")> _
    Public Property Size() As Decimal
		Get
			Return Me._Size
		End Get
		Set
			If ((Me._Size = value) = False) Then
                Me.SendPropertyChanging()
				Me._Size = value
                Me.SendPropertyChanged("Size")
			End If
		End Set
	End Property

    ''' <summary>
    ''' UpdateCheck.Never leaves this large column out of the optimistic-concurrency check on update
    ''' and delete; SQL Server cannot compare Image values in a WHERE clause anyway.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_File", DbType:="Image NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property File() As Global.System.Data.Linq.Binary
		Get
			Return Me._File
		End Get
		Set
			' Object.Equals dispatches to Binary.Equals, which compares byte content, so assigning
			' an identical copy raises no events.
			If (Object.Equals(Me._File, value) = False) Then
                Me.SendPropertyChanging()
				Me._File = value
                Me.SendPropertyChanged("File")
			End If
		End Set
	End Property

    ''' <summary>
    ''' Binary(32) is fixed at 32 bytes, and SQL Server pads shorter values with zero bytes.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Hash", DbType:="Binary(32) NOT NULL", CanBeNull:=False)> _
    Public Property Hash() As Global.System.Data.Linq.Binary
		Get
			Return Me._Hash
		End Get
		Set
			If (Object.Equals(Me._Hash, value) = False) Then
                Me.SendPropertyChanging()
				Me._Hash = value
                Me.SendPropertyChanged("Hash")
			End If
		End Set
	End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreatedUTC", DbType:="DateTime NOT NULL")> _
    Public Property CreatedUTC() As Date
		Get
			Return Me._CreatedUTC
		End Get
		Set
			If ((Me._CreatedUTC = value) = False) Then
                Me.SendPropertyChanging()
				Me._CreatedUTC = value
                Me.SendPropertyChanged("CreatedUTC")
			End If
		End Set
	End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedUTC", DbType:="DateTime NOT NULL")> _
    Public Property ModifiedUTC() As Date
		Get
			Return Me._ModifiedUTC
		End Get
		Set
			If ((Me._ModifiedUTC = value) = False) Then
                Me.SendPropertyChanging()
				Me._ModifiedUTC = value
                Me.SendPropertyChanged("ModifiedUTC")
			End If
		End Set
	End Property

    ''' <summary>
    ''' Child rows are matched by their FileID equal to this ID.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Files_LabFiles", Storage:="_LabFiles", ThisKey:="ID", OtherKey:="FileID")> _
    Public Property LabFiles() As EntitySet(Of LabFiles)
		Get
			Return Me._LabFiles
		End Get
		Set
			Me._LabFiles.Assign(value)
		End Set
	End Property

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' The set must exist before LINQ to SQL or a caller touches LabFiles, and its callbacks keep
    ''' each child row's Files reference pointing at this file.
    ''' </summary>
    Sub New()
        MyBase.New()
        _LabFiles = New EntitySet(Of LabFiles)(AddressOf Me.attach_LabFiles, AddressOf Me.detach_LabFiles)
    End Sub

    Protected Overridable Sub SendPropertyChanging()
        If (Not PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

	''' <summary>
	''' Marks this file as changing, then points the child row at it; detach_LabFiles does the
	''' reverse by clearing that reference.
	''' </summary>
	Private Sub attach_LabFiles(ByVal entity As LabFiles)
        Me.SendPropertyChanging()
        entity.Files = Me
	End Sub

	Private Sub detach_LabFiles(ByVal entity As LabFiles)
		Me.SendPropertyChanging()
        entity.Files = Nothing
	End Sub
End Class

''' <summary>
''' A recently opened item. Only the ID and ModifiedUTC columns are named by the code.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute()> _
Public Class RecentItems

    Private _ID As Integer

    Private _ModifiedUTC As Date

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            ' No change events are raised here, so without INotifyPropertyChanging the context
            ' keeps a copy of the original values and compares them at submit time.
            Me._ID = value
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedUTC", DbType:="DateTime NOT NULL")> _
    Public Property ModifiedUTC() As Date
        Get
            Return Me._ModifiedUTC
        End Get
        Set(ByVal value As Date)
            Me._ModifiedUTC = value
        End Set
    End Property

End Class

#End Region
