''' <summary>
''' Holds a flat list of named nodes and a list of signature engines; a node either has leaf indices
''' into the signature list or names its child nodes. GetListOfSignatures resolves a node name to
''' signatures: it takes the node's leaves if it has any, and otherwise recurses through its
''' children and concatenates their results. GetNodeList turns leaf indices into signatures, and
''' GetUnique uses the Exists overloads to drop repeats by UniqueID. Nodes are found by exact,
''' case-sensitive name through a linear scan.
''' </summary>
Public Class SignatureTree

    Structure Node
        Public Name As String
        Public ParentNode As String
        Public ChildrenList As List(Of String)
        Public Leaf As List(Of Integer)
    End Structure

    Private _NodeList As List(Of Node) = New List(Of Node)
    Public Property NodeList() As List(Of Node)
        Get
            Return _NodeList
        End Get
        Set(ByVal value As List(Of Node))
            _NodeList = value
        End Set
    End Property

    Private _SignatureList As List(Of SDMClasses.ISignatureEngine) = New List(Of SDMClasses.ISignatureEngine)
    Public Property SignatureList() As List(Of SDMClasses.ISignatureEngine)
        Get
            Return _SignatureList
        End Get
        Set(ByVal value As List(Of SDMClasses.ISignatureEngine))
            _SignatureList = value
        End Set
    End Property

    ''' <summary>
    ''' Negative IDs return Nothing without scanning. Otherwise the first signature whose UniqueID
    ''' equals the argument is returned, or Nothing if none does.
    ''' </summary>
    Public Function GetSigByUniqueID(ByVal uniqueID As Integer) As SDMClasses.ISignatureEngine
        If (uniqueID >= 0) Then
            For Each Sig As SDMClasses.ISignatureEngine In SignatureList
                If (uniqueID.Equals(Sig.UniqueID)) Then
                    Return Sig
                End If
            Next
            Return Nothing
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' When no node has the name, or the list is empty, the function ends without a Return. It then
    ''' yields a default Node whose name and lists are Nothing.
    ''' </summary>
    Public Function GetNode(ByVal nodeName As String) As Node
        If Not nodeName.Equals(Nothing) And Not _NodeList.Count.Equals(0) Then
            For Each node As Node In _NodeList
                If (node.Name.Equals(nodeName)) Then
                    Return node
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Returns the index of the first node with the name, and 0 when none matches or the list is
    ''' empty.
    ''' </summary>
    Public Function GetNodeLocation(ByVal nodename As String) As Integer
        If (Not nodename.Equals(Nothing) And Not Me.NodeList.Count.Equals(0)) Then
            Dim i As Integer
            For i = 0 To (Me.NodeList.Count() - 1)
                If (Me.NodeList(i).Name.Equals(nodename)) Then
                    Return i
                End If
            Next
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Keeps the first signature for each UniqueID in input order; for example, IDs 3, 5, 3 give 3,
    ''' 5.
    ''' </summary>
    Public Function GetUnique(ByVal theList As List(Of SDMClasses.ISignatureEngine)) As List(Of SDMClasses.ISignatureEngine)
        Dim toReturn As List(Of SDMClasses.ISignatureEngine) = New List(Of SDMClasses.ISignatureEngine)
        For Each node As SDMClasses.ISignatureEngine In theList
            If (Exists(node, toReturn) < 0) Then
                toReturn.Add(node)
            End If
        Next
        Return toReturn
    End Function

    Public Overloads Function Exists(ByVal theSignature As SDMClasses.ISignatureEngine) As Integer
        Return Exists(theSignature, _SignatureList)
    End Function

    ''' <summary>
    ''' Returns the index of the first entry with the same UniqueID, or -1. The instance overload
    ''' searches SignatureList.
    ''' </summary>
    Public Overloads Shared Function Exists(ByVal theSignature As SDMClasses.ISignatureEngine, ByVal theList As List(Of SDMClasses.ISignatureEngine)) As Integer
        Dim i As Integer
        Dim tsig As SDMClasses.ISignatureEngine
        For i = 0 To (theList.Count() - 1)
            tsig = theList.Item(i)
            If (tsig.UniqueID.Equals(theSignature.UniqueID)) Then
                Return i
            End If
        Next
        Return -1
    End Function

    Public Function GetNodeList(ByVal inList As List(Of Integer)) As List(Of SDMClasses.ISignatureEngine)
        Dim toReturn As List(Of SDMClasses.ISignatureEngine) = New List(Of SDMClasses.ISignatureEngine)
        For Each location As Integer In inList
            ' An index outside SignatureList throws and is skipped. With three signatures, the
            ' indices 0 and 7 yield just the first one.
            Try
                toReturn.Add(Me.SignatureList.Item(location))
            Catch ex As Exception
            End Try
        Next
        Return toReturn
    End Function

    Public Function GetListOfSignatures(ByVal nodeName As String) As List(Of SDMClasses.ISignatureEngine)
        Dim toReturn As List(Of SDMClasses.ISignatureEngine) = New List(Of SDMClasses.ISignatureEngine)
        Dim nNode As Node = GetNode(nodeName)
        If nNode.Equals(Nothing) Then
            Return Nothing
        End If
        ' Leaves take priority: a node with any leaf indices never looks at its children.
        If (nNode.Leaf.Count > 0) Then
            toReturn.AddRange(GetNodeList(nNode.Leaf))
        Else
            If nNode.ChildrenList IsNot Nothing Then
                ' A node with an empty child list returns Nothing, which a parent's loop skips.
                ' Results from several children are appended without removing repeats.
                If (nNode.ChildrenList.Count = 0) Then
                    Return Nothing
                End If
            End If
            If nNode.ChildrenList IsNot Nothing Then
                For Each chandle As String In nNode.ChildrenList
                    Dim childSigs As List(Of SDMClasses.ISignatureEngine) = GetListOfSignatures(chandle)
                    If childSigs IsNot Nothing Then
                        toReturn.AddRange(childSigs)
                    End If
                Next
            End If

        End If
        Return toReturn
    End Function

End Class
