''' <summary>
''' Hosts three sub-editors (IPS policies, global settings and signatures) in Panel1, switches
''' between them with three image buttons, and builds the signature tree that the signature editor
''' browses. On load the sub-editors are registered with MySearchTree and added to Panel1, IPS is
''' shown first, and RefreshTreeView turns the TreeView1 hierarchy into a flat node list.
''' RefreshTreeView then fills that list with five fixed signatures and with rows read from a CSV
''' resource. The finished tree is handed to Sig, and picking a node in TreeView1 later sends that
''' node's signatures to Sig. RefreshTreeView replaces MySignatureTree with a new object, so it has
''' to run before Sig.SigTreeData is assigned or Sig would hold the old tree.
''' </summary>
Public Class intprev_edit

    ''' <summary>
    ''' The sub-editor currently shown; every path that changes it then passes it to LoadControl.
    ''' </summary>
    Private SubTask As UserControl
    ''' <summary>
    ''' Starts as a separate Button that is not Button1; Load only sets its Name, and MouseLeave
    ''' compares names alone, so it still counts as Button1 being selected until a click replaces
    ''' it.
    ''' </summary>
    Public SelectedBTN As New Button()


    ''' <summary>
    ''' The three sub-editors are created once with the form and only reassigned to SubTask
    ''' afterwards, so their state lasts across button switches.
    ''' </summary>
    Public IPS As New intprev_edit_ips()
    Public Globals As New intprev_edit_global()
    Public Sig As New intprev_edit_sig()

    ''' <summary>
    ''' Replaced by each RefreshTreeView call; Sig and TreeView1_AfterSelect both work on whichever
    ''' instance was built last.
    ''' </summary>
    Dim MySignatureTree As SignatureTree

    Private Sub intprev_edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Panel1
            MySearchTree.addNode(IPS, "IPS", "intprev_edit", "IPS Polocies")
            MySearchTree.addNode(Globals, "Globals", "intprev_edit", "Global Setings")
            MySearchTree.addNode(Sig, "Sig", "intprev_edit", "Signatures")
            ' The tree is only visible for the signatures editor, and IPS is the first one shown.
            TreeView1.Visible = False

            ' All three sub-editors go in with the same arguments, so which one the user sees is
            ' left to LoadControl with SubTask.
            AddNewControl(IPS, Panel1, 214, 8)
            AddNewControl(Globals, Panel1, 214, 8)
            AddNewControl(Sig, Panel1, 214, 8)
            ' Marks Button1 as selected by name only, matching SubTask = IPS, so MouseLeave does
            ' not reset Button1's image to up.
            SelectedBTN.Name = "Button1"
            SubTask = IPS

            LoadControl(SubTask)

            RefreshTreeView()

            ' Sig gets the tree object built by RefreshTreeView just above.
            Sig.SigTreeData = MySignatureTree
        End With
    End Sub

    ''' <summary>
    ''' All three images are reset to up and the tree hidden first, then the clicked button's case
    ''' restores its down image, records it and sets SubTask. The tree is shown again only for
    ''' Button3. Dispatch uses the Name property, so renaming a button in the designer silently
    ''' drops it from every Select Case in this form.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, Button1.Click, Button3.Click

        Button1.BackgroundImage = My.Resources.intprev_edit_ipsbtn_up
        Button2.BackgroundImage = My.Resources.intprev_edit_global_up
        Button3.BackgroundImage = My.Resources.intprev_edit_sig_up
        TreeView1.Visible = False
        ' The implicit conversion holds because the Handles clause wires only the three buttons to
        ' this method.
        Dim btn As Button = sender
        Select Case btn.Name
            Case "Button1"
                SelectedBTN = Button1
                SubTask = IPS
                Button1.BackgroundImage = My.Resources.intprev_edit_ipsbtn_down
            Case "Button2"
                SelectedBTN = Button2
                SubTask = Globals
                Button2.BackgroundImage = My.Resources.intprev_edit_global_down
            Case "Button3"
                SelectedBTN = Button3
                TreeView1.Visible = True
                SubTask = Sig
                Button3.BackgroundImage = My.Resources.intprev_edit_sig_down


        End Select
        LoadControl(SubTask)
    End Sub

    ''' <summary>
    ''' Shows the down image as hover feedback whether or not the button is the selected one.
    ''' </summary>
    Private Sub Button_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.MouseEnter, Button1.MouseEnter, Button3.MouseEnter
        Dim btn As Button = sender
        Select Case btn.Name
            Case "Button1"
                Button1.BackgroundImage = My.Resources.intprev_edit_ipsbtn_down
            Case "Button2"
                Button2.BackgroundImage = My.Resources.intprev_edit_global_down
            Case "Button3"
                Button3.BackgroundImage = My.Resources.intprev_edit_sig_down


        End Select
    End Sub

    ''' <summary>
    ''' Restores the up image only for a button that is not selected. For example, with Button2
    ''' selected, leaving Button1 turns it back up, while leaving Button2 keeps its down image.
    ''' </summary>
    Private Sub Button1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave, Button1.MouseLeave, Button3.MouseLeave
        Dim btn As Button = sender
        Select Case btn.Name
            Case "Button1"
                If Not SelectedBTN.Name = "Button1" Then
                    Button1.BackgroundImage = My.Resources.intprev_edit_ipsbtn_up
                End If
            Case "Button2"
                If Not SelectedBTN.Name = "Button2" Then
                    Button2.BackgroundImage = My.Resources.intprev_edit_global_up
                End If
            Case "Button3"
                If Not SelectedBTN.Name = "Button3" Then
                    Button3.BackgroundImage = My.Resources.intprev_edit_sig_up
                End If


        End Select
    End Sub

    ''' <summary>
    ''' Walks only the subtree under TreeView1.TopNode, the first visible node, so sibling root
    ''' nodes are not included. TreeView1 must hold nodes, since GetChildrenNodes reads Text from
    ''' its start node straight away.
    ''' </summary>
    Private Sub RefreshTreeView()
        Dim StartingNode As TreeNode = TreeView1.TopNode
        MySignatureTree = New SignatureTree()
        MySignatureTree.NodeList = GetChildrenNodes(StartingNode)
        ' UniqueID is SignatureList.Count + 1 at each add, so IDs follow insertion order. Running
        ' the fixed signatures before the CSV rows gives them the lowest numbers.
        CreateRequriedSignatures(MySignatureTree.NodeList)
        CreateRandomSignatures()

    End Sub
    ''' <summary>
    ''' Builds the list in post-order: each child's subtree comes first and the node itself last.
    ''' For a start node A with children B (which has child C) and D, the result is C, B, D, A.
    ''' Nodes are linked by their Text captions only, so two nodes with the same caption cannot be
    ''' told apart.
    ''' </summary>
    Private Function GetChildrenNodes(ByVal treeViewNode As TreeNode) As List(Of SignatureTree.Node)

        Dim result As New List(Of SignatureTree.Node)
        Dim myNode As New SignatureTree.Node
        myNode.Name = treeViewNode.Text
        If treeViewNode.Parent Is Nothing Then
            myNode.ParentNode = ""
        Else
            myNode.ParentNode = treeViewNode.Parent.Text
        End If


        For Each currentTreeViewNode As TreeNode In treeViewNode.Nodes

            ' ChildrenList is created only when a child exists, so childless nodes keep Nothing
            ' and readers must check for it.
            If IsNothing(myNode.ChildrenList) Then
                myNode.ChildrenList = New List(Of String)
            End If
            myNode.ChildrenList.Add(currentTreeViewNode.Text)
            result.AddRange(GetChildrenNodes(currentTreeViewNode))

        Next
        ' Every node gets an empty Leaf list so the signature-filing code can call Leaf.Add on any
        ' node without a Nothing check.
        myNode.Leaf = New List(Of Integer)
        result.Add(myNode)

        Return result
    End Function


    ''' <summary>
    ''' Each fixed signature is added to SignatureList, and the value Exists returns for it is then
    ''' added to the Leaf lists of nodes found by caption. Nodes captioned General Service, General
    ''' OS, General IP, Basic and Advanced must exist under the start node. The work goes through
    ''' MySignatureTree.NodeList directly.
    ''' </summary>
    Private Sub CreateRequriedSignatures(ByRef theNodeList As List(Of SignatureTree.Node))
        'Signatures forced by the GUI
        Dim GeneralServiceNodeLocation As Integer
        Dim GeneralOSNodeLocation As Integer

        'Atomic.TCP 
        Dim TCP001 As New SDMClasses.AtomicTCPSignature
        With TCP001
            .UniqueID = MySignatureTree.SignatureList.Count + 1
            .SigID = 3042
            .SigName = "TCP FIN Packet"
            .AlarmSeverity = SDMClasses.ISignatureEngine.AlarmSeverityType.High
            .AlarmThrottle = SDMClasses.OtherSignature.AlarmThrottleType.DoNotThrottleFireOnEveryEventCount
            .ChokeThreshold = "100"
            .Enabled = True
            .EventAction = New List(Of SDMClasses.ISignatureEngine.EventActionType)
            .EventAction.Add(SDMClasses.ISignatureEngine.EventActionType.ProduceAlert)
            .FlipAddr = SDMClasses.OtherSignature.FlipAddrType.Never
            .Mask = "ACK,FIN,SYN"
            .PortRange = "1"
            .ProtocolChoices = New List(Of String)
            .ProtocolChoices.Add("TCP")
            .Protocol = "TCP"
            .SigVersion = "2.2.1.1"
            .StorageKeyChoices = New List(Of String)
            .StorageKeyChoices.Add("xxxx")
            .StorageKey = "xxxx"
            .SummaryKeyChoices = New List(Of String)
            .SummaryKeyChoices.Add("xxxx")
            .SummaryKey = "xxxx"
            .TcpFlags = "TCP"
            .ThrottleInterval = "30"
            .WantFrag = SDMClasses.OtherSignature.WantFragType.IgnoreFragSignatures

            'Update Tree
            MySignatureTree.SignatureList.Add(TCP001)
            ' Leaf lists store this integer rather than the signature object, so a signature can
            ' be filed under several nodes.
            Dim NewSigLocation As Integer = MySignatureTree.Exists(TCP001)
            GeneralServiceNodeLocation = MySignatureTree.GetNodeLocation("General Service")
            ' TCP001 is filed under both General Service and General OS.
            MySignatureTree.NodeList(GeneralServiceNodeLocation).Leaf.Add(NewSigLocation)
            GeneralOSNodeLocation = MySignatureTree.GetNodeLocation("General OS")
            MySignatureTree.NodeList(GeneralOSNodeLocation).Leaf.Add(NewSigLocation)

        End With
        'Atomic.L3.IP
        Dim IP001 As New SDMClasses.AtomicL3IPSignature
        With IP001
            ' IP001 is filed under five nodes: the two shared ones plus General IP, Basic and
            ' Advanced.
            .UniqueID = MySignatureTree.SignatureList.Count + 1
            .SigID = 1102
            .SubSig = 0
            .SigName = "Impossible IP packet"
            .EventAction = New List(Of SDMClasses.ISignatureEngine.EventActionType)
            .EventAction.Add(SDMClasses.ISignatureEngine.EventActionType.Deny)
            .AlarmSeverity = SDMClasses.ISignatureEngine.AlarmSeverityType.Informational
            .AlarmThrottle = SDMClasses.OtherSignature.AlarmThrottleType.DoNotThrottleFireOnEveryEventCount
            .ChokeThreshold = "100"
            .Enabled = True
            .Changed = False
            .FlipAddr = SDMClasses.OtherSignature.FlipAddrType.Never
            .ProtocolChoices = New List(Of String)
            .ProtocolChoices.Add("IP")
            .Protocol = "IP"
            .SigVersion = "2.1.1"
            .StorageKeyChoices = New List(Of String)
            .StorageKeyChoices.Add("xxxx")
            .StorageKey = "xxxx"
            .SummaryKeyChoices = New List(Of String)
            .SummaryKeyChoices.Add("xxxx")
            .SummaryKey = "xxxx"
            .ThrottleInterval = "30"
            .WantFrag = SDMClasses.OtherSignature.WantFragType.NotSelected

            'Update Tree
            MySignatureTree.SignatureList.Add(IP001)
            Dim NewSigLocation As Integer = MySignatureTree.Exists(IP001)
            MySignatureTree.NodeList(GeneralServiceNodeLocation).Leaf.Add(NewSigLocation)
            MySignatureTree.NodeList(GeneralOSNodeLocation).Leaf.Add(NewSigLocation)
            ' These three node locations are looked up just for IP001 and are not kept for later
            ' blocks.
            Dim GeneralIPNodeLocation As Integer = MySignatureTree.GetNodeLocation("General IP")
            MySignatureTree.NodeList(GeneralIPNodeLocation).Leaf.Add(NewSigLocation)
            Dim NodeLocation = MySignatureTree.GetNodeLocation("Basic")
            MySignatureTree.NodeList(NodeLocation).Leaf.Add(NewSigLocation)
            NodeLocation = MySignatureTree.GetNodeLocation("Advanced")
            MySignatureTree.NodeList(NodeLocation).Leaf.Add(NewSigLocation)
        End With

        'Atomic.IP
        Dim IP002 As New SDMClasses.AtomicL3IPSignature
        With IP002
            .UniqueID = MySignatureTree.SignatureList.Count + 1
            .SigID = 20000
            .SubSig = 0
            .SigName = "NewAttack"
            .EventAction = New List(Of SDMClasses.ISignatureEngine.EventActionType)
            .EventAction.Add(SDMClasses.ISignatureEngine.EventActionType.ApplyTCPTimeStampModuleAction)
            .AlarmSeverity = SDMClasses.ISignatureEngine.AlarmSeverityType.Informational
            .AlarmInterval = ""
            .AlarmThrottle = SDMClasses.OtherSignature.AlarmThrottleType.DoNotThrottleFireOnEveryEventCount
            .ChokeThreshold = "100"
            .Enabled = True
            .Changed = True
            .FlipAddr = SDMClasses.OtherSignature.FlipAddrType.Never

            ' These address and packet flags take values from the WantFragType enum, like WantFrag
            ' itself.
            .isIcmp = SDMClasses.OtherSignature.WantFragType.Selected
            .isImpossiblePacket = SDMClasses.OtherSignature.WantFragType.IgnoreFragSignatures
            .isLocalhost = SDMClasses.OtherSignature.WantFragType.NotSelected
            .isOverrun = SDMClasses.OtherSignature.WantFragType.Selected
            .isRFC1918 = SDMClasses.OtherSignature.WantFragType.NotSelected

            .ProtocolChoices = New List(Of String)
            .ProtocolChoices.Add("IP")
            .Protocol = "IP"
            .SigVersion = "1.0"
            .StorageKeyChoices = New List(Of String)
            .StorageKeyChoices.Add("xxxx")
            .StorageKey = "xxxx"
            .SummaryKeyChoices = New List(Of String)
            .SummaryKeyChoices.Add("xxxx")
            .SummaryKey = "xxxx"
            .ThrottleInterval = "30"
            .WantFrag = SDMClasses.OtherSignature.WantFragType.Selected
            'Update Tree
            MySignatureTree.SignatureList.Add(IP002)
            Dim NewSigLocation As Integer = MySignatureTree.Exists(IP002)
            ' IP002, and each signature after it, is filed only under General Service.
            MySignatureTree.NodeList(GeneralServiceNodeLocation).Leaf.Add(NewSigLocation)
        End With

        ' Carries two event actions, so its EventAction list holds both DenyPacketInline and
        ' ProduceAlert.
        Dim Other001 As New SDMClasses.AtomicIPOPTIONSSignature
        With Other001
            .UniqueID = MySignatureTree.SignatureList.Count + 1
            .SigID = 1004
            .SigName = "Loose Src Rte"
            .SubSig = 0
            .AlarmInterval = ""
            .AlarmSeverity = SDMClasses.ISignatureEngine.AlarmSeverityType.Informational
            .AlarmThrottle = SDMClasses.OtherSignature.AlarmThrottleType.DoNotThrottleFireOnEveryEventCount
            .AlarmTraits = ""
            .ChokeThreshold = "100"
            .Enabled = True
            .Changed = True
            .EventAction = New List(Of SDMClasses.ISignatureEngine.EventActionType)
            .EventAction.Add(SDMClasses.ISignatureEngine.EventActionType.DenyPacketInline)
            .EventAction.Add(SDMClasses.ISignatureEngine.EventActionType.ProduceAlert)
            .FlipAddr = SDMClasses.OtherSignature.FlipAddrType.Never
            .HasBadOption = SDMClasses.OtherSignature.WantFragType.NotSelected
            .IPOption = "131"
            .MinHits = ""
            .ProtocolChoices = New List(Of String)
            .ProtocolChoices.Add("IP")
            .Protocol = "IP"
            .SigComment = ""
            .SigStringInfo = ""
            .SigVersion = "S37"
            .StorageKeyChoices = New List(Of String)
            .StorageKeyChoices.Add("xxxx")
            .StorageKey = "xxxx"
            .SummaryKeyChoices = New List(Of String)
            .SummaryKeyChoices.Add("xxxx")
            .SummaryKey = "xxxx"
            .ThrottleInterval = "30"
            .WantFrag = SDMClasses.OtherSignature.WantFragType.NotSelected

            'Update Tree
            MySignatureTree.SignatureList.Add(Other001)
            Dim NewSigLocation As Integer = MySignatureTree.Exists(Other001)
            MySignatureTree.NodeList(GeneralServiceNodeLocation).Leaf.Add(NewSigLocation)
        End With

        Dim Atomic007 As New SDMClasses.AtomicL3IPSignature
        With Atomic007
            .UniqueID = MySignatureTree.SignatureList.Count + 1
            .SigID = 1107
            .SigName = "RFC1918 address"
            .SubSig = 0
            .AlarmInterval = ""
            .AlarmSeverity = SDMClasses.ISignatureEngine.AlarmSeverityType.Low
            .AlarmThrottle = SDMClasses.OtherSignature.AlarmThrottleType.DoNotThrottleFireOnEveryEventCount
            .AlarmTraits = ""
            .ChokeThreshold = "100"
            ' Added and filed like the others even though it is disabled.
            .Enabled = False
            .EventAction = New List(Of SDMClasses.ISignatureEngine.EventActionType)
            .EventAction.Add(SDMClasses.ISignatureEngine.EventActionType.DenyPacketInline)
            .FlipAddr = SDMClasses.OtherSignature.FlipAddrType.Never

            .isIcmp = SDMClasses.OtherSignature.WantFragType.NotSelected
            .isImpossiblePacket = SDMClasses.OtherSignature.WantFragType.NotSelected
            .isLocalhost = SDMClasses.OtherSignature.WantFragType.NotSelected
            .isOverrun = SDMClasses.OtherSignature.WantFragType.NotSelected
            .isRFC1918 = SDMClasses.OtherSignature.WantFragType.Selected

            .MaxDataLen = ""
            .MaxProto = ""
            .MinDataLen = ""
            .MinHits = ""
            .MinProto = ""
            .ProtocolChoices = New List(Of String)
            .ProtocolChoices.Add("IP")
            .Protocol = "IP"
            .ProtoNum = ""
            .SigComment = ""
            .SigStringInfo = ""
            .SigVersion = "S37"
            .StorageKeyChoices = New List(Of String)
            .StorageKeyChoices.Add("xxxx")
            .StorageKey = "xxxx"
            .SummaryKeyChoices = New List(Of String)
            .SummaryKeyChoices.Add("xxxx")
            .SummaryKey = "xxxx"
            .ThrottleInterval = "30"
            .WantFrag = SDMClasses.OtherSignature.WantFragType.NotSelected

            'Update Tree
            MySignatureTree.SignatureList.Add(Atomic007)
            Dim NewSigLocation As Integer = MySignatureTree.Exists(Atomic007)
            MySignatureTree.NodeList(GeneralServiceNodeLocation).Leaf.Add(NewSigLocation)
        End With

    End Sub


    ''' <summary>
    ''' Reads the CSV resource with a plain split: rows on vbCr and fields on commas. A name
    ''' containing a comma therefore shifts later fields. Rows with fewer than three fields are
    ''' skipped, and fields after the third are ignored. For example, the row "5000,Foo
    ''' Bar,string.tcp" becomes a StringTCPSignature with SigID from "5000" and SigName "Foo Bar".
    ''' </summary>
    Private Sub CreateRandomSignatures()
        Dim SignatureData As String = My.Resources.RandomSignaturesCSV
        Dim CSVArray() As String
        ' Splitting on vbCr alone leaves the LF of a CRLF line ending at the start of the next
        ' row, which then lands in that row's first field.
        For Each row As String In SignatureData.Split(vbCr)
            CSVArray = row.Split(",")
            If CSVArray.Length >= 3 Then
                ' Only these three exact lowercase type strings are recognised; any other value
                ' skips the row silently.
                Select Case CSVArray(2)
                    Case "atomic.tcp"
                        Dim myTCP As New SDMClasses.AtomicTCPSignature
                        myTCP.SigID = CSVArray(0)
                        myTCP.SigName = CSVArray(1)
                        myTCP.UniqueID = MySignatureTree.SignatureList.Count + 1
                        myTCP.Enabled = True
                        MySignatureTree.SignatureList.Add(myTCP)
                        Dim NodeLocation As Integer = MySignatureTree.Exists(myTCP)
                        ' Every CSV signature goes under NodeList(0). In the post-order list this
                        ' is the leftmost deepest node, not the starting node.
                        MySignatureTree.NodeList(0).Leaf.Add(NodeLocation)
                    Case "string.tcp"
                        Dim myTCP As New SDMClasses.StringTCPSignature
                        myTCP.SigID = CSVArray(0)
                        myTCP.SigName = CSVArray(1)
                        myTCP.UniqueID = MySignatureTree.SignatureList.Count + 1
                        myTCP.Enabled = True
                        MySignatureTree.SignatureList.Add(myTCP)
                        Dim NodeLocation As Integer = MySignatureTree.Exists(myTCP)
                        MySignatureTree.NodeList(0).Leaf.Add(NodeLocation)
                    Case "other"
                        Dim myOther As New SDMClasses.OtherSignature
                        myOther.SigID = CSVArray(0)
                        myOther.SigName = CSVArray(1)
                        myOther.UniqueID = MySignatureTree.SignatureList.Count + 1
                        myOther.Enabled = True
                        MySignatureTree.SignatureList.Add(myOther)
                        Dim NodeLocation As Integer = MySignatureTree.Exists(myOther)
                        MySignatureTree.NodeList(0).Leaf.Add(NodeLocation)
                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns a value from MinNumber up to but not including MaxNumber, because Random.Next
    ''' excludes its upper bound. RandomNumber(10) yields 0 to 9, and equal bounds return MinNumber.
    ''' </summary>
    Private Function RandomNumber(ByVal MaxNumber As Integer, Optional ByVal MinNumber As Integer = 0) As Integer

        'Initialize the Random-number generator.
        Dim NewRandomNumber As Random

        Try

            ' A new generator is seeded from the current millisecond (0 to 999) on every call, so
            ' calls within the same millisecond return the same number.
            NewRandomNumber = New Random(DateTime.Now.Millisecond)

        Catch theException As Exception

            NewRandomNumber = New Random

        End Try

        ' Reversed bounds are swapped first. RandomNumber(2, 8) passes MaxNumber 2 and MinNumber
        ' 8, which become 2 and 8, giving 2 to 7.
        If MinNumber > MaxNumber Then

            Dim Temp As Integer = MinNumber
            MinNumber = MaxNumber
            MaxNumber = Temp

        End If

        Return NewRandomNumber.Next(MinNumber, MaxNumber)

    End Function


    ''' <summary>
    ''' Looks up signatures by the selected node's caption, relying on captions matching the Name
    ''' values copied in GetChildrenNodes. The list is passed through GetUnique before Sig refreshes
    ''' its view.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim MyNode = TreeView1.SelectedNode.Text
        Dim ListOfUnique As List(Of SDMClasses.ISignatureEngine) = MySignatureTree.GetListOfSignatures(MyNode)
        Sig.RefreshSignatureSource(MySignatureTree.GetUnique(ListOfUnique))
    End Sub
End Class
