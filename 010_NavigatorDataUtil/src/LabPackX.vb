Option Explicit On
Option Strict On
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Text
Imports System.ComponentModel
Imports System.Math
Imports System.Security.Cryptography
Imports System.IO
Imports System.Linq
Imports System.Collections.Generic
Imports System.Collections.ObjectModel

''' <summary>
''' Represents the top level XML file structure.  Can contain multiple Lab elements.
''' NOTE: The PackModified timestamp is the clock call by the database trigger and also used by the sync form when the added/modified
''' pack is inserted into the master db.
''' </summary>
<Serializable()> _
Public Class LabPackX
    Inherits KeyedCollection(Of String, LabX)
    Implements IEquatable(Of LabPackX), IEqualityComparer(Of LabPackX)

#Region "Class Variables"
    Private _labPackName As String = ""   'LabPackName only resides in the Labs table in sql
    Private _labPackSKU As String = "" 'LabPackSKU only resides in the Labs table in sql
    Private _labPackOrdinal As Integer 'LabPackOrdinal only resides in the Labs table in sql
    Private _labPackModUTC As Nullable(Of DateTime) = Nothing 'LabPackModifiedUTC is only saved at this level only
    Private _excludeTimestamps As Boolean = True

    <NonSerialized()> Private _logger As log4net.ILog = Nothing

#End Region

#Region "Constructors"

    Public Sub New()
        
        ' XmlSerializer uses this constructor, so a loaded pack starts with a cleared timestamp
        ' and, with _excludeTimestamps left True, ignores later sets of LabPackModifiedUTC.
        ClearTimestamps()
    End Sub
    <Obsolete("Use a ctor that accepts parameter to ignore timestamps or use default ctor and set the property as needed.")> _
    Public Sub New(ByRef logger As log4net.ILog, ByVal firstLabX As LabX)

        _labPackName = firstLabX.LabPackName
        _labPackSKU = firstLabX.LabPackSKU
        _excludeTimestamps = True
        ClearTimestamps()
        ' Fields above are already assigned when this throws on a missing logger.
        If logger IsNot Nothing Then
            _logger = logger
        Else
            Throw New NavigatorDataException("ILog must be initialized and configured for proper logging.", Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Use this constructor when creating a LabPackX from the database.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal sku As String, ByVal ordinal As Integer, ByVal modifiedUTC As Date, ByVal excludeTimestamps As Boolean)
        _labPackName = name
        _labPackSKU = sku
        _labPackOrdinal = ordinal
        _excludeTimestamps = excludeTimestamps
        ' modifiedUTC is ignored when timestamps are excluded.
        If Not _excludeTimestamps Then
            _labPackModUTC = modifiedUTC
        Else
            ClearTimestamps()
        End If
    End Sub
#End Region

#Region "Interface"
    ''' <summary>
    ''' Clears LabPackModifiedUTC to 1/1/0001 12:00:00 AM.
    ''' </summary>
    ''' <remarks>Sets the timestamp to the same value as SQL sees when set to null</remarks>
    Public Sub ClearTimestamps()

        ' The same value the getter returns when nothing is held; after any constructor here the
        ' field is never Nothing.
        _labPackModUTC = Date.Parse("1/1/0001 12:00:00 AM")

    End Sub

    <XmlAttribute("LabPackName")> _
    Public Property LabPackName() As String
        Get
            Dim returnValue As String = ""

            If _labPackName <> String.Empty Then
                returnValue = _labPackName
            ElseIf Labs.Count > 0 Then
                ' Me(0) is the first lab in insertion order, not the first in sorted order; an
                ' empty pack gives "".
                returnValue = Me(0).LabPackName
            End If
            Return returnValue

        End Get
        Set(ByVal value As String)
            _labPackName = value
        End Set
    End Property


    <XmlAttribute("LabPackSKU")> Public Property LabPackSKU() As String
        Get
            Dim returnValue As String = ""

            If _labPackSKU <> String.Empty Then
                returnValue = _labPackSKU
            ElseIf Labs.Count > 0 Then
                ' Same fallback as LabPackName: the first lab added supplies the SKU when none is
                ' set here.
                returnValue = Me(0).LabPackSKU
            End If
            Return returnValue

        End Get
        Set(ByVal value As String)
            _labPackSKU = value
        End Set
    End Property

    <XmlAttribute("LabPackOrdinal")> Public Property LabPackOrdinal() As Integer
        Get
            Dim returnValue As Integer = 0

            If _labPackOrdinal <> 0 Then
                returnValue = _labPackOrdinal
            End If
            Return returnValue

        End Get
        Set(ByVal value As Integer)
            _labPackOrdinal = value
        End Set
    End Property

    ''' <summary>
    ''' The datetime the LabPack was last modified.  This is generated from a sql server trigger GETUTCDATE().
    ''' </summary>
    ''' <value>DateTime</value>
    ''' <returns>DateTime</returns>
    <XmlIgnore()> _
    Public Property LabPackModifiedUTC() As Date
        Get
            If _labPackModUTC.HasValue Then
                Return _labPackModUTC.Value
            Else
                Return Date.MinValue
            End If
        End Get
        Set(ByVal value As Date)
            ' Sets are dropped silently while timestamps are excluded.
            If _excludeTimestamps = False Then
                _labPackModUTC = value
            End If
        End Set
    End Property
    <XmlArrayItem("Labs", GetType(LabX()))> _
    Public ReadOnly Property Labs() As List(Of LabX)
        Get

            ' A new list is built on every call; adding to or removing from it does not change the
            ' pack. Order is SectionSKU, then LabSKU.
            Dim alist = New List(Of LabX) _
                (From i As LabX In Me.Items _
                Order By i.SectionSKU, i.LabSKU Select i)
            Return alist

        End Get
    End Property
    <XmlIgnore()> _
    Public Property Labs(ByVal i As Integer) As LabX
        Get
            Return MyBase.Items(i)
        End Get
        Set(ByVal value As LabX)
            MyBase.Items(i) = value
        End Set
    End Property

    <XmlIgnore()> Public Shadows ReadOnly Property Items() As IList(Of LabX)
        Get
            Return MyBase.Items
        End Get
    End Property
    Public Shadows Property Items(ByVal i As Integer) As LabX
        Get
            Return MyBase.Items(i)
        End Get
        Set(ByVal value As LabX)
            MyBase.Items(i) = value
        End Set
    End Property
    Public Overloads Sub Add(ByVal lab As LabX)

        ' A lab already present by the three SKUs is skipped without error.
        If Not Contains(lab) Then
            MyBase.Add(lab)
        End If
    End Sub
    Public Overloads Function Contains(ByVal lab As LabX) As Boolean
        Dim result As Boolean = False
        Dim query = From myLab In MyBase.Items Where myLab.LabSKU = lab.LabSKU And myLab.SectionSKU = lab.SectionSKU And myLab.LabPackSKU = lab.LabPackSKU Select myLab
        If query IsNot Nothing AndAlso query.Count > 0 Then
            result = True
        End If
        Return result
    End Function
    ''' <summary>
    ''' Serializes the LabPackX to the specified file name.  Must pass both the directory and file name as part of the input.
    ''' </summary>
    Public Function ToFile(ByVal outputDirectory As String, Optional ByVal fileName As String = "") As String
        Dim lpxFileInfo As FileInfo = Nothing
        Dim localFileName As String = ""
        Dim lpxFileStream As FileStream = Nothing
        Dim lpxXmlWriterSettings As XmlWriterSettings = New XmlWriterSettings
        Dim lpxXmlWriter As XmlWriter = Nothing
        Dim lpxSerializer As XmlSerializer = New XmlSerializer(Me.GetType)

        Try
            ' The writer owns the file it opens, so closing it releases the file.
            lpxXmlWriterSettings.CloseOutput = True
            lpxXmlWriterSettings.Encoding = Encoding.UTF8
            lpxXmlWriterSettings.Indent = True
            lpxXmlWriterSettings.IndentChars = " "
            lpxXmlWriterSettings.NewLineChars = Environment.NewLine
            ' Newlines inside values are written as character entities so they survive a reload.
            lpxXmlWriterSettings.NewLineHandling = NewLineHandling.Entitize
            'Temp file name
            If fileName.Trim <> String.Empty Then
                localFileName = fileName
            Else
                localFileName = Me.LabPackName & ".lpx"
            End If

            If Directory.Exists(outputDirectory) Then
                ' Extension check ignores case; any other name gets ".lpx" appended, e.g. "a.xml"
                ' becomes "a.xml.lpx".
                If Path.GetExtension(localFileName).ToLower = ".lpx" Then

                    lpxFileInfo = New FileInfo(Path.Combine(outputDirectory, localFileName))
                Else
                    lpxFileInfo = New FileInfo(Path.Combine(outputDirectory, localFileName & ".lpx"))
                End If

            End If
            lpxSerializer = New XmlSerializer(Me.GetType)
            lpxXmlWriter = XmlWriter.Create(lpxFileInfo.FullName, lpxXmlWriterSettings)

            lpxSerializer.Serialize(lpxXmlWriter, Me)
        Catch ex As Exception
            If _logger IsNot Nothing Then _logger.Error(ex.ToString)

        Finally

            If lpxXmlWriter IsNot Nothing AndAlso lpxXmlWriter.WriteState <> Xml.WriteState.Closed Then
                lpxXmlWriter.Close()
            End If
        End Try
        Return If(lpxFileInfo Is Nothing, Nothing, lpxFileInfo.FullName)
    End Function
    ''' <summary>
    ''' Deserializes a LabPackX from the specified file.
    ''' </summary>
    Public Shared Function FromFile(ByVal labXPath As String, ByRef logger As log4net.ILog) As LabPackX
        Dim result As LabPackX = Nothing
        Dim lpxXmlReaderSettings As XmlReaderSettings = New XmlReaderSettings
        lpxXmlReaderSettings.CheckCharacters = True
        lpxXmlReaderSettings.CloseInput = True
        Dim lpxXmlReader As XmlReader = XmlReader.Create(labXPath)
        Dim lpxFileStream As FileStream = Nothing
        Dim lpxSerializer As XmlSerializer = New XmlSerializer(GetType(LabPackX))

        Try
            ' This handle is held until the finally block, so other processes can read but not
            ' write the file while it is deserialized.
            lpxFileStream = File.Open(labXPath, FileMode.Open, FileAccess.Read, FileShare.Read)
            lpxXmlReader = XmlReader.Create(labXPath, lpxXmlReaderSettings)
            result = CType(lpxSerializer.Deserialize(lpxXmlReader), LabPackX)
        Catch ex As Exception
            logger.Error(ex.ToString)

        Finally
            lpxXmlReader.Close()
            lpxFileStream.Close()
        End Try
        Return result
    End Function
    <Obsolete("Use GetHashCode() instead.")> _
    Public Function GetHash() As Byte()
        
        Throw New NotImplementedException("Use GetHashCode() instead.")
    End Function

    ''' <summary>
    ''' Calls the LabPackX.GetHashCode() and compares to the other LabPackX classes GetHashCode() results
    ''' </summary>
    ''' <returns>True/False</returns>
    Public Overloads Function Equals(ByVal other As LabPackX) As Boolean Implements System.IEquatable(Of LabPackX).Equals
        Dim result As Boolean = True
       
        ' Equality is hash equality: two packs whose 32-bit hashes collide count as equal.
        result = GetHashCode() = other.GetHashCode()
        Return result
    End Function

    Public Overloads Function Equals(ByVal x As LabPackX, ByVal y As LabPackX) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of LabPackX).Equals
        Dim result As Boolean = True
        
        result = x.GetHashCode() = y.GetHashCode()
        Return result
    End Function

    Private Overloads Function GetHashCode(ByVal obj As LabPackX) As Integer Implements System.Collections.Generic.IEqualityComparer(Of LabPackX).GetHashCode

        Return Hash32Utility.GetHashCode32(obj.ToStringForHash())
    End Function
    Public Overloads Overrides Function GetHashCode() As Integer

        Return Me.GetHashCode(Me)

    End Function


    ''' <summary>
    ''' Creates a COPY of this object.
    ''' </summary>
    ''' <returns>LabPackX class</returns>
    Public Function Copy(Optional ByVal excludeTimestamps As Boolean = True) As LabPackX
        ' The clone is built with excludeTimestamps False so the LabPackModifiedUTC setter below
        ' takes effect; the UtcNow passed here is always overwritten or cleared. The With block
        ' copies the raw fields, not the getters' fallback values from the first lab.
        Dim clonedLabPackX As LabPackX = New LabPackX(LabPackName, LabPackSKU, LabPackOrdinal, DateTime.UtcNow, False) With {.LabPackSKU = _labPackSKU, .LabPackName = _labPackName, .LabPackOrdinal = _labPackOrdinal}
        If Not excludeTimestamps Then

            clonedLabPackX.LabPackModifiedUTC = CType(_labPackModUTC, Date)
        Else
            clonedLabPackX.ClearTimestamps()
        End If
        For Each lab As LabX In Me.Items
            clonedLabPackX.Add(lab.Copy(False, excludeTimestamps))
        Next

        Return clonedLabPackX

    End Function

#End Region

#Region "Helper Methods"

    
    ''' <summary>
    ''' Returns a string generated from elements in the labpack and its child elements starting with the labpack sku, name, ordinal,
    ''' then proceeds to the labs which it adds the lab sku, name, ordinal, version, competencies sets section sku,
    ''' sections as well as the competency sku and name.
    ''' </summary>
    ''' <returns>String</returns>
    Public Function ToStringForHash() As String
        Dim sb As StringBuilder = New StringBuilder
        sb.AppendLine(_labPackSKU)
        sb.AppendLine(";" & _labPackName)
        sb.AppendLine(";" & _labPackOrdinal)
        ' The pack timestamp is part of the hash, so packs compare equal only when both timestamps
        ' were cleared or match exactly.
        sb.AppendLine(";" & _labPackModUTC)

        ' Labs are walked in insertion order, not the sorted Labs order, so two packs holding the
        ' same labs added in a different order give different strings and hashes.
        For Each lab As LabX In Me
            sb.AppendLine(";")
            sb.AppendLine(lab.ToStringForHash())
        Next

        Return sb.ToString

    End Function
    Public Overrides Function ToString() As String
        Dim sb As StringBuilder = New StringBuilder
        sb.AppendLine("LabPackSKU: " & _labPackSKU)
        sb.AppendLine("LabPackName: " & _labPackName)
        sb.AppendLine("LabPackOrdinal: " & _labPackOrdinal)
        sb.AppendLine("LabPackModifiedUTC:" & _labPackModUTC)

        For Each lab As LabX In Me
            sb.AppendLine(" * * * ")
            sb.AppendLine(lab.ToString)
        Next

        Return sb.ToString
    End Function
    ''' <summary>
    ''' Keys join LabPackSKU, SectionSKU and LabSKU, the three SKUs that Add and Contains compare,
    ''' so a lab shared into another section of the pack is a second item.
    ''' </summary>
    Protected Overrides Function GetKeyForItem(ByVal item As LabX) As String

        Return item.LabPackSKU & ";" & item.SectionSKU & ";" & item.LabSKU

    End Function

    Public Function GenerateHashTree() As System.Windows.Forms.TreeNode
        Dim returnTree As System.Windows.Forms.TreeNode = Nothing
        Dim curTree As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode()
        curTree.Text = Me.LabPackSKU
        ' Tags hold hash codes so two trees can be compared node by node; the tree has only one
        ' level of labs, in insertion order.
        curTree.Tag = Me.GetHashCode()

        Dim labTree As System.Windows.Forms.TreeNode = Nothing
        returnTree = curTree
        For Each lab As LabX In Me.Items
            labTree = New System.Windows.Forms.TreeNode()
            labTree.Text = lab.LabSKU
            labTree.Tag = lab.GetHashCode
            curTree.Nodes.Add(labTree)
        Next

        Return returnTree
    End Function
#End Region

End Class
