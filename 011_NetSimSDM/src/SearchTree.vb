Imports System.Collections.Generic
Imports System.Windows.Forms
''' <summary>
''' Holds panels as a flat list. Each node's parent is an index into the same list, and -1 marks
''' a root.
''' </summary>
Public Class SearchTree

    Public Structure Node
        Public UCref As UserControl
        Public name As String
        Public parent As Integer
        Public Description As String
    End Structure

    ''' <summary>
    ''' _TreeNode and _NodeInformation are parallel lists. addNode appends to both, so index i
    ''' in one matches index i in the other.
    ''' </summary>
    Private _TreeNode As List(Of Node) = New List(Of Node)
    Public ReadOnly Property TreeNode() As List(Of Node)
        Get
            Return _TreeNode
        End Get
    End Property

    Private _NodeInformation As List(Of String) = New List(Of String)
    Public ReadOnly Property NodeInformation() As List(Of String)
        Get
            Return _NodeInformation
        End Get
    End Property

    ''' <summary>
    ''' Adds a node named after the given control.
    ''' </summary>
    Public Function addNode(ByVal userControlToAdd As UserControl, ByVal ParentToAdd As String, ByVal InfoToAdd As String) As Integer
        Return addNode(userControlToAdd, userControlToAdd.Name(), ParentToAdd, InfoToAdd)
    End Function

    ''' <summary>
    ''' Adds a node to the list of nodes.
    ''' </summary>
    ''' <param name="userControlToAdd">The Control</param>
    ''' <param name="userControlName">Name of the control</param>
    ''' <param name="parentControlName">The name of the parents</param>
    ''' <param name="infoToAdd">The string description of the node.  The nodeinformation list holds info for the node. </param>
    ''' <returns>Returns 1.</returns>
    Public Function addNode(ByVal userControlToAdd As UserControl, ByVal userControlName As String, _
                            ByVal parentControlName As String, ByVal infoToAdd As String) As Integer
        Dim toAdd As Node = New Node()
        Try
            toAdd.UCref = userControlToAdd
            toAdd.name = userControlName
            toAdd.Description = infoToAdd
        Catch ex As Exception

        End Try

        ' "root" is matched in any case. Any other parent must already have been added. An
        ' unknown parent name gives -1, so the node becomes a root.
        If (parentControlName.ToLower() = "root") Then
            toAdd.parent = -1
            _TreeNode.Add(toAdd)
        Else
            toAdd.parent = (searchNodeNames(parentControlName.ToLower()))
            _TreeNode.Add(toAdd)
        End If
        _NodeInformation.Add(infoToAdd)
        Return 1
    End Function

    ''' <summary>
    ''' Searches node list for the given node. If finds the name returns the 
    ''' array position.  If doesnt return -1
    ''' </summary>
    ''' <param name="searchFor">The string to search for</param>
    ''' <returns>Returns the integer position of the node being searched for.</returns>
    Public Function searchNodeNames(ByVal searchFor As String) As Integer
        Dim i As Integer
        Dim tNode As Node
        For i = 0 To _TreeNode.Count() - 1
            tNode = _TreeNode(i)
            ' The match ignores case. When names repeat, the first node with that name wins.
            If (tNode.name.ToLower() = searchFor.ToLower()) Then
                Return i
            End If
        Next
        Return -1
    End Function

    Public Function searchNodeInfo(ByVal SearchFor As String) As List(Of String)
        Dim toReturn As List(Of String) = New List(Of String)
        Dim i As Integer
        Dim chr As String

        For i = 0 To _NodeInformation.Count() - 1
            chr = _NodeInformation(i)
            ' This is a substring match that ignores case. An empty search string matches
            ' every node.
            If (chr.ToLower.Contains(SearchFor.ToLower)) Then

                ' Entries have the form "index_description", e.g. "3_Routing Table". The index
                ' can be passed to loadNode.
                toReturn.Add(i.ToString & "_" & _NodeInformation(i).ToString)

            End If
        Next

        Return toReturn
    End Function


    ''' <summary>
    ''' Actually displays the node.
    ''' </summary>
    ''' <param name="theNodeIndex"> This is the array value of _Treenodes</param>
    ''' <remarks>Refer to function SearchControl to see how to call.</remarks>
    Public Sub loadNode(ByVal theNodeIndex As Integer)
        Dim NTL As List(Of Node)
        Dim UCObject As UserControl
        NTL = _TreeNode
        Dim parent As Node
        ' A negative index, such as the -1 from a failed search, loads nothing.
        If theNodeIndex >= 0 Then
            parent = NTL(theNodeIndex)
            ' Loads the node itself first, then each ancestor in turn. The root is loaded
            ' last, after this loop.
            While parent.parent <> -1
                UCObject = parent.UCref
                GlobalFunctions.LoadControl(UCObject)
                parent = NTL(parent.parent)
            End While
            ' The loop stops before loading the root, so the root is loaded here. A root
            ' passed in directly is loaded only here.
            GlobalFunctions.LoadControl(parent.UCref)
        End If
    End Sub


    ''' <summary>
    ''' Begin gui tree related functions
    ''' </summary>
    Public Function GetParent(ByVal nodeIndex As Integer) As Integer
        Return TreeNode(nodeIndex).parent
    End Function


    ''' <summary>
    ''' Builds a breadcrumb from descriptions, root first. Root "Router", child "Interfaces",
    ''' node "Ethernet" gives "Router &gt; Interfaces &gt; Ethernet". Any exception returns
    ''' Nothing.
    ''' </summary>
    Public Function BuildSearchString(ByVal nodeIndex As Integer) As String
        Try
            Dim ret As String = ""
            Dim tparent As Node
            tparent = Me.TreeNode(nodeIndex)
            ' IndexOf compares Node structures by their field values. Two nodes with identical
            ' fields resolve to the first one's index.
            While GetParent(Me.TreeNode.IndexOf(tparent)) <> -1
                ret = tparent.Description & " > " & ret
                tparent = TreeNode(GetParent(Me.TreeNode.IndexOf(tparent)))
            End While
            ret = tparent.Description & " > " & ret
            ' Drops the trailing " > ", which is 3 characters.
            Return ret.Substring(0, (ret.Length - 3))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function GetShortString(ByVal value As String) As String
        ' Expects the "index_description" form from searchNodeInfo. A description that
        ' contains "_" comes back only up to its own first underscore.
        Dim shortString As String() = value.Split("_"c)
        Return shortString(1)
    End Function


End Class
