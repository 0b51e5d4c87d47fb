' Holds NavigatorFile objects keyed by their Index and guards adds against duplicates. Rows of
' type Files are first converted into NavigatorFile objects. Every add path first checks Contains
' with a NavigatorFileComparer, which uses the UseHashCode mode when none is given, and throws
' DuplicateKeyException on a match. The base KeyedCollection also rejects a repeated Index. The
' Try variants wrap these calls and turn any exception into False, and Remove looks items up by
' position in a snapshot of the list.
Imports System.Collections.ObjectModel
Imports System.Collections.Generic
Imports System.IO
Imports System.Data.Linq
Imports System.Linq
Public Class NavigatorFileCollection
    Inherits KeyedCollection(Of String, NavigatorFile)

    ''' <summary>
    ''' The key is the item's Index, so the base Add throws ArgumentException for a second item with
    ''' the same Index, separately from the comparer checks.
    ''' </summary>
    Protected Overrides Function GetKeyForItem(ByVal item As NavigatorFile) As String
        Return item.Index
    End Function

#Region "Adding Items"

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' These constructors go through AddRange, so a duplicate in the input throws out of the
    ''' constructor.
    ''' </summary>
    Public Sub New(ByVal dbFiles As IEnumerable(Of Files))
        Me.AddRange(dbFiles.ToArray)
    End Sub

    Public Sub New(ByVal navFiles() As NavigatorFile)
        Me.AddRange(navFiles)
    End Sub

    Public Sub New(ByVal navFiles As IEnumerable(Of NavigatorFile))
        Me.AddRange(navFiles.ToArray)
    End Sub

    ''' <summary>
    ''' Any exception from Add, duplicate or otherwise, is swallowed and reported as False.
    ''' </summary>
    Public Function TryAdd(ByVal dbFile As Files, Optional ByVal comparer As NavigatorFileComparer = Nothing) As Boolean
        Dim ret As Boolean = False
        Try
            Me.Add(dbFile, comparer)
            ret = True
        Catch ex As Exception

        End Try
        Return ret
    End Function

    Public Function TryAdd(ByVal navFile As NavigatorFile) As Boolean
        Dim ret As Boolean = False
        Try
            Me.Add(navFile)
            ret = True
        Catch ex As Exception

        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Copies name, data bytes, hash bytes and type from the Files row into a new NavigatorFile
    ''' before the duplicate check.
    ''' </summary>
    Public Overloads Sub Add(ByVal dbFile As Files, Optional ByVal comparer As NavigatorFileComparer = Nothing)
        Dim file As New NavigatorFile()
        file.FileName = dbFile.FileName
        file.Data = dbFile.File.ToArray
        file.Hash = dbFile.Hash.ToArray
        ' The numeric type value is cast directly to the enum, with no check that it names a
        ' defined member.
        file.FileTypeValue = CType(dbFile.FileTypeValue, NavigatorFile.FileType)

        Dim ret As Boolean? = Nothing
        ' Without a comparer, UseHashCode is used, which compares the two items' GetHashCode
        ' results.
        If (comparer IsNot Nothing) Then
            ret = Me.Contains(file, comparer)
        Else
            ret = Me.Contains(file, New NavigatorFileComparer(NavigatorFileComparer.CompareKeyType.UseHashCode))
        End If

        If (Not ret) Then
            MyBase.Add(file)
        Else
            Throw New System.Data.Linq.DuplicateKeyException(file.Index, String.Concat("NavigatorFileCollectionKey('", file.FileName, "', {", New System.Data.Linq.Binary(file.Hash.ToArray), "}) already exists in the collection."), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' AddRange adds items one at a time, so items before the failing one stay in the collection
    ''' when this returns False.
    ''' </summary>
    Public Function TryAddRange(ByVal dbFiles() As Files, Optional ByVal comparer As NavigatorFileComparer = Nothing) As Boolean
        Dim ret As Boolean = False
        Try
            Me.AddRange(dbFiles, comparer)
            ret = True
        Catch ex As Exception

        End Try
        Return ret
    End Function

    Public Sub AddRange(ByVal dbFiles() As Files, Optional ByVal comparer As NavigatorFileComparer = Nothing)
        Dim file As NavigatorFile = Nothing
        ' Each item is checked against what is already present, including earlier items from this
        ' same array, because those were added on previous iterations.
        For Each f As Files In dbFiles
            file = New NavigatorFile
            file.FileName = f.FileName
            file.Data = f.File.ToArray
            file.Hash = f.Hash.ToArray
            file.FileTypeValue = CType(f.FileTypeValue, NavigatorFile.FileType)

            Dim ret As Boolean? = Nothing
            If (comparer IsNot Nothing) Then
                ret = Me.Contains(file, comparer)
            Else
                ret = Me.Contains(file, New NavigatorFileComparer(NavigatorFileComparer.CompareKeyType.UseHashCode))
            End If

            If (ret) Then
                'throw dup key exception
                Throw New System.Data.Linq.DuplicateKeyException(file, String.Concat("NavigatorFileCollectionKey('", file.FileName, "', {", New System.Data.Linq.Binary(file.Hash.ToArray), "}) already exists in the collection."), Nothing)
            End If
            ' This resolves to the base Add(NavigatorFile), which also enforces a unique Index.
            Me.Add(file)
        Next
    End Sub

    Public Sub AddRange(ByVal navFiles() As NavigatorFile, Optional ByVal comparer As NavigatorFileComparer = Nothing)
        For Each file As NavigatorFile In navFiles
            Dim ret As Boolean? = Nothing
            If (comparer IsNot Nothing) Then
                ret = Me.Contains(file, comparer)
            Else
                ret = Me.Contains(file, New NavigatorFileComparer(NavigatorFileComparer.CompareKeyType.UseHashCode))
            End If

            If (Not ret) Then
                Me.Add(file)
            Else
                'throw dup key exception
                Throw New System.Data.Linq.DuplicateKeyException(file.Index, String.Concat("NavigatorFileCollectionKey('", file.FileName, "', {", New System.Data.Linq.Binary(file.Hash.ToArray), "}) already exists in the collection."), Nothing)
            End If
        Next
    End Sub

#End Region
#Region "Removing Items"

    ''' <summary>
    ''' The Boolean from the base Remove is discarded, so True only means that no exception was
    ''' thrown, even if the item was not present.
    ''' </summary>
    Public Function TryRemove(ByVal navFile As NavigatorFile) As Boolean
        Dim ret As Boolean = False
        Try
            MyBase.Remove(navFile)
            ret = True
        Catch ex As Exception

        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Returns True when the item is absent to begin with or is gone afterwards. Any exception
    ''' gives False.
    ''' </summary>
    Public Shadows Function Remove(ByVal navFile As NavigatorFile) As Boolean
        Dim ret As Boolean = False

        'Check to see if item that we want removed even exists
        Dim i As Integer = 0
        Dim n As NavigatorFile = Nothing
        Try
            Dim tmp As List(Of NavigatorFile) = Nothing
            ' Contains here uses the UseHashCode comparer, so "absent" means no item has an equal
            ' hash code.
            If Not Me.Contains(navFile) Then
                ret = True
                Return ret
            End If

            If Me.Items IsNot Nothing AndAlso (Me.Items.Count > 0) Then
                ' The loop walks a copy, so RemoveAt on the live collection does not disturb the
                ' enumeration. The counter i is the matching position in both lists.
                tmp = New List(Of NavigatorFile)(Me.Items.ToArray)
            End If

            For Each n In tmp
                If n.Equals(navFile, n) Then
                    Me.RemoveAt(i)
                    Exit For
                Else
                    i += 1
                End If
            Next

            ' n is the element the loop stopped on, and the check uses the same UseHashCode
            ' comparison.
            If Me.Contains(n) = False Then
                ret = True
            End If

        Catch ex As Exception

        End Try
        Return ret
    End Function
#End Region
#Region "Contains"
    ''' <summary>
    ''' The argument is cast to NavigatorFile, so any other type throws InvalidCastException. Each
    ''' element is tested with the comparer, which defaults to UseHashCode.
    ''' </summary>
    Public Function Contains(ByVal o As Object, Optional ByVal comparer As NavigatorFileComparer = Nothing) As Boolean
        Dim ret As Boolean = False
        If comparer IsNot Nothing Then
            ret = System.Linq.Enumerable.Contains(Of NavigatorFile)(Me, CType(o, NavigatorFile), comparer)
        Else
            ret = System.Linq.Enumerable.Contains(Of NavigatorFile)(Me, CType(o, NavigatorFile), New NavigatorFileComparer(NavigatorFileComparer.CompareKeyType.UseHashCode))
        End If

        Return ret
    End Function
#End Region

End Class

''' <summary>
''' Chooses how two NavigatorFile values are judged equal from a mode fixed at construction.
''' </summary>
Public Class NavigatorFileComparer
    Implements IEqualityComparer(Of NavigatorFile)

    ''' <summary>
    ''' A comparer left at None throws from Equals on the first comparison.
    ''' </summary>
    Private _keyType As CompareKeyType = CompareKeyType.None

    Public Sub New(ByVal keyType As CompareKeyType)
        _keyType = keyType
    End Sub

    Public Overloads Function Equals(ByVal x As NavigatorFile, ByVal y As NavigatorFile) As Boolean Implements IEqualityComparer(Of NavigatorFile).Equals
        Dim ret As Boolean = True
        ' For example, with UseNameOnly, " Report.PDF" and "report.pdf " are equal after ToLower
        ' and Trim. With UseNameAndHash, the same names with different hash bytes are not equal.
        Select Case _keyType
            Case CompareKeyType.UseHashCode
                ret = (x.GetHashCode = y.GetHashCode)
            Case CompareKeyType.UseFileTypeOnly
                ret = (x.FileTypeValue = y.FileTypeValue)
            Case CompareKeyType.UseNameOnly
                ret = (x.FileName.ToLower.Trim = y.FileName.ToLower.Trim)
            Case CompareKeyType.UseNameAndHash
                ret = ret And (x.FileName.ToLower.Trim = y.FileName.ToLower.Trim)
                ret = ret And CommonND.ArraysAreEqual(x.Hash.ToArray, y.Hash.ToArray, False)
            Case CompareKeyType.UseIndex
                ret = (x.NumericIndex = y.NumericIndex)
            Case CompareKeyType.UseMarkedOpAndHashAndName
                ret = ret And (x.FileName.ToLower.Trim = y.FileName.ToLower.Trim)
                ret = ret And CommonND.ArraysAreEqual(x.Hash.ToArray, y.Hash.ToArray, False)
                ret = ret And (x.MarkedOperation = y.MarkedOperation)
            Case Else
                Throw New NavigatorDataException("Invalid CompareKeyType.", Nothing)
        End Select
        Return ret
    End Function

    ''' <summary>
    ''' The hash code always comes from the trimmed, lower-cased file name, whichever mode is set.
    ''' </summary>
    Public Overloads Function GetHashCode(ByVal obj As NavigatorFile) As Integer Implements IEqualityComparer(Of NavigatorFile).GetHashCode
        Return obj.FileName.ToLower.Trim.GetHashCode
    End Function

    Public Enum CompareKeyType As Integer
        None = 0
        UseIndex = 1
        UseNameAndHash = 2
        UseNameOnly = 3
        UseFileTypeOnly = 4
        UseHashCode = 5
        UseMarkedOpAndHashAndName = 6
    End Enum
End Class
