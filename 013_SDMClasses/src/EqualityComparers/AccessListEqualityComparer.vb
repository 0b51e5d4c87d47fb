Imports System.Collections.Generic

Namespace EqualityComparers
''' <summary>
''' Access lists with the same name count as equal whatever their lines hold, so in a set or
''' dictionary they collapse into one entry.
''' </summary>
Public Class AccessListEqualityComparer
    Implements IEqualityComparer(Of AccessList)

    ''' <summary>
    ''' Only compares the names of the two access lists
    ''' </summary>
    ''' <param name="x"></param>
    ''' <param name="y"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function [Equals](ByVal x As AccessList, ByVal y As AccessList) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of AccessList).Equals
        If Object.ReferenceEquals(x, y) Then Return True
        If x Is Nothing OrElse y Is Nothing Then Return False
        Return Object.Equals(x.Name, y.Name)
    End Function
    ''' <summary>
    ''' only uses the Name property to generate the hashcode
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function GetHashCode(ByVal obj As AccessList) As Integer Implements System.Collections.Generic.IEqualityComparer(Of AccessList).GetHashCode
        ' A list with no name hashes to a fixed 1 instead of throwing.
        If obj.Name Is Nothing Then Return 1
        Return obj.Name.GetHashCode
    End Function
End Class
End Namespace
