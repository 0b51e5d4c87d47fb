Imports NavigatorDataUtil
Namespace Global.LabPackConversion
''' <summary>
''' One key/value pair from a lab-package INI file. Both values start as empty strings.
''' </summary>
Public Class INIEntry

    ''' <summary>
    ''' These values are held as Object, but the setters store only the strings passed in, and the
    ''' getters convert them back with CStr.
    ''' </summary>
    Private _entryName As Object = ""
    Private _value As Object = ""

    Property entryName() As String
        Get
            Return CStr(_entryName)
        End Get
        Set(ByVal value As String)
            _entryName = value
        End Set
    End Property
    ''' <summary>
    ''' Inside the setter the parameter named value hides the property of the same name, so the
    ''' assignment below stores the argument.
    ''' </summary>
    Property value() As String
        Get
            Return CStr(_value)
        End Get
        Set(ByVal value As String)
            _value = value

        End Set
    End Property
End Class
''' <summary>
''' All the per-lab values of one INI section. Every entry except SKU is created up front; SKU stays
''' Nothing until assigned.
''' </summary>
Public Class INILabEntry
    

    ''' <summary>
    ''' ReadLabsFromIniFile writes entryName and value straight onto these objects, so they have to
    ''' exist before it runs.
    ''' </summary>
    Private _title As New INIEntry
    Private _labFile As New INIEntry
    Private _topFile As New INIEntry
    Private _loadingNwcFile As New INIEntry
    Private _gradingNwcFile As New INIEntry
    Private _curriculumTags As New INIEntry
    Private _description As New INIEntry
    Private _picture As New INIEntry
    ''' <summary>
    ''' ReadLabsFromIniFile assigns a new INIEntry here before setting its fields. Any other code
    ''' that builds an INILabEntry must do the same before it touches SKU.entryName.
    ''' </summary>
    Private _SKU As INIEntry

    Public Property title() As INIEntry
        Get
            Return _title
        End Get
        Set(ByVal value As INIEntry)
            _title = value
        End Set
    End Property
    Public Property picture() As INIEntry
        Get
            Return _picture
        End Get
        Set(ByVal value As INIEntry)
            _picture = value
        End Set
    End Property
    Public Property labFile() As INIEntry
        Get
            Return _labFile
        End Get
        Set(ByVal value As INIEntry)
            _labFile = value
        End Set
    End Property
    Public Property topFile() As INIEntry
        Get
            Return _topFile
        End Get
        Set(ByVal value As INIEntry)
            _topFile = value
        End Set
    End Property
    Public Property loadingNwcFile() As INIEntry
        Get
            Return _loadingNwcFile
        End Get
        Set(ByVal value As INIEntry)
            _loadingNwcFile = value
        End Set
    End Property
    Public Property gradingNwcFile() As INIEntry
        Get
            Return _gradingNwcFile
        End Get
        Set(ByVal value As INIEntry)
            _gradingNwcFile = value
        End Set
    End Property
    Public Property curriculumTags() As INIEntry
        Get
            Return _curriculumTags
        End Get
        Set(ByVal value As INIEntry)
            _curriculumTags = value
        End Set
    End Property
    Public Property description() As INIEntry
        Get
            Return _description
        End Get
        Set(ByVal value As INIEntry)
            _description = value
        End Set
    End Property
    Public Property SKU() As INIEntry
        Get
            Return _SKU
        End Get
        Set(ByVal value As INIEntry)
            _SKU = value
        End Set
    End Property

End Class
''' <summary>
''' A parsed lab-package INI file. sections holds INISection objects and is Nothing until
''' ReadLabsFromIniFile runs.
''' </summary>
Public Class INILabPackage
    ''' <summary>
    ''' Only the constructor sets this path, and ReadLabsFromIniFile opens it again on each call.
    ''' </summary>
    Private _pathToIniFile As String
    Private _labPackTitle As String = ""
    ''' <summary>
    ''' This count controls how many SECTIONn groups are read. Until ReadLabsFromIniFile runs, it
    ''' keeps its default of 0.
    ''' </summary>
    Private _numberOfSections As Integer
    ''' <summary>
    ''' Each read overwrites this with the sku key under General, replacing any value set through
    ''' the SKU property.
    ''' </summary>
    Private _SKU As String
    ''' <summary>
    ''' sections holds INISection items in index order, so sections(i) came from SECTIONi.
    ''' </summary>
    Public sections As ArrayList




    Public ReadOnly Property pathToIniFile() As String
        Get
            Return _pathToIniFile
        End Get
    End Property
    Public ReadOnly Property labPackTitle() As String
        Get
            Return _labPackTitle
        End Get
    End Property
    
    Public ReadOnly Property numberOfSections() As Integer
        Get
            Return _numberOfSections
        End Get
    End Property
    Public Property SKU() As String
        Get
            Return _SKU
        End Get
        Set(ByVal value As String)
            _SKU = value
        End Set
    End Property


    ''' <summary>
    ''' Every call replaces sections with a new list. Missing keys read as "" or 0, so a missing
    ''' section count yields no sections.
    ''' </summary>
    Public Sub ReadLabsFromIniFile()
        ' The reader is built from the stored path, so every value read below comes from that one
        ' file.
        Dim reader As New IniReader(_pathToIniFile)
        Dim lab As New INILabEntry
        sections = New ArrayList
        Dim labIndex As Integer
        _labPackTitle = reader.ReadString("General", "tabtitle", "")
        _SKU = reader.ReadString("General", "sku", "")
        ' A count of 0 or less skips the loop and leaves sections empty. For example, a
        ' NumOfSections of 3 reads SECTION0, SECTION1 and SECTION2.
        _numberOfSections = reader.ReadInteger("GENERAL", "NumOfSections", 0)


        ' Sections are named SECTION0 up to SECTIONn-1, where n is NumOfSections.
        For sectInd As Integer = 0 To _numberOfSections - 1
            Dim sect As New INISection
            Dim sectKey As String = "SECTION" & sectInd
            ' The inner loop creates exactly this many entries whether or not their keys exist,
            ' and keys that are absent read as "".
            sect.numOfLabs = reader.ReadInteger(sectKey, "numberofentries", 0)
            sect.name = reader.ReadString(sectKey, "sectionname", "")
            sect.SKU = reader.ReadString(sectKey, "sku", "")
            ' Each lab's keys carry its index as a suffix. For labIndex 2 the keys read are sku2,
            ' lab2, link2, topfile2 and so on.
            For labIndex = 0 To sect.numOfLabs - 1
                ' A fresh object is needed on each pass because sect.labs keeps references.
                ' Reusing one entry would make every item show the last lab read.
                lab = New INILabEntry
                ' SKU starts as Nothing, so the entry has to be created before entryName can be
                ' set.
                lab.SKU = New INIEntry
                lab.SKU.entryName = "sku" & labIndex
                lab.SKU.value = reader.ReadString(sectKey, lab.SKU.entryName, "")
                lab.title.entryName = "lab" & labIndex
                lab.title.value = reader.ReadString(sectKey, lab.title.entryName, "")
                lab.labFile.entryName = "link" & labIndex
                lab.labFile.value = reader.ReadString(sectKey, lab.labFile.entryName, "")
                lab.topFile.entryName = "topfile" & labIndex
                lab.topFile.value = reader.ReadString(sectKey, lab.topFile.entryName, "")
                lab.picture.entryName = "picture" & labIndex
                lab.picture.value = reader.ReadString(sectKey, lab.picture.entryName, "")
                lab.loadingNwcFile.entryName = "loadnwcfile" & labIndex
                lab.loadingNwcFile.value = reader.ReadString(sectKey, lab.loadingNwcFile.entryName, "")
                lab.gradingNwcFile.entryName = "nwcfile" & labIndex
                lab.gradingNwcFile.value = reader.ReadString(sectKey, lab.gradingNwcFile.entryName, "")
                lab.description.entryName = "description" & labIndex
                lab.description.value = reader.ReadString(sectKey, lab.description.entryName, "")
                lab.curriculumTags.entryName = "examscovered" & labIndex
                lab.curriculumTags.value = reader.ReadString(sectKey, lab.curriculumTags.entryName, "")
                ' Labs are appended in index order, so sect.labs(i) holds the keys that end in i.
                sect.labs.Add(lab)
            Next
            sections.Add(sect)
        Next
    End Sub

    ''' <summary>
    ''' The constructor only stores the path and reads nothing. Until ReadLabsFromIniFile runs,
    ''' labPackTitle is "", numberOfSections is 0 and sections is Nothing.
    ''' </summary>
    Public Sub New(ByVal pathToIniFile As String)
        _pathToIniFile = pathToIniFile
        
    End Sub
End Class
''' <summary>
''' One INI section. After reading, labs holds exactly numOfLabs INILabEntry items.
''' </summary>
Public Class INISection
    Private _name As String
    Private _numOfLabs As Integer
    Private _SKU As String
    ''' <summary>
    ''' labs is created in the constructor so ReadLabsFromIniFile can Add to it at once.
    ''' </summary>
    Public labs As ArrayList

    Public Sub New()
        labs = New ArrayList
    End Sub

    Public Property name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property
    ''' <summary>
    ''' numOfLabs is set from numberofentries before labs is filled. Nothing keeps the two matched
    ''' if either one is changed later.
    ''' </summary>
    Public Property numOfLabs() As Integer
        Get
            Return _numOfLabs
        End Get
        Set(ByVal value As Integer)
            _numOfLabs = value
        End Set
    End Property
    Public Property SKU() As String
        Get
            Return _SKU
        End Get
        Set(ByVal value As String)
            _SKU = value
        End Set
    End Property

End Class
End Namespace
