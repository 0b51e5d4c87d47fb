''' <summary>
''' A numbered or named access list. Name is the ExtendedName when there is one, else the number.
''' Grids bind to these properties by name.
''' </summary>
<ComClass(), System.Serializable()> _
Public Class AccessList
    Implements ICopy(Of AccessList), ICommandBuilder(Of AccessList)

    Public Property Number() As Integer
    Public Property ExtendedName() As String = ""
    ''' <summary>"standard" or "extended".</summary>
    Public Property ACLType() As String = ""
    Public Property Description() As String = ""
    Public Property UsedBy() As String = ""
    Public Property ACLLines() As List(Of AccessListLine) = New List(Of AccessListLine)

    Public ReadOnly Property Name() As String
        Get
            If ExtendedName <> "" Then Return ExtendedName
            If Number > 0 Then Return Number.ToString
            Return ""
        End Get
    End Property

    Public Sub Copy(ByVal sourceObject As AccessList) Implements ICopy(Of AccessList).Copy
        With sourceObject
            Number = .Number
            ExtendedName = .ExtendedName
            ACLType = .ACLType
            Description = .Description
            UsedBy = .UsedBy
            ACLLines = New List(Of AccessListLine)
            ListUtil.CopyList(ACLLines, .ACLLines)
        End With
    End Sub

    Public Shared Sub CopyList(ByVal destination As List(Of AccessList), ByVal source As List(Of AccessList))
        ListUtil.CopyList(destination, source)
    End Sub

    ''' <summary>
    ''' Same number, name, type, description and the same lines in the same order. UsedBy is not
    ''' part of the configuration and is not compared.
    ''' </summary>
    Public Function ValueEquals(ByVal obj As AccessList) As Boolean
        If obj Is Nothing Then Return False
        Return Number = obj.Number AndAlso ExtendedName = obj.ExtendedName AndAlso _
            ACLType = obj.ACLType AndAlso Description = obj.Description AndAlso _
            ListUtil.ListValueEquals(ACLLines, obj.ACLLines, Function(a, b) a.ValueEquals(b))
    End Function

    Public Shared Function UnorderedEquals(ByVal listA As IList(Of AccessList), ByVal listB As IList(Of AccessList)) As Boolean
        Return ListUtil.UnorderedEquals(listA, listB, New EqualityComparers.AccessListEqualityComparer)
    End Function

    ''' <summary>The lowest extended list number (100-199) that no list in thisList uses.</summary>
    Public Shared Function GetNextACLNumber(ByVal thisList As List(Of AccessList)) As Integer
        Dim number As Integer = 100
        While thisList.Exists(Function(acl) acl.Number = number)
            number += 1
        End While
        Return number
    End Function

    ''' <summary>The position of the first list with the same name, or -1.</summary>
    Public Function Exists(ByVal thisList As List(Of AccessList)) As Integer Implements ICommandBuilder(Of AccessList).Exists
        Return thisList.FindIndex(Function(acl) acl.Name = Name)
    End Function

    ''' <summary>
    ''' The blocks of the new and changed lists in newList, then "no ..." for each list of oldList
    ''' that newList no longer holds.
    ''' </summary>
    Public Function GetCommands(ByVal newList As List(Of AccessList), ByVal oldList As List(Of AccessList)) As ArrayList Implements ICommandBuilder(Of AccessList).GetCommands
        Return CommandDiff.GetCommands(newList, oldList, Function(acl) acl.GetNoCommand())
    End Function

    Public Function GetCommands(ByVal thisItem As AccessList) As ArrayList Implements ICommandBuilder(Of AccessList).GetCommands
        Return GetCommands(thisItem, New List(Of AccessList))
    End Function

    ''' <summary>
    ''' The full block of thisItem when thisList lacks it; when thisList holds a different version,
    ''' the old list is removed first and the block written again; else nothing.
    ''' </summary>
    Public Function GetCommands(ByVal thisItem As AccessList, ByVal thisList As List(Of AccessList)) As ArrayList Implements ICommandBuilder(Of AccessList).GetCommands
        Dim ar As New ArrayList
        Dim idx As Integer = thisItem.Exists(thisList)
        If idx >= 0 Then
            If thisList(idx).ValueEquals(thisItem) Then Return ar
            ar.Add(thisItem.GetNoCommand())
        End If
        If thisItem.ExtendedName <> "" Then
            ar.Add("ip access-list " & If(thisItem.ACLType = "standard", "standard ", "extended ") & thisItem.ExtendedName)
            For Each line As AccessListLine In thisItem.ACLLines
                If line.getFullCommand <> "" Then ar.Add(" " & line.getFullCommand)
            Next
            ar.Add("exit")
        Else
            For Each line As AccessListLine In thisItem.ACLLines
                If line.getFullCommand <> "" Then ar.Add("access-list " & thisItem.Number & " " & line.getFullCommand)
            Next
        End If
        Return ar
    End Function

    Private Function GetNoCommand() As String
        If ExtendedName <> "" Then
            Return "no ip access-list " & If(ACLType = "standard", "standard ", "extended ") & ExtendedName
        End If
        Return "no access-list " & Number
    End Function

End Class
