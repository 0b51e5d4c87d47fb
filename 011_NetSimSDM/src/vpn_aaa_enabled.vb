''' <summary>
''' Offers to enable AAA on the router. The Yes button (Button1) rebuilds GlobalCommandList from the
''' VPNEnableAAA resource text and passes it to Delivery.ShowConfiguration with ChangeMyRouter as
''' the callback, while Button2 just closes the form.
''' </summary>
Public Class vpn_aaa_enabled
    Inherits System.Windows.Forms.Form

    Private GlobalCommandList As New Generic.List(Of String)

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Start each Yes click from an empty command list.
        Me.GlobalCommandList.Clear()
        Me.BuildOutput()


        'Deliver the config
        Delivery.ShowConfiguration(AddressOf Me.ChangeMyRouter, GlobalCommandList)

    End Sub

    '
    ' Display configuration
    '======================
    Public Function BuildOutput() As Boolean
        Me.GlobalCommandList.Add(My.Resources.VPNEnableAAA)
    End Function

    ''' <summary>
    ''' Passed to Delivery as the callback; it closes this form and reports success.
    ''' </summary>
    Public Function ChangeMyRouter() As Boolean
        Me.Close()

        Return True
    End Function

    Private Sub vpn_aaa_enabled_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.netsim
    End Sub

End Class
