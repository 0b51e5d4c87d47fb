''' <summary>
''' The list form of GetCommands that the command builders share: each new or changed item's
''' block, then one "no ..." line for each old item that the new list no longer holds.
''' </summary>
Friend Module CommandDiff

    Public Function GetCommands(Of T As ICommandBuilder(Of T))(ByVal newList As List(Of T), ByVal oldList As List(Of T), ByVal noCommand As Func(Of T, String)) As ArrayList
        Dim ar As New ArrayList
        For Each item As T In newList
            ar.AddRange(item.GetCommands(item, oldList))
        Next
        For Each item As T In oldList
            If item.Exists(newList) < 0 Then ar.Add(noCommand(item))
        Next
        Return ar
    End Function

End Module
