' Gives collections that take an IEqualityComparer a way to treat two Application objects as equal
' when all eight of their settings match. Equals walks the settings in order and returns False at
' the first mismatch, and GetHashCode XORs the same eight members onto a starting value of 1.
Imports System.Collections.Generic
Imports SDMClasses.AppSec

Namespace EqualityComparers
Public Class ApplicationEqualityComparer
    Implements IEqualityComparer(Of Application)

    ''' <summary>
    ''' Compares everything
    ''' </summary>
    ''' <param name="x"></param>
    ''' <param name="y"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function [Equals](ByVal x As Application, ByVal y As Application) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of Application).Equals
        If Object.ReferenceEquals(x, y) Then Return True
        If x Is Nothing OrElse y Is Nothing Then Return False
        ' OrElse stops at the first differing member, so members further down the list are not
        ' read once a mismatch is found.
        If _
                 Not x.Action.Equals(y.Action) OrElse _
                  Not x.Alert.Equals(y.Alert) OrElse _
                  Not x.Audit.Equals(y.Audit) OrElse _
                  Not x.Description.Equals(y.Description) OrElse _
                  Not x.IsChecked.Equals(y.IsChecked) OrElse _
                  Not x.Name.Equals(y.Name) OrElse _
                  Not x.Options.Equals(y.Options) OrElse _
                  Not x.Timeout.Equals(y.Timeout) _
                  Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Members that are Nothing are skipped rather than hashed, while IsChecked and Timeout are
    ''' always folded in.
    ''' </summary>
    Public Overloads Function GetHashCode(ByVal obj As Application) As Integer Implements System.Collections.Generic.IEqualityComparer(Of Application).GetHashCode
        Dim hashCode As Integer = 1

        If Not obj.Action Is Nothing Then hashCode = hashCode Xor obj.Action.GetHashCode
        If Not obj.Alert Is Nothing Then hashCode = hashCode Xor obj.Alert.GetHashCode
        If Not obj.Audit Is Nothing Then hashCode = hashCode Xor obj.Audit.GetHashCode
        If Not obj.Description Is Nothing Then hashCode = hashCode Xor obj.Description.GetHashCode
        If Not obj.Name Is Nothing Then hashCode = hashCode Xor obj.Name.GetHashCode
        If Not obj.Options Is Nothing Then hashCode = hashCode Xor obj.Options.GetHashCode
        hashCode = hashCode Xor obj.IsChecked.GetHashCode
        hashCode = hashCode Xor obj.Timeout.GetHashCode


        Return hashCode
    End Function
End Class
End Namespace
