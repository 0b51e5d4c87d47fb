''' <summary>
''' The list helpers that the model classes share: multiset comparison and copying by value.
''' </summary>
Friend Module ListUtil

    ''' <summary>
    ''' True when both lists hold the same items the same number of times, in any order, as the
    ''' comparer judges them. Two Nothing lists are equal, one Nothing list is not.
    ''' </summary>
    Public Function UnorderedEquals(Of T)(ByVal listA As IList(Of T), ByVal listB As IList(Of T), ByVal comparer As IEqualityComparer(Of T)) As Boolean
        If Object.ReferenceEquals(listA, listB) Then Return True
        If listA Is Nothing OrElse listB Is Nothing Then Return False
        If listA.Count <> listB.Count Then Return False
        Dim counts As New Dictionary(Of T, Integer)(comparer)
        For Each item As T In listA
            Dim count As Integer
            counts.TryGetValue(item, count)
            counts(item) = count + 1
        Next
        For Each item As T In listB
            Dim count As Integer
            If Not counts.TryGetValue(item, count) OrElse count = 0 Then Return False
            counts(item) = count - 1
        Next
        Return True
    End Function

    ''' <summary>
    ''' Empties destination and fills it with copies of the items of source, so later changes to
    ''' one list leave the other alone.
    ''' </summary>
    Public Sub CopyList(Of T As {ICopy(Of T), New})(ByVal destination As List(Of T), ByVal source As List(Of T))
        destination.Clear()
        For Each item As T In source
            Dim copy As New T
            copy.Copy(item)
            destination.Add(copy)
        Next
    End Sub

    ''' <summary>
    ''' True when both lists hold value-equal items in the same order.
    ''' </summary>
    Public Function ListValueEquals(Of T)(ByVal listA As IList(Of T), ByVal listB As IList(Of T), ByVal equals As Func(Of T, T, Boolean)) As Boolean
        If listA.Count <> listB.Count Then Return False
        For i As Integer = 0 To listA.Count - 1
            If Not equals(listA(i), listB(i)) Then Return False
        Next
        Return True
    End Function

End Module
