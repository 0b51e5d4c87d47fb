' Gives the firewall edit control its starting state and swaps button background images as the
' mouse moves over them. The constructor fills in default fields before any interaction. Simple
' buttons switch between a hover image and a normal image. The summary and details buttons also
' record which image they show in the image's Tag, so that each mouse-enter and mouse-leave can
' move to the correct next image.
Namespace Configure.FirewallAndAcl.EditFirewall
    Partial Public Class ucEdit
        Inherits System.Windows.Forms.UserControl
        Implements IDelivery

        ''' <summary>
        ''' Sets the default policy number and then builds the designer controls. After that it
        ''' creates empty collections and interface objects, so later code finds no Nothing fields.
        ''' The services grid columns are ordered last.
        ''' </summary>
        Public Sub New()
            DEFAULT_POLICY_NUMBER = 100

            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            m_deliveryCommands = New List(Of String)
            ' The inbound and outbound interfaces start as fresh, separate instances, not as a
            ' shared one.
            m_inboundInterface = New SDMClasses.InterfaceZ
            m_outboundInterface = New SDMClasses.InterfaceZ
            ' A new control starts with the traffic flow set to Originating until something else
            ' changes it.
            m_trafficFlow = ucEdit.TrafficFlow.Originating
            orderDgvServicesColumns()
        End Sub

        ''' <summary>
        ''' The add, delete and edit buttons each swap to a hover image on enter and back to the
        ''' normal image on leave, without tracking any state.
        ''' </summary>
        Private Sub btnApplicationsAdd_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsAdd.MouseEnter
            Me.btnApplicationsAdd.BackgroundImage = My.Resources.Resources.intandcon_add_hover
        End Sub

        Private Sub btnApplicationsAdd_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsAdd.MouseLeave
            Me.btnApplicationsAdd.BackgroundImage = My.Resources.Resources.intandcon_add_norm
        End Sub

        Private Sub btnApplicationsDelete_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsDelete.MouseEnter
            Me.btnApplicationsDelete.BackgroundImage = My.Resources.Resources.intandcon_delete_hover
        End Sub

        Private Sub btnApplicationDelete_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsDelete.MouseLeave
            Me.btnApplicationsDelete.BackgroundImage = My.Resources.Resources.intandcon_delete_norm
        End Sub

        Private Sub btnApplicationsEdit_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsEdit.MouseEnter
            Me.btnApplicationsEdit.BackgroundImage = My.Resources.Resources.intandcon_edit_hover
        End Sub

        Private Sub btnApplicationsEdit_MouseLeave(ByVal sener As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsEdit.MouseLeave
            Me.btnApplicationsEdit.BackgroundImage = My.Resources.Resources.intandcon_edit_norm
        End Sub

        ''' <summary>
        ''' Unlike the other buttons, this one shows the "up" image while hovered and the "down"
        ''' image after the mouse leaves.
        ''' </summary>
        Private Sub btnGlobalSettings_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlobalSettings.MouseEnter
            Me.btnGlobalSettings.BackgroundImage = My.Resources.Resources.firewallandacl_globalsettings_up
        End Sub

        Private Sub btnGlobalSettings_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlobalSettings.MouseLeave
            Me.btnGlobalSettings.BackgroundImage = My.Resources.Resources.firewallandacl_globalsettings_down
        End Sub


        ''' <summary>
        ''' Moves the summary button forward one state on enter: "norm" goes to "hover", and any
        ''' other Tag goes to "highlight".
        ''' </summary>
        Private Sub btnApplicationsSummary_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsSummary.MouseEnter
            ' An image with no Tag is treated as "down". The first hover over an untagged summary
            ' image therefore shows the highlight image, not the hover one.
            If Me.btnApplicationsSummary.BackgroundImage.Tag Is Nothing Then
                Me.btnApplicationsSummary.BackgroundImage.Tag = "down"
            End If

            ' "Is" compares string references here, so the check relies on every Tag being
            ' assigned from these same literals.
            If Me.btnApplicationsSummary.BackgroundImage.Tag Is "norm" Then ''Normal -> Hover
                Me.btnApplicationsSummary.BackgroundImage = My.Resources.Resources.intandcon_summary_hover
                Me.btnApplicationsSummary.BackgroundImage.Tag = "hover"
            Else  'from hover -> highlight
                Me.btnApplicationsSummary.BackgroundImage = My.Resources.Resources.intandcon_summary_down_highlight
                Me.btnApplicationsSummary.BackgroundImage.Tag = "highlight"
            End If
        End Sub

        ''' <summary>
        ''' Undoes the enter step. "highlight" returns to "down", and every other Tag, including
        ''' "hover", returns to "norm". So norm→hover→norm and down→highlight→down are the two round
        ''' trips.
        ''' </summary>
        Private Sub btnApplicationsSummary_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsSummary.MouseLeave
            If Me.btnApplicationsSummary.BackgroundImage.Tag Is "highlight" Then ''Highlight -> Down
                Me.btnApplicationsSummary.BackgroundImage = My.Resources.Resources.intandcon_summary_down
                Me.btnApplicationsSummary.BackgroundImage.Tag = "down"
            Else  'from down -> normal
                Me.btnApplicationsSummary.BackgroundImage = My.Resources.Resources.intandcon_summary_norm
                Me.btnApplicationsSummary.BackgroundImage.Tag = "norm"
            End If
        End Sub

        ''' <summary>
        ''' Applies the same enter logic as the summary button to the details button.
        ''' </summary>
        Private Sub btnApplicationsDetails_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsDetails.MouseEnter
            ' Unlike the summary button, an untagged details image defaults to "norm", so the
            ' first hover shows the hover image.
            If Me.btnApplicationsDetails.BackgroundImage.Tag Is Nothing Then
                Me.btnApplicationsDetails.BackgroundImage.Tag = "norm"
            End If

            If Me.btnApplicationsDetails.BackgroundImage.Tag Is "norm" Then ''Normal -> Hover
                Me.btnApplicationsDetails.BackgroundImage = My.Resources.Resources.intandcon_details_hover
                Me.btnApplicationsDetails.BackgroundImage.Tag = "hover"
            Else  'from hover -> highlight
                Me.btnApplicationsDetails.BackgroundImage = My.Resources.Resources.intandcon_details_down_highlight
                Me.btnApplicationsDetails.BackgroundImage.Tag = "highlight"
            End If
        End Sub
    End Class
End Namespace
