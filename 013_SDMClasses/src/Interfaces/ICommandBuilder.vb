''' <summary>
''' Builds the IOS commands that take a list of items from its old state to its new one.
''' </summary>
Public Interface ICommandBuilder(Of T)
    ''' <summary>The position of the first matching item in thisList, or -1.</summary>
    Function Exists(ByVal thisList As List(Of T)) As Integer
    ''' <summary>The commands for the new and changed items, then "no ..." for removed ones.</summary>
    Function GetCommands(ByVal newList As List(Of T), ByVal oldList As List(Of T)) As ArrayList
    ''' <summary>The full block of one item.</summary>
    Function GetCommands(ByVal thisItem As T) As ArrayList
    ''' <summary>The block of thisItem when it is new or changed in thisList, else nothing.</summary>
    Function GetCommands(ByVal thisItem As T, ByVal thisList As List(Of T)) As ArrayList
End Interface
