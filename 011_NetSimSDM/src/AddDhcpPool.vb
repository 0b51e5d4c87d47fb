Imports SDMClasses
Public Class AddDhcpPool
    Implements IDelivery

    ''' <summary>
    ''' This form is used to add/modify a Dhcp Pool to a Router
    ''' </summary>
    Private CurrentDhcpPool As DhcpPool
    ''' <summary>
    ''' This defaults to False and is set only by the parameterless LoadForm.
    ''' </summary>
    Private IsNew As Boolean
    ''' <summary>
    ''' The pool passed to LoadForm, before any edits on the form.
    ''' </summary>
    Private OriginalDhcpPool As DhcpPool
    Private CommandList As List(Of String)
    ''' <summary>
    ''' This flag is shared by every filtered text box. It is only valid between one KeyDown and the
    ''' KeyPress that follows it.
    ''' </summary>
    Private NonNumberEntered As Boolean

#Region "Form events"
    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Close()
    End Sub

    Private Sub Button_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Help.Click
        LaunchHelp()
    End Sub

    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        SaveDhcpPool()
    End Sub

    Private Sub RadioButton_Never_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Never.CheckedChanged
        SetLeaseLength(LeaseLength.NeverExpires)
    End Sub

    Private Sub RadioButton_UserDefined_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_UserDefined.CheckedChanged
        SetLeaseLength(LeaseLength.UserDefined)
    End Sub

    Private Sub TextBox_Days_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Days.KeyDown
        FilterNumeric(e)
    End Sub

    Private Sub TextBox_Days_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Days.KeyPress
        ' KeyDown runs before KeyPress for the same key. The flag set by the filter there decides
        ' whether the character is dropped here. Keys that produce no character, such as Delete or
        ' the arrows, never reach this handler.
        If NonNumberEntered = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox_Minutes_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Minutes.KeyDown
        FilterNumeric(e)
    End Sub

    Private Sub TextBox_Minutes_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Minutes.KeyPress
        If NonNumberEntered = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox_Hours_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Hours.KeyDown
        FilterNumeric(e)
    End Sub

    Private Sub TextBox_Hours_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Hours.KeyPress
        If NonNumberEntered = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox_PoolNetwork_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_PoolNetwork.KeyDown
        FilterNumericAllowDecimal(e)
    End Sub

    Private Sub TextBox_PoolNetwork_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_PoolNetwork.KeyPress
        If NonNumberEntered = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox_PoolMask_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_PoolMask.KeyDown
        FilterNumericAllowDecimal(e)
    End Sub

    Private Sub TextBox_PoolMask_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_PoolMask.KeyPress
        If NonNumberEntered = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox_StartingIP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_StartingIP.KeyDown
        FilterNumericAllowDecimal(e)
    End Sub

    Private Sub TextBox_StartingIP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_StartingIP.KeyPress
        If NonNumberEntered = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox_EndingIP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_EndingIP.KeyDown
        FilterNumericAllowDecimal(e)
    End Sub

    Private Sub TextBox_EndingIP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_EndingIP.KeyPress
        If NonNumberEntered = True Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Helper functions"
    Private Sub LaunchHelp()
        GlobalFunctions.SDMHelp()
    End Sub

    ''' <summary>
    ''' Saves a DHCP Pool object to the list
    ''' </summary>
    ''' <remarks>This function calls the IsComplete() function to verify the form before saving the pool to the routers list.</remarks>
    Private Sub SaveDhcpPool()
        Dim tErrorDialog As frmWarningDialogOK2

        ' On failure IsComplete has already shown its message, and the form stays open for
        ' correction.
        If Me.IsComplete = True Then
            ' Build CurrentDhcpPool
            CurrentDhcpPool = New DhcpPool

            CurrentDhcpPool.Name = Me.TextBox_PoolName.Text
            CurrentDhcpPool.PoolNetwork = Me.TextBox_PoolNetwork.Text
            CurrentDhcpPool.PoolMask = Me.TextBox_PoolMask.Text
            CurrentDhcpPool.StartingIP = Me.TextBox_StartingIP.Text
            CurrentDhcpPool.EndingIP = Me.TextBox_EndingIP.Text

            ' With Never Expires chosen, LeaseExpiration is not set here.
            If Me.RadioButton_Never.Checked = True Then
                CurrentDhcpPool.IsLeaseDefined = False
            Else
                CurrentDhcpPool.IsLeaseDefined = True
                If IsNumeric(Me.TextBox_Days.Text) _
                AndAlso IsNumeric(Me.TextBox_Hours.Text) _
                AndAlso IsNumeric(Me.TextBox_Minutes.Text) Then
                    ' For example, 1, 2 and 30 give a lease of 1 day, 2 hours and 30 minutes.
                    ' Seconds are always 0. If any box is non-numeric, LeaseExpiration keeps the
                    ' value DhcpPool gives it.
                    CurrentDhcpPool.LeaseExpiration = New System.TimeSpan(CType(Me.TextBox_Days.Text, Integer), CType(Me.TextBox_Hours.Text, Integer), CType(Me.TextBox_Minutes.Text, Integer), 0)
                End If
            End If

            CurrentDhcpPool.ImportEnabled = Me.CheckBox_Import.Checked

            CurrentDhcpPool.DnsServer1 = Me.TextBox_Dns1.Text
            CurrentDhcpPool.DnsServer2 = Me.TextBox_Dns2.Text
            CurrentDhcpPool.DomainName = Me.TextBox_Domain.Text
            CurrentDhcpPool.WinsServer1 = Me.TextBox_Wins1.Text
            CurrentDhcpPool.WinsServer2 = Me.TextBox_Wins2.Text
            CurrentDhcpPool.DefaultRouter = Me.TextBox_DefaultRouter.Text

            ' The name is checked against the router's pools unless an existing pool keeps its
            ' own name. Any result other than -1 counts as a match and leaves the dialog open.
            If (Me.IsNew OrElse TextBox_PoolName.Text <> Me.OriginalDhcpPool.Name) _
            AndAlso GlobalFunctions.SDMRouter.GetIndexOfDhcpPoolByName(TextBox_PoolName.Text) <> -1 Then
                tErrorDialog = New frmWarningDialogOK2("")
                tErrorDialog.Message = "A DHCP pool already exists with this name. Please enter a different name."
                tErrorDialog.ShowDialog()
            Else
                Me.BuildOutput()
                ' BuildOutput must run first because it fills CommandList. ChangeMyRouter is
                ' passed along for ShowConfiguration to call.
                Delivery.ShowConfiguration(AddressOf ChangeMyRouter, Me.CommandList)
                ' The form closes once ShowConfiguration returns, whatever was chosen there.
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' NeverExpires disables the day, hour and minute boxes, and any other value enables them.
    ''' </summary>
    Private Sub SetLeaseLength(ByVal pValue As LeaseLength)
        If pValue = LeaseLength.NeverExpires Then
            Me.ToggleLeaseLengthControls(False)
        Else
            Me.ToggleLeaseLengthControls(True)
        End If
    End Sub

    Private Sub FilterNumeric(ByVal e As KeyEventArgs)
        ' The flag is cleared on each key, so a rejected key does not block the next one.
        Me.NonNumberEntered = False
        'Determine whether the keystroke is a number from the top of the keyboard.
        If (e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9) Then
            'Determine whether the keystroke is a number from the keypad.
            If (e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9) Then
                'Determine whether the keystroke is a backspace.
                If e.KeyCode <> Keys.Back Then
                    'A non-numerical keystroke was pressed.
                    'Set the flag to true and evaluate in KeyPress event.
                    Me.NonNumberEntered = True
                End If
            End If
        End If
        'If shift key was pressed, it's not a number.
        If Control.ModifierKeys = Keys.Shift Then
            ' Any key pressed with Shift alone is rejected, so shifted digits such as '*' cannot
            ' be typed. The test is for equality, so other modifier combinations are not caught
            ' here.
            NonNumberEntered = True
        End If
    End Sub

    Private Sub FilterNumericAllowDecimal(ByVal e As KeyEventArgs)
        Me.NonNumberEntered = False
        'Determine whether the keystroke is a number from the top of the keyboard.
        If (e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9) Then
            'Determine whether the keystroke is a number from the keypad.
            If (e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9) Then
                'Determine whether the keystroke is a backspace or a period.
                If e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Decimal And e.KeyCode <> Keys.OemPeriod Then
                    'A non-numerical keystroke was pressed.
                    'Set the flag to true and evaluate in KeyPress event.
                    Me.NonNumberEntered = True
                End If
            End If
        End If
        'If shift key was pressed, it's not a number.
        If Control.ModifierKeys = Keys.Shift Then
            NonNumberEntered = True
        End If
    End Sub


    ''' <summary>
    ''' This is used only to pick the enabled state of the lease length boxes.
    ''' </summary>
    Private Enum LeaseLength As Integer
        NeverExpires = 0
        UserDefined = 1
    End Enum
#End Region

#Region "IDelivery implementation"
    ''' <summary>
    ''' This procedure takes a ranger object for the be displayed on the form
    ''' </summary>
    ''' <remarks>The object to be displayed can be a new object, in which case a new instance is created 
    ''' and passed, or it can be an existing object. If the object is new, the IsNew flag is set to True</remarks>
    Public Sub LoadForm()
        ' This must be set before the overload runs, because that call shows the form modally and
        ' returns only after it closes.
        Me.IsNew = True
        LoadForm(New DhcpPool)
    End Sub

    Public Sub LoadForm(ByVal pDhcpObjToLoad As DhcpPool)
        Me.CurrentDhcpPool = pDhcpObjToLoad
        Me.OriginalDhcpPool = pDhcpObjToLoad

        Me.TextBox_PoolName.Text = pDhcpObjToLoad.Name
        Me.TextBox_PoolNetwork.Text = Replace(pDhcpObjToLoad.PoolNetwork, "0.0.0.0", "")
        Me.TextBox_PoolMask.Text = Replace(pDhcpObjToLoad.PoolMask, "0.0.0.0", "")
        Me.TextBox_StartingIP.Text = Replace(pDhcpObjToLoad.StartingIP, "0.0.0.0", "")
        Me.TextBox_EndingIP.Text = Replace(pDhcpObjToLoad.EndingIP, "0.0.0.0", "")

        ' TimeSpan keeps Hours within 0-23 and Minutes within 0-59, which matches the ranges
        ' IsComplete enforces. Seconds are not shown.
        Me.TextBox_Days.Text = pDhcpObjToLoad.LeaseExpiration.Days.ToString
        Me.TextBox_Hours.Text = pDhcpObjToLoad.LeaseExpiration.Hours.ToString
        Me.TextBox_Minutes.Text = pDhcpObjToLoad.LeaseExpiration.Minutes.ToString

        Me.RadioButton_UserDefined.Checked = pDhcpObjToLoad.IsLeaseDefined
        Me.RadioButton_Never.Checked = Not pDhcpObjToLoad.IsLeaseDefined

        ' If UserDefined was already checked, no CheckedChanged event fires. This direct call
        ' makes the enabled state match either way.
        Me.ToggleLeaseLengthControls(pDhcpObjToLoad.IsLeaseDefined)

        Me.TextBox_Dns1.Text = pDhcpObjToLoad.DnsServer1
        Me.TextBox_Dns2.Text = pDhcpObjToLoad.DnsServer2
        Me.TextBox_Domain.Text = pDhcpObjToLoad.DomainName
        Me.TextBox_Wins1.Text = pDhcpObjToLoad.WinsServer1
        Me.TextBox_Wins2.Text = pDhcpObjToLoad.WinsServer2
        Me.TextBox_DefaultRouter.Text = pDhcpObjToLoad.DefaultRouter

        Me.CheckBox_Import.Checked = pDhcpObjToLoad.ImportEnabled

        ' This blocks until the form closes, so saving and confirmation all happen inside this
        ' call.
        Me.ShowDialog()
    End Sub

    Private Sub ToggleLeaseLengthControls(ByVal pIsEnabled As Boolean)
        Me.TextBox_Days.Enabled = pIsEnabled
        Me.TextBox_Hours.Enabled = pIsEnabled
        Me.TextBox_Minutes.Enabled = pIsEnabled
    End Sub


    ''' <summary>
    ''' This function verifies that the data entered in the form is valid.
    ''' </summary>
    ''' <returns>True or False</returns>
    Private Function IsComplete() As Boolean
        ' Verify ALL information in the form before saving the object of type DhcpPool
        Dim tErrorDialog As New frmWarningDialogOK2("")
        Dim tValue As Integer

        ' Validate name is given
        If String.IsNullOrEmpty(Me.TextBox_PoolName.Text) Then
            ' Only an empty name is rejected here.
            tErrorDialog.Message = "Invalid DHCP pool name. The DHCP pool name must not contain '' or ? characters."
            tErrorDialog.ShowDialog()
            Return False
        End If

        ' Validate IP address is entered and is a valid IP
        If String.IsNullOrEmpty(Me.TextBox_PoolNetwork.Text) OrElse Not SDMClasses.IPAddress.IsIPValid(TextBox_PoolNetwork.Text) Then
            tErrorDialog.Message = "Invalid IP Address."
            tErrorDialog.ShowDialog()
            Return False
        End If

        ' Validate Mask is entered and is valid
        If String.IsNullOrEmpty(Me.TextBox_PoolMask.Text) OrElse Not SDMClasses.IPAddress.IsSubnetValid(TextBox_PoolMask.Text) Then
            tErrorDialog.Message = "Invalid Mask."
            tErrorDialog.ShowDialog()
            Return False
        End If


        ' Validate Starting IP is entered and is valid
        If String.IsNullOrEmpty(TextBox_StartingIP.Text) OrElse Not SDMClasses.IPAddress.IsIPValid(TextBox_StartingIP.Text) Then
            tErrorDialog.Message = "Invalid Starting IP address."
            tErrorDialog.ShowDialog()
            Return False
        End If

        ' Validate Ending IP is entered and is valid
        If String.IsNullOrEmpty(TextBox_EndingIP.Text) OrElse Not SDMClasses.IPAddress.IsIPValid(TextBox_EndingIP.Text) Then
            tErrorDialog.Message = "Invalid Ending IP address."
            tErrorDialog.ShowDialog()
            Return False
        End If

        ' Validate days
        If Me.RadioButton_UserDefined.Checked Then
            ' TryParse rejects an empty or non-numeric box before the range is tested. The same
            ' pattern is used for hours and minutes.
            If Not Integer.TryParse(Me.TextBox_Days.Text, tValue) OrElse tValue < 0 OrElse tValue > 365 Then
                tErrorDialog.Message = "Days should be in the range [0 - 365]."
                tErrorDialog.ShowDialog()
                Return False
            End If
        End If

        ' Validate Hours
        If Me.RadioButton_UserDefined.Checked Then
            If Not Integer.TryParse(Me.TextBox_Hours.Text, tValue) OrElse tValue < 0 OrElse tValue > 23 Then
                tErrorDialog.Message = "Hours should be in the range [0 - 23]."
                tErrorDialog.ShowDialog()
                Return False
            End If
        End If

        ' Validate minutes
        If Me.RadioButton_UserDefined.Checked Then
            If Not Integer.TryParse(Me.TextBox_Minutes.Text, tValue) OrElse tValue < 0 OrElse tValue > 59 Then
                tErrorDialog.Message = "Minutes should be in the range [0 - 59]."
                tErrorDialog.ShowDialog()
                Return False
            End If
        End If

        ' Validate lease length is not 0.
        If Me.RadioButton_UserDefined.Checked Then
            ' By this point the three boxes are known to hold numbers in range, so CInt cannot
            ' fail here. When the lease is all zero, Minutes is prefilled with "01" before
            ' returning, so pressing OK again gives a 1-minute lease.
            If CInt(TextBox_Days.Text) = 0 And CInt(TextBox_Hours.Text) = 0 And CInt(TextBox_Minutes.Text) = 0 Then
                tErrorDialog.Message = "Minimum Lease length should be 1 min."
                tErrorDialog.ShowDialog()
                TextBox_Minutes.Text = "01"
                Return False
            End If
        End If

        ' Validate range of pool is ordered and lies within the subnet
        Dim network As Double
        Dim broadcast As Double
        Dim startingIP As Double
        Dim endingIP As Double

        ' These four values are compared numerically. The tests are inclusive, so a range running
        ' from the network value up to the broadcast value passes.
        network = SDMClasses.IPAddress.IPToDecimal(SDMClasses.IPAddress.GetNetwork(TextBox_PoolMask.Text, TextBox_PoolNetwork.Text))
        broadcast = SDMClasses.IPAddress.IPToDecimal(SDMClasses.IPAddress.GetBroadcast(TextBox_PoolMask.Text, TextBox_PoolNetwork.Text))
        startingIP = SDMClasses.IPAddress.IPToDecimal(TextBox_StartingIP.Text)
        endingIP = SDMClasses.IPAddress.IPToDecimal(TextBox_EndingIP.Text)

        ' Order is checked before subnet bounds. Both failures show the same message.
        If startingIP > endingIP Then
            tErrorDialog.Message = "Invalid IP address range for the subnet mask you have entered. Enter a different starting IP address or a different ending IP address."
            tErrorDialog.ShowDialog()
            Return False
        End If
        ' Or evaluates both sides. This is harmless because both are plain comparisons.
        If startingIP < network _
            Or endingIP > broadcast Then
            tErrorDialog.Message = "Invalid IP address range for the subnet mask you have entered. Enter a different starting IP address or a different ending IP address."
            tErrorDialog.ShowDialog()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' This function builds the commands list
    ''' </summary>
    Public Function BuildOutput() As Boolean Implements IDelivery.BuildOutput
        CommandList = New List(Of String)
        ' CurrentDhcpPool must already be filled by SaveDhcpPool, because the commands are built
        ' from it.
        CommandList.AddRange(GlobalFunctions.aTog(Me.CurrentDhcpPool.GetCommands(CurrentDhcpPool)))

        ' Returning Nothing from a Boolean function yields False.
        Return Nothing
    End Function

    Public Function ChangeMyRouter() As Boolean Implements IDelivery.ChangeMyRouter
        If Me.IsNew Then
            ' IsNew is True only when the parameterless LoadForm was used. Otherwise nothing is
            ' added to the router's list.
            GlobalFunctions.SDMRouter.DhcpPools.Add(CurrentDhcpPool)
        Else
            Dim tIndex As Integer = GlobalFunctions.SDMRouter.GetIndexOfDhcpPoolByName(Me.OriginalDhcpPool.Name)
            If tIndex <> -1 Then
                GlobalFunctions.SDMRouter.DhcpPools(tIndex) = CurrentDhcpPool
            End If
        End If

        ' Returning Nothing from a Boolean function yields False.
        Return Nothing
    End Function

    ''' <summary>
    ''' Loads real time data associated with this object
    ''' </summary>
    ''' <remarks>This object has no real time data.</remarks>
    Public Sub LoadRealData() Implements IDelivery.LoadRealData

    End Sub
#End Region

End Class
