Imports SDMClasses

''' <summary>
''' The Routing task: RoutingNetworkUC lists the networks of the router's EIGRP process with their
''' masks, and adds networks to that process.
''' </summary>
Public Class routing

    Private Sub routing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TaskPicture.Image = My.Resources.routingsm
        TaskLabel.Text = "Routing"
        RefreshAll()
    End Sub

    ''' <summary>
    ''' Binds the grid to the first EIGRP process of SDMRouter, which is a new object each time the
    ''' router arrives. A router with no EIGRP process gets an empty list and no Add button.
    ''' </summary>
    Public Sub RefreshAll()
        If Me.InvokeRequired Then
            Me.Invoke(New RefreshFuncType(AddressOf RefreshAll))
        Else
            Dim process As EIGRP = Nothing
            For Each protocol As IRoutingProtocol In SDMRouter.RoutingProtocols
                If TypeOf protocol Is EIGRP Then
                    process = CType(protocol, EIGRP)
                    Exit For
                End If
            Next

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
        End If
    End Sub

End Class
