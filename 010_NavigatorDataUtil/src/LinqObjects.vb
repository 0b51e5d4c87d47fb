' Maps six database tables to LINQ to SQL entity classes through Table, Column and Association
' attributes, with each private field named as the Storage of its column. Each scalar column
' setter compares the new value with the stored one and, only when they differ, raises
' PropertyChanging, writes the field and raises PropertyChanged, which lets a DataContext track
' edits. FilesTemp stands alone, while LabPacks, Labs and Sections hold EntitySet collections
' whose attach and detach callbacks set the back-reference on LabFiles, LabSections and Sections
' rows. Those child classes hold EntityRef references whose setters keep the reference, the
' parent's collection and the scalar key column in step. Once a reference is loaded or assigned,
' its key column can no longer be changed directly.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' Row holding one stored file keyed by its name; it has no associations, so its setters only
''' guard, notify and write.
''' </summary>
<Table()>  _
Public Class FilesTemp
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _FileName As String
	
	Private _FileTypeValue As Integer
	
	Private _Data As Binary
	
	Private _Hash As Binary
	
	Private _Size As Decimal
	
	Private _CreatedUTC As Date
	
	Private _ModifiedUTC As Date
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' One shared instance serves every PropertyChanging raise in this class; its property name is
	''' empty, so listeners learn that the entity is about to change but not which property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' FileName is the primary key. String.Equals is an ordinal, case-sensitive comparison, so
	''' changing "a.txt" to "A.txt" counts as a change and raises both events.
	''' </summary>
	<Column(Storage:="_FileName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
	Public Property FileName() As String
		Get
			Return Me._FileName
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side, so assigning Nothing over
			' Nothing raises no events.
			If (String.Equals(Me._FileName, value) = false) Then
				' PropertyChanging is raised before the field is written so that listeners still
				' see the old value; moving it after the assignment would show them the new one.
				Me.SendPropertyChanging
				Me._FileName = value
				Me.SendPropertyChanged("FileName")
			End If
		End Set
	End Property
	
	<Column(Storage:="_FileTypeValue", DbType:="Int NOT NULL")>  _
	Public Property FileTypeValue() As Integer
		Get
			Return Me._FileTypeValue
		End Get
		Set
			' Value-type columns are compared with =, so assigning the value already held raises
			' no events.
			If ((Me._FileTypeValue = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._FileTypeValue = value
				Me.SendPropertyChanged("FileTypeValue")
			End If
		End Set
	End Property
	
	''' <summary>
	''' UpdateCheck.Never leaves this image column out of the optimistic concurrency comparison when
	''' an updated row is written back.
	''' </summary>
	<Column(Storage:="_Data", DbType:="Image NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property Data() As Binary
		Get
			Return Me._Data
		End Get
		Set
			' Object.Equals treats two Nothing values as equal and otherwise calls Equals on the
			' stored Binary, so the comparison follows Binary's own equality rather than reference
			' identity alone.
			If (Object.Equals(Me._Data, value) = false) Then
				Me.SendPropertyChanging
				Me._Data = value
				Me.SendPropertyChanged("Data")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The column is a fixed 32-byte binary that may not be null; the setter itself accepts any
	''' length or Nothing.
	''' </summary>
	<Column(Storage:="_Hash", DbType:="Binary(32) NOT NULL", CanBeNull:=false)>  _
	Public Property Hash() As Binary
		Get
			Return Me._Hash
		End Get
		Set
			If (Object.Equals(Me._Hash, value) = false) Then
				Me.SendPropertyChanging
				Me._Hash = value
				Me.SendPropertyChanged("Hash")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Decimal(18,0) has no fractional digits, so the column holds whole numbers of up to 18 digits
	''' even though the property type is Decimal.
	''' </summary>
	<Column(Storage:="_Size", DbType:="Decimal(18,0) NOT NULL")>  _
	Public Property Size() As Decimal
		Get
			Return Me._Size
		End Get
		Set
			If ((Me._Size = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Size = value
				Me.SendPropertyChanged("Size")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The Date is stored as given; nothing here converts it to UTC or checks its Kind.
	''' </summary>
	<Column(Storage:="_CreatedUTC", DbType:="DateTime NOT NULL")>  _
	Public Property CreatedUTC() As Date
		Get
			Return Me._CreatedUTC
		End Get
		Set
			If ((Me._CreatedUTC = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CreatedUTC = value
				Me.SendPropertyChanged("CreatedUTC")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ModifiedUTC", DbType:="DateTime NOT NULL")>  _
	Public Property ModifiedUTC() As Date
		Get
			Return Me._ModifiedUTC
		End Get
		Set
			If ((Me._ModifiedUTC = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ModifiedUTC = value
				Me.SendPropertyChanged("ModifiedUTC")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Used by every setter in this class; it sends the shared empty-name argument rather than the
	''' name of the property about to change.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent Is Nothing)) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Unlike the changing notification, this allocates a new argument carrying the exact property
	''' name, so subscribers can tell which column changed.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(propertyName As [String])
		If (Not (Me.PropertyChangedEvent Is Nothing)) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

''' <summary>
''' Join row linking one Files row to one Labs row; LabID and FileID together form the primary key,
''' and each is also a foreign key backed by an EntityRef.
''' </summary>
<Table()>  _
Public Class LabFiles
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _LabID As Integer
	
	Private _FileID As Integer
	
	Private _Files As EntityRef(Of Files)
	
	Private _Labs As EntityRef(Of Labs)
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Fresh EntityRefs start with no loaded or assigned value, so LabID and FileID can be set
	''' directly on a new row until a Files or Labs reference is assigned.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._Files = New EntityRef(Of Files)
		Me._Labs = New EntityRef(Of Labs)
	End Sub
	
	<Column(Storage:="_LabID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property LabID() As Integer
		Get
			Return Me._LabID
		End Get
		Set
			If ((Me._LabID = value)  _
						= false) Then
				' Once the Labs reference has been loaded or assigned, LabID may change only
				' through the Labs property, which keeps key and reference in agreement. Example:
				' after Labs is set to a lab with ID 5, setting LabID to 7 throws, whereas setting
				' it to 5 does not because the equality test runs first.
				If Me._Labs.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._LabID = value
				Me.SendPropertyChanged("LabID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_FileID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property FileID() As Integer
		Get
			Return Me._FileID
		End Get
		Set
			If ((Me._FileID = value)  _
						= false) Then
				' Same rule as LabID: after Files is loaded or assigned, FileID can only follow
				' it.
				If Me._Files.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._FileID = value
				Me.SendPropertyChanged("FileID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Links FileID here to the ID of the Files row; this side owns the foreign key.
	''' </summary>
	<Association(Name:="Files_LabFiles", Storage:="_Files", ThisKey:="FileID", OtherKey:="ID", IsForeignKey:=true)>  _
	Public Property Files() As Files
		Get
			Return Me._Files.Entity
		End Get
		Set
			' The old entity is captured first so it can be removed from its collection after the
			' reference is cleared.
			Dim previousValue As Files = Me._Files.Entity
			' The OrElse branch forces the first assignment through even when the value is
			' unchanged. Example: on a new row, setting Files to Nothing finds both sides Nothing,
			' but HasLoadedOrAssignedValue is False, so the body runs, FileID becomes 0 and the
			' reference now counts as assigned.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Files.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' The reference is cleared before Remove so that any call back into this
					' setter during Remove finds it already empty.
					Me._Files.Entity = Nothing
					previousValue.LabFiles.Remove(Me)
				End If
				Me._Files.Entity = value
				If (Not (value) Is Nothing) Then
					' The reference was set just above, so a call back into this setter during Add
					' sees an equal, assigned value and does nothing.
					value.LabFiles.Add(Me)
					' The field is written directly, so the FileID setter's guard and its own
					' notifications are skipped. The key is copied once, so a parent whose ID is
					' still 0 gives 0 here.
					Me._FileID = value.ID
				Else
					' Assigning Nothing to an Integer in Visual Basic stores 0, so unlinking
					' leaves FileID at 0.
					Me._FileID = Nothing
				End If
				Me.SendPropertyChanged("Files")
			End If
		End Set
	End Property
	
	<Association(Name:="Labs_LabFiles", Storage:="_Labs", ThisKey:="LabID", OtherKey:="ID", IsForeignKey:=true)>  _
	Public Property Labs() As Labs
		Get
			Return Me._Labs.Entity
		End Get
		Set
			Dim previousValue As Labs = Me._Labs.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Labs.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' Clearing first matters here: Remove on the old lab's LabFiles runs
					' detach_LabFiles, which sets this Labs property to Nothing again; that nested
					' call sees Nothing against Nothing with an assigned reference and returns
					' without effect.
					Me._Labs.Entity = Nothing
					previousValue.LabFiles.Remove(Me)
				End If
				Me._Labs.Entity = value
				If (Not (value) Is Nothing) Then
					' Add runs attach_LabFiles on the lab, which sets Labs to the same lab; since
					' the reference already equals it, the nested call is a no-op.
					value.LabFiles.Add(Me)
					Me._LabID = value.ID
				Else
					' Nothing converts to 0, so LabID reads 0 after the row is detached from its
					' lab.
					Me._LabID = Nothing
				End If
				Me.SendPropertyChanged("Labs")
			End If
		End Set
	End Property
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent Is Nothing)) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(propertyName As [String])
		If (Not (Me.PropertyChangedEvent Is Nothing)) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

''' <summary>
''' Parent row for Sections; its ID is generated by the database, and each Sections row points back
''' to it through LabPackID.
''' </summary>
<Table()>  _
Public Class LabPacks
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _ID As Integer
	
	Private _SKU As String
	
	Private _Name As String
	
	Private _Description As String
	
	Private _Ordinal As Global.System.Nullable(Of Integer)
	
	Private _ModifiedUTC As Date
	
	Private _Sections As EntitySet(Of Sections)
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Public Sub New()
		MyBase.New
		' The EntitySet calls attach_Sections for each entity added and detach_Sections for each
		' one removed, which keeps each child's LabPacks reference and LabPackID matching this
		' collection.
		Me._Sections = New EntitySet(Of Sections)(AddressOf Me.attach_Sections, AddressOf Me.detach_Sections)
	End Sub
	
	''' <summary>
	''' IDENTITY with IsDbGenerated means the database supplies the value, and AutoSync.OnInsert
	''' reads it back into this property after the row is inserted; until then it is 0 on a new
	''' object.
	''' </summary>
	<Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If ((Me._ID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The column allows 14 characters; the setter does not check length.
	''' </summary>
	<Column(Storage:="_SKU", DbType:="NVarChar(14) NOT NULL", CanBeNull:=false)>  _
	Public Property SKU() As String
		Get
			Return Me._SKU
		End Get
		Set
			If (String.Equals(Me._SKU, value) = false) Then
				Me.SendPropertyChanging
				Me._SKU = value
				Me.SendPropertyChanged("SKU")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Name", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Description", DbType:="NVarChar(500)")>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			If (String.Equals(Me._Description, value) = false) Then
				Me.SendPropertyChanging
				Me._Description = value
				Me.SendPropertyChanged("Description")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Ordinal", DbType:="Int")>  _
	Public Property Ordinal() As Global.System.Nullable(Of Integer)
		Get
			Return Me._Ordinal
		End Get
		Set
			' Nullable Equals treats two empty values as equal and an empty value as different
			' from 0, so changing Nothing to 0 raises both events.
			If (Me._Ordinal.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Ordinal = value
				Me.SendPropertyChanged("Ordinal")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ModifiedUTC", DbType:="DateTime NOT NULL")>  _
	Public Property ModifiedUTC() As Date
		Get
			Return Me._ModifiedUTC
		End Get
		Set
			If ((Me._ModifiedUTC = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ModifiedUTC = value
				Me.SendPropertyChanged("ModifiedUTC")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-to-many: every Sections row whose LabPackID equals this ID belongs to this set.
	''' </summary>
	<Association(Name:="LabPacks_Sections", Storage:="_Sections", ThisKey:="ID", OtherKey:="LabPackID")>  _
	Public Property Sections() As EntitySet(Of Sections)
		Get
			Return Me._Sections
		End Get
		Set
			' Assign replaces the contents of the existing set instead of the field, so the set
			' keeps its attach and detach callbacks.
			Me._Sections.Assign(value)
		End Set
	End Property
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent Is Nothing)) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(propertyName As [String])
		If (Not (Me.PropertyChangedEvent Is Nothing)) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Raises a changing notification on this pack, then sets the child's LabPacks reference, whose
	''' setter copies this pack's ID into the child's LabPackID.
	''' </summary>
	Private Sub attach_Sections(entity As Sections)
		Me.SendPropertyChanging
		entity.LabPacks = Me
	End Sub
	
	''' <summary>
	''' Clearing the child's reference also sets its LabPackID to 0 through that setter's Nothing
	''' branch.
	''' </summary>
	Private Sub detach_Sections(entity As Sections)
		Me.SendPropertyChanging
		entity.LabPacks = Nothing
	End Sub
End Class

''' <summary>
''' Parent row for both join tables, LabFiles and LabSections, each matched on its LabID.
''' </summary>
<Table()>  _
Public Class Labs
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _ID As Integer
	
	Private _SKU As String
	
	Private _Name As String
	
	Private _Description As String
	
	Private _CompiledCurriculum As Integer
	
	Private _ExclusiveCurriculum As String
	
	Private _StartPage As Global.System.Nullable(Of Integer)
	
	Private _ScrollOffset As Global.System.Nullable(Of Decimal)
	
	Private _Ordinal As Global.System.Nullable(Of Integer)
	
	Private _General As String
	
	Private _ModifiedUTC As Date
	
	Private _LabFiles As EntitySet(Of LabFiles)
	
	Private _LabSections As EntitySet(Of LabSections)
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Public Sub New()
		MyBase.New
		' Each collection gets its own pair of callbacks, so additions and removals update the
		' matching back-reference on the join row.
		Me._LabFiles = New EntitySet(Of LabFiles)(AddressOf Me.attach_LabFiles, AddressOf Me.detach_LabFiles)
		Me._LabSections = New EntitySet(Of LabSections)(AddressOf Me.attach_LabSections, AddressOf Me.detach_LabSections)
	End Sub
	
	''' <summary>
	''' Same database-generated key pattern as LabPacks.ID: 0 on a new object until the insert fills
	''' it in.
	''' </summary>
	<Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If ((Me._ID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_SKU", DbType:="NVarChar(14) NOT NULL", CanBeNull:=false)>  _
	Public Property SKU() As String
		Get
			Return Me._SKU
		End Get
		Set
			If (String.Equals(Me._SKU, value) = false) Then
				Me.SendPropertyChanging
				Me._SKU = value
				Me.SendPropertyChanged("SKU")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Name", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Description", DbType:="NVarChar(1000)")>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			If (String.Equals(Me._Description, value) = false) Then
				Me.SendPropertyChanging
				Me._Description = value
				Me.SendPropertyChanged("Description")
			End If
		End Set
	End Property
	
	<Column(Storage:="_CompiledCurriculum", DbType:="Int NOT NULL")>  _
	Public Property CompiledCurriculum() As Integer
		Get
			Return Me._CompiledCurriculum
		End Get
		Set
			If ((Me._CompiledCurriculum = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CompiledCurriculum = value
				Me.SendPropertyChanged("CompiledCurriculum")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ExclusiveCurriculum", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
	Public Property ExclusiveCurriculum() As String
		Get
			Return Me._ExclusiveCurriculum
		End Get
		Set
			If (String.Equals(Me._ExclusiveCurriculum, value) = false) Then
				Me.SendPropertyChanging
				Me._ExclusiveCurriculum = value
				Me.SendPropertyChanged("ExclusiveCurriculum")
			End If
		End Set
	End Property
	
	<Column(Storage:="_StartPage", DbType:="Int")>  _
	Public Property StartPage() As Global.System.Nullable(Of Integer)
		Get
			Return Me._StartPage
		End Get
		Set
			If (Me._StartPage.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._StartPage = value
				Me.SendPropertyChanged("StartPage")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Decimal(18,0) keeps no fractional digits; the nullable type lets the column stay empty.
	''' </summary>
	<Column(Storage:="_ScrollOffset", DbType:="Decimal(18,0)")>  _
	Public Property ScrollOffset() As Global.System.Nullable(Of Decimal)
		Get
			Return Me._ScrollOffset
		End Get
		Set
			If (Me._ScrollOffset.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ScrollOffset = value
				Me.SendPropertyChanged("ScrollOffset")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Ordinal", DbType:="Int")>  _
	Public Property Ordinal() As Global.System.Nullable(Of Integer)
		Get
			Return Me._Ordinal
		End Get
		Set
			If (Me._Ordinal.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Ordinal = value
				Me.SendPropertyChanged("Ordinal")
			End If
		End Set
	End Property
	
	<Column(Storage:="_General", DbType:="NVarChar(256)")>  _
	Public Property General() As String
		Get
			Return Me._General
		End Get
		Set
			If (String.Equals(Me._General, value) = false) Then
				Me.SendPropertyChanging
				Me._General = value
				Me.SendPropertyChanged("General")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ModifiedUTC", DbType:="DateTime NOT NULL")>  _
	Public Property ModifiedUTC() As Date
		Get
			Return Me._ModifiedUTC
		End Get
		Set
			If ((Me._ModifiedUTC = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ModifiedUTC = value
				Me.SendPropertyChanged("ModifiedUTC")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-to-many to the LabFiles rows whose LabID equals this ID.
	''' </summary>
	<Association(Name:="Labs_LabFiles", Storage:="_LabFiles", ThisKey:="ID", OtherKey:="LabID")>  _
	Public Property LabFiles() As EntitySet(Of LabFiles)
		Get
			Return Me._LabFiles
		End Get
		Set
			Me._LabFiles.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Labs_LabSections", Storage:="_LabSections", ThisKey:="ID", OtherKey:="LabID")>  _
	Public Property LabSections() As EntitySet(Of LabSections)
		Get
			Return Me._LabSections
		End Get
		Set
			Me._LabSections.Assign(value)
		End Set
	End Property
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent Is Nothing)) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(propertyName As [String])
		If (Not (Me.PropertyChangedEvent Is Nothing)) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Sets the join row's Labs reference, which copies this lab's ID into its LabID.
	''' </summary>
	Private Sub attach_LabFiles(entity As LabFiles)
		Me.SendPropertyChanging
		entity.Labs = Me
	End Sub
	
	''' <summary>
	''' Clearing the join row's Labs reference sets its LabID to 0; the row itself is not deleted
	''' here.
	''' </summary>
	Private Sub detach_LabFiles(entity As LabFiles)
		Me.SendPropertyChanging
		entity.Labs = Nothing
	End Sub
	
	Private Sub attach_LabSections(entity As LabSections)
		Me.SendPropertyChanging
		entity.Labs = Me
	End Sub
	
	Private Sub detach_LabSections(entity As LabSections)
		Me.SendPropertyChanging
		entity.Labs = Nothing
	End Sub
End Class

''' <summary>
''' Join row linking a Labs row with a Sections row; LabID and SectionID form the composite primary
''' key, each guarded like the keys of LabFiles.
''' </summary>
<Table()>  _
Public Class LabSections
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _LabID As Integer
	
	Private _SectionID As Integer
	
	Private _Labs As EntityRef(Of Labs)
	
	Private _Sections As EntityRef(Of Sections)
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Public Sub New()
		MyBase.New
		Me._Labs = New EntityRef(Of Labs)
		Me._Sections = New EntityRef(Of Sections)
	End Sub
	
	<Column(Storage:="_LabID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property LabID() As Integer
		Get
			Return Me._LabID
		End Get
		Set
			If ((Me._LabID = value)  _
						= false) Then
				' LabID can no longer be changed directly once Labs is loaded or assigned; change
				' it through Labs instead.
				If Me._Labs.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._LabID = value
				Me.SendPropertyChanged("LabID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_SectionID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property SectionID() As Integer
		Get
			Return Me._SectionID
		End Get
		Set
			If ((Me._SectionID = value)  _
						= false) Then
				' Same guard for SectionID against the Sections reference.
				If Me._Sections.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._SectionID = value
				Me.SendPropertyChanged("SectionID")
			End If
		End Set
	End Property
	
	<Association(Name:="Labs_LabSections", Storage:="_Labs", ThisKey:="LabID", OtherKey:="ID", IsForeignKey:=true)>  _
	Public Property Labs() As Labs
		Get
			Return Me._Labs.Entity
		End Get
		Set
			Dim previousValue As Labs = Me._Labs.Entity
			' As in LabFiles, the first assignment always runs even when both sides are Nothing,
			' marking the reference as assigned.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Labs.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Labs.Entity = Nothing
					' Remove runs detach_LabSections on the old lab, which sets Labs to Nothing
					' again; because the reference was cleared just above, that nested call does
					' nothing.
					previousValue.LabSections.Remove(Me)
				End If
				Me._Labs.Entity = value
				If (Not (value) Is Nothing) Then
					' Add runs attach_LabSections, which assigns the same lab back; the reference
					' already holds it, so the nested call is a no-op.
					value.LabSections.Add(Me)
					Me._LabID = value.ID
				Else
					Me._LabID = Nothing
				End If
				Me.SendPropertyChanged("Labs")
			End If
		End Set
	End Property
	
	<Association(Name:="Sections_LabSections", Storage:="_Sections", ThisKey:="SectionID", OtherKey:="ID", IsForeignKey:=true)>  _
	Public Property Sections() As Sections
		Get
			Return Me._Sections.Entity
		End Get
		Set
			Dim previousValue As Sections = Me._Sections.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Sections.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Sections.Entity = Nothing
					' Removal calls the old section's detach_LabSections, which re-enters this
					' setter with Nothing and finds nothing to do.
					previousValue.LabSections.Remove(Me)
				End If
				Me._Sections.Entity = value
				If (Not (value) Is Nothing) Then
					value.LabSections.Add(Me)
					' SectionID follows the section's current ID; a section not yet inserted still
					' has ID 0.
					Me._SectionID = value.ID
				Else
					' Nothing converts to 0, so SectionID reads 0 once the row is unlinked.
					Me._SectionID = Nothing
				End If
				Me.SendPropertyChanged("Sections")
			End If
		End Set
	End Property
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent Is Nothing)) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(propertyName As [String])
		If (Not (Me.PropertyChangedEvent Is Nothing)) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

''' <summary>
''' A section of a lab pack, linked to its labs through LabSections.
''' </summary>
<Table()>  _
Public Class Sections
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _ID As Integer
	
	''' <summary>
	''' Foreign key to LabPacks.ID; it follows the LabPacks reference once that has been set.
	''' </summary>
	Private _LabPackID As Integer
	
	Private _SKU As String
	
	Private _Name As String
	
	Private _Ordinal As Global.System.Nullable(Of Integer)
	
	Private _ModifiedUTC As Date
	
	Private _LabSections As EntitySet(Of LabSections)
	
	Private _LabPacks As EntityRef(Of LabPacks)
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Public Sub New()
		MyBase.New
		' The LabSections set reports additions and removals to this section's callbacks. The
		' EntityRef starts with no value, so LabPackID can be set directly until LabPacks is
		' assigned.
		Me._LabSections = New EntitySet(Of LabSections)(AddressOf Me.attach_LabSections, AddressOf Me.detach_LabSections)
		Me._LabPacks = New EntityRef(Of LabPacks)
	End Sub
	
	''' <summary>
	''' Database-generated like the other IDENTITY keys; join rows copy it when linked, so linking
	''' before the insert copies 0.
	''' </summary>
	<Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If ((Me._ID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_LabPackID", DbType:="Int NOT NULL")>  _
	Public Property LabPackID() As Integer
		Get
			Return Me._LabPackID
		End Get
		Set
			If ((Me._LabPackID = value)  _
						= false) Then
				' After LabPacks is loaded or assigned, setting a different LabPackID throws;
				' change the pack through LabPacks.
				If Me._LabPacks.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._LabPackID = value
				Me.SendPropertyChanged("LabPackID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_SKU", DbType:="NVarChar(14) NOT NULL", CanBeNull:=false)>  _
	Public Property SKU() As String
		Get
			Return Me._SKU
		End Get
		Set
			If (String.Equals(Me._SKU, value) = false) Then
				Me.SendPropertyChanging
				Me._SKU = value
				Me.SendPropertyChanged("SKU")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Name", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Ordinal", DbType:="Int")>  _
	Public Property Ordinal() As Global.System.Nullable(Of Integer)
		Get
			Return Me._Ordinal
		End Get
		Set
			If (Me._Ordinal.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Ordinal = value
				Me.SendPropertyChanged("Ordinal")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ModifiedUTC", DbType:="DateTime NOT NULL")>  _
	Public Property ModifiedUTC() As Date
		Get
			Return Me._ModifiedUTC
		End Get
		Set
			If ((Me._ModifiedUTC = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ModifiedUTC = value
				Me.SendPropertyChanged("ModifiedUTC")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-to-many to the LabSections rows whose SectionID equals this ID.
	''' </summary>
	<Association(Name:="Sections_LabSections", Storage:="_LabSections", ThisKey:="ID", OtherKey:="SectionID")>  _
	Public Property LabSections() As EntitySet(Of LabSections)
		Get
			Return Me._LabSections
		End Get
		Set
			Me._LabSections.Assign(value)
		End Set
	End Property
	
	<Association(Name:="LabPacks_Sections", Storage:="_LabPacks", ThisKey:="LabPackID", OtherKey:="ID", IsForeignKey:=true)>  _
	Public Property LabPacks() As LabPacks
		Get
			Return Me._LabPacks.Entity
		End Get
		Set
			Dim previousValue As LabPacks = Me._LabPacks.Entity
			' The first assignment always runs, even with an unchanged Nothing, so afterwards the
			' reference counts as assigned and LabPackID is locked.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._LabPacks.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._LabPacks.Entity = Nothing
					' Remove on the old pack's Sections calls detach_Sections, which sets LabPacks
					' to Nothing again; the reference is already cleared, so that nested call is a
					' no-op.
					previousValue.Sections.Remove(Me)
				End If
				Me._LabPacks.Entity = value
				If (Not (value) Is Nothing) Then
					' Add calls attach_Sections on the new pack, which assigns the same pack back
					' and returns at once.
					value.Sections.Add(Me)
					Me._LabPackID = value.ID
				Else
					' Nothing converts to 0, so a section detached from its pack has LabPackID 0.
					Me._LabPackID = Nothing
				End If
				Me.SendPropertyChanged("LabPacks")
			End If
		End Set
	End Property
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent Is Nothing)) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(propertyName As [String])
		If (Not (Me.PropertyChangedEvent Is Nothing)) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Sets the join row's Sections reference, which copies this section's ID into its SectionID.
	''' </summary>
	Private Sub attach_LabSections(entity As LabSections)
		Me.SendPropertyChanging
		entity.Sections = Me
	End Sub
	
	''' <summary>
	''' Clears the join row's Sections reference, leaving its SectionID at 0.
	''' </summary>
	Private Sub detach_LabSections(entity As LabSections)
		Me.SendPropertyChanging
		entity.Sections = Nothing
	End Sub
End Class
