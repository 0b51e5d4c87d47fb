''' <summary>
''' Lets the user type or pick a service name for an equality-style TCP/UDP rule and checks it
''' against a services dialog. The dialog is created before the form's controls and disposed
''' together with this form. The text box starts at "any". Reading Protocol throws unless
''' m_Services.IsService accepts the current text.
''' </summary>
Public Class addextendedentryrule_tcpudp_equality
    Dim m_Services As frmServicesBox

    Public ReadOnly Property Protocol() As String
        Get
            If m_Services.IsService(txtProtocol.Text) Then
                Return txtProtocol.Text
            Else
                Throw New Exception(txtProtocol.Text & " is not a valid protocol.")
            End If
        End Get
    End Property
    Public ReadOnly Property Services() As frmServicesBox
        Get
            Return m_Services
        End Get
    End Property

    Sub New()
        m_Services = New frmServicesBox
        InitializeComponent()
        txtProtocol.Text = "any"
    End Sub

    Private Sub addextendedentryrule_tcpudp_equality_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_Services.Dispose()
    End Sub

    Private Sub btnDotDotDot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDotDotDot.Click
        ' The first space-separated word of the chosen list entry is used, so an entry such as "80
        ' http" would give "80".
        If m_Services.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim SelectedComponent As String = m_Services.ServicesList.SelectedItem.ToString()
            Dim SelectedComponents() As String = SelectedComponent.Split(" "c)
            txtProtocol.Text = SelectedComponents(0)
        End If
    End Sub
End Class
