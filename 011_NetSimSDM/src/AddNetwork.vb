Imports SDMClasses

''' <summary>
''' Dialog that validates one routing network and appends it to the list handed in by the caller.
''' </summary>
Public Class AddNetwork

    'Original size, if ShowMask AND ShowArea = TRUE
    Private Const DefaultHeight As Integer = 200

    'Original button point
    Private Button_Ok_Point As New Point
    Private Button_Cancel_Point As New Point

    Private NetworkList As List(Of Network)
    Private NewNetwork As Network
    Private _ShowMask As Boolean
    Private _ShowArea As Boolean
    Private SaveError As String = ""

    ''' <summary>
    ''' The caller's list is kept by reference, so a successful Ok appends straight into it.
    ''' ShowDialog blocks until the form closes.
    ''' </summary>
    Public Sub LoadForm(ByRef inNetworkList As List(Of Network), Optional ByVal showMask As Boolean = False, Optional ByVal showArea As Boolean = False)

        Me.NetworkList = inNetworkList
        Me.NewNetwork = New Network
        Me._ShowMask = showMask
        Me._ShowArea = showArea

        'Store the buttons' original position
        Button_Ok_Point = Button_Ok.Location
        ' Positions must be captured before ChangeState moves the buttons, so that FormClosed can
        ' put them back.
        Button_Cancel_Point = Button_Cancel.Location

        'Change the state regarding to Show's
        ChangeState()

        'And finally show the dialog
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Heights are 200 with mask and area, 165 with the mask only, and 130 otherwise. An area
    ''' without a mask also takes the 130 branch.
    ''' </summary>
    Private Sub ChangeState()
        Dim deltaY As Integer = 0

        If _ShowMask And _ShowArea Then
            'Every control is visible
            Me.Height = DefaultHeight
        ElseIf _ShowMask Then
            'Only network and wildcard
            If Me.Height <> 165 Then
                ' deltaY is the target minus the current height. For example, 200 to 165 gives
                ' -35, so the buttons rise 35 px.
                deltaY = 165 - Me.Height
            End If
            Me.Height = 165
        Else
            'Only pure network, none more
            If Me.Height <> 130 Then
                deltaY = 130 - Me.Height
            End If
            Me.Height = 130
        End If

        'Move the buttons to the south downside
        ChangeButtonPositions(Me.Button_Ok, 0, deltaY)
        ' In the full-height branch deltaY stays 0. That holds only because FormClosed restores
        ' both the 200 height and the original button points.
        ChangeButtonPositions(Me.Button_Cancel, 0, deltaY)

        'Change visibility
        Label_WildcardMask.Visible = Me._ShowMask
        TextBox_Wildcard.Visible = Me._ShowMask

        Label_Area.Visible = Me._ShowArea
        TextBox_Area.Visible = Me._ShowArea

    End Sub

    'Move the controls
    Private Sub ChangeButtonPositions(ByRef whatButton As Button, ByVal deltaX As Integer, Optional ByVal deltaY As Integer = 0)
        Dim new_X As Integer = whatButton.Location.X + deltaX
        Dim new_Y As Integer = whatButton.Location.Y + deltaY

        Dim new_Point As New Point
        new_Point.X = new_X
        new_Point.Y = new_Y

        'Move it to the new point
        whatButton.Location() = new_Point
    End Sub

    Private Function SaveNetwork() As Boolean

        ' If SetIP rejects the text, nothing is added and the user sees the IP message.
        If NewNetwork.IPAddress.SetIP(TextBox_Network.Text) Then
            'Network valid
            If _ShowMask Then
                ' The text is accepted if it, or its inversion, passes IsSubnetValid. When the
                ' text itself passes, it is stored as entered.
                If IPAddress.IsSubnetValid(TextBox_Wildcard.Text, 0) _
                    Or IPAddress.IsSubnetValid(IPAddress.InvertMask(TextBox_Wildcard.Text), 0) Then
                    'Mask valid, lets store it in normal format
                    If IPAddress.IsSubnetValid(TextBox_Wildcard.Text, 0) Then
                        NewNetwork.IPAddress.SubnetMask = TextBox_Wildcard.Text
                    Else
                        NewNetwork.IPAddress.SubnetMask = IPAddress.InvertMask(TextBox_Wildcard.Text)
                    End If


                    'Store the area
                    If _ShowArea Then
                        ' The area is only read when the mask is also shown.
                        Dim areaValue As Integer
                        If Not Integer.TryParse(TextBox_Area.Text, areaValue) Then
                            SaveError = "Please enter a valid Area."
                            Return False
                        End If
                        NewNetwork.Area = areaValue
                    End If
                Else
                    'Mask invalid, throw an error to the user
                    SaveError = "Please enter a valid Mask."
                    ' Returning here leaves the list untouched, but NewNetwork keeps the IP
                    ' already set.
                    Return False
                End If

            Else
                'Default Mask
                NewNetwork.IPAddress.SubnetMask = "255.0.0.0"
            End If

            ' NewNetwork is created once per LoadForm, and Ok closes after a success, so each
            ' dialog adds at most one entry.
            NetworkList.Add(NewNetwork)
            Return True
        End If

            'Network not valid
            SaveError = "Please enter a valid IP Address."
            Return False

    End Function

    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        If SaveNetwork() Then
            Me.Close()
        Else
            MsgBox(SaveError, , "Warning")
        End If
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        ' Cancel leaves the caller's list as it was.
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs on Ok, Cancel and the close box alike, so the next LoadForm starts from the full
    ''' layout and empty fields.
    ''' </summary>
    Private Sub AddNetwork_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Reset back to normal state
        Me.Height = DefaultHeight
        TextBox_Wildcard.Text = ""
        TextBox_Network.Text = ""
        TextBox_Area.Text = ""

        Button_Ok.Location = Button_Ok_Point
        Button_Cancel.Location = Button_Cancel_Point
    End Sub

    Private Sub AddNetwork_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Icon
        Me.Icon = My.Resources.netsim

    End Sub
End Class
