Imports SDMClasses

''' <summary>
''' The Routing task: RoutingNetworkUC lists the networks of the EIGRP process of a clone of the
''' router with their masks; Apply Changes delivers the process with its added and deleted networks.
''' </summary>
Public Class routing
    Implements IDelivery

    Private m_workingRouter As Router
    Private m_DeliveryCommands As New List(Of String)

    Private Sub routing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TaskPicture.Image = My.Resources.routingsm
        TaskLabel.Text = "Routing"
        RefreshAll()
    End Sub

    ''' <summary>
    ''' Binds the grid to the first EIGRP process of a new clone of SDMRouter. A router with no
    ''' EIGRP process gets an empty list and no Add or Apply button.
    ''' </summary>
    Public Sub RefreshAll()
        If Me.InvokeRequired Then
            Me.Invoke(New RefreshFuncType(AddressOf RefreshAll))
        Else
            LoadRealData()
            Dim process As EIGRP = GetEIGRP(m_workingRouter)

            RoutingNetworkUC1.InitializeControl()
            With RoutingNetworkUC1.RoutingNetworkClass
                .ShowMask = True
                If process IsNot Nothing Then
                    .NetworkList = process.Networks
                    Label_Process.Text = "EIGRP " & process.ProcessID & " Networks"
                Else
                    .NetworkList = Nothing
                    Label_Process.Text = "The router runs no EIGRP process."
                End If
                .AddButton.Enabled = process IsNot Nothing
                .RefreshData()
            End With
            Button_Apply.Enabled = process IsNot Nothing
        End If
    End Sub

    Private Shared Function GetEIGRP(ByVal router As Router) As EIGRP
        For Each protocol As IRoutingProtocol In router.RoutingProtocols
            If TypeOf protocol Is EIGRP Then Return CType(protocol, EIGRP)
        Next
        Return Nothing
    End Function

    Private Sub Button_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Apply.Click
        If BuildOutput() Then Delivery.ShowConfiguration(AddressOf ChangeMyRouter, m_DeliveryCommands)
    End Sub

    ''' <summary>
    ''' The process block the model builds for the working process, with " no network" lines before
    ''' its "exit" for the networks that the router's process has and the working one does not.
    ''' </summary>
    Public Function BuildOutput() As Boolean Implements IDelivery.BuildOutput
        Dim process As EIGRP = GetEIGRP(m_workingRouter)
        Dim commands As ArrayList = process.GetCommands(process)
        For Each network As Network In GetEIGRP(SDMRouter).Networks
            If Not process.Networks.Contains(network, New EqualityComparers.NetworkEqualityComparer) Then
                commands.Insert(commands.Count - 1, " no" & network.GetCommands(network)(0).ToString)
            End If
        Next
        m_DeliveryCommands.Clear()
        m_DeliveryCommands.AddRange(aTog(commands))
        Return True
    End Function

    Public Function ChangeMyRouter() As Boolean Implements IDelivery.ChangeMyRouter
        Network.CopyList(GetEIGRP(SDMRouter).Networks, GetEIGRP(m_workingRouter).Networks)
        RefreshAll()
    End Function

    Private Sub LoadRealData() Implements IDelivery.LoadRealData
        m_workingRouter = SDMRouter.Clone
    End Sub

End Class
