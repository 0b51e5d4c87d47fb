Imports System.Collections.Generic

Namespace EqualityComparers
''' <summary>
''' Interfaces with the same name count as equal whatever their other settings, so only one per name
''' survives in a set.
''' </summary>
Public Class InterfaceZEqualityComparer
    Implements IEqualityComparer(Of InterfaceZ)


    ''' <summary>
    ''' Only compares the names of the two interfaces
    ''' </summary>
    ''' <param name="x"></param>
    ''' <param name="y"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function [Equals](ByVal x As InterfaceZ, ByVal y As InterfaceZ) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of InterfaceZ).Equals
        If Object.ReferenceEquals(x, y) Then Return True
        If x Is Nothing OrElse y Is Nothing Then Return False
        Return x.Name.Equals(y.Name)
    End Function
    ''' <summary>
    ''' only uses the Name property to generate the hashcode
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function GetHashCode(ByVal obj As InterfaceZ) As Integer Implements System.Collections.Generic.IEqualityComparer(Of InterfaceZ).GetHashCode
        ' An interface with no name hashes to a fixed 1 instead of throwing.
        If obj.Name Is Nothing Then Return 1
        Return obj.Name.GetHashCode
    End Function

End Class
End Namespace
