''' <summary>
''' An IPsec transform set. Encryption and Integrity are the IOS transform keywords; a new set is
''' the usual "esp-3des esp-sha-hmac". A set is identified by its name.
''' </summary>
<ComClass(), System.Serializable()> _
Public Class TransformSet
    Implements ICopy(Of TransformSet), ICommandBuilder(Of TransformSet)

    Public Property Name() As String
    Public Property Encryption() As String = "esp-3des"
    Public Property Integrity() As String = "esp-sha-hmac"

    Public Sub Copy(ByVal sourceObject As TransformSet) Implements ICopy(Of TransformSet).Copy
        Name = sourceObject.Name
        Encryption = sourceObject.Encryption
        Integrity = sourceObject.Integrity
    End Sub

    Public Shared Sub CopyList(ByVal destination As List(Of TransformSet), ByVal source As List(Of TransformSet))
        ListUtil.CopyList(destination, source)
    End Sub

    Public Function Exists(ByVal thisList As List(Of TransformSet)) As Integer Implements ICommandBuilder(Of TransformSet).Exists
        Return thisList.FindIndex(Function(ts) ts.Name = Name)
    End Function

    Public Function GetCommands(ByVal newList As List(Of TransformSet), ByVal oldList As List(Of TransformSet)) As ArrayList Implements ICommandBuilder(Of TransformSet).GetCommands
        Return CommandDiff.GetCommands(newList, oldList, Function(ts) "no crypto ipsec transform-set " & ts.Name)
    End Function

    Public Function GetCommands(ByVal thisItem As TransformSet) As ArrayList Implements ICommandBuilder(Of TransformSet).GetCommands
        Return GetCommands(thisItem, New List(Of TransformSet))
    End Function

    ''' <summary>This set's commands against thisList, as GetCommands(Me, thisList).</summary>
    Public Function GetCommands(ByVal thisList As List(Of TransformSet)) As ArrayList
        Return GetCommands(Me, thisList)
    End Function

    ''' <summary>"crypto ipsec transform-set NAME esp-3des esp-sha-hmac" when new or changed.</summary>
    Public Function GetCommands(ByVal thisItem As TransformSet, ByVal thisList As List(Of TransformSet)) As ArrayList Implements ICommandBuilder(Of TransformSet).GetCommands
        Dim ar As New ArrayList
        Dim idx As Integer = thisItem.Exists(thisList)
        If idx >= 0 AndAlso thisList(idx).Encryption = thisItem.Encryption AndAlso thisList(idx).Integrity = thisItem.Integrity Then Return ar
        ar.Add("crypto ipsec transform-set " & thisItem.Name & " " & thisItem.Encryption & " " & thisItem.Integrity)
        ar.Add("exit")
        Return ar
    End Function

End Class
