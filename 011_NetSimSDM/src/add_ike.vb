Imports SDMClasses

''' <summary>
''' Adds or edits an IKE policy of a list. For a wizard the list is the wizard's working copy and
''' only changes; otherwise it is the router's list, and the change is delivered first.
''' </summary>
Public Class add_ike
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Laid out in New and read back in Ok_Button_Click; ShowPolicy fills them before the dialog
    ''' opens.
    ''' </summary>
    Friend NumericUpDown_Priority As New NumericUpDown
    Friend ComboBox_Encryption As New ComboBox
    Friend ComboBox_Hash As New ComboBox
    Friend ComboBox_Authentication As New ComboBox
    Friend ComboBox_DHGroup As New ComboBox
    Friend NumericUpDown_Lifetime As New NumericUpDown
    Friend WithEvents Ok_Button As New Button
    Friend WithEvents Cancel_Button As New Button

    ''' <summary>
    ''' The list that is changed: ChangeMyRouter overwrites its contents, so every holder of this
    ''' same list object sees the result.
    ''' </summary>
    Private CurrentList As List(Of IKEPolicy)
    ''' <summary>
    ''' Nothing when adding. When editing, this is the object in CurrentList that the new policy
    ''' replaces, and the priority check skips it.
    ''' </summary>
    Private EditedPolicy As IKEPolicy
    Private ForWizard As Boolean
    ''' <summary>
    ''' The list as it will be after OK. It is rebuilt on each OK, so a reused dialog carries
    ''' nothing over from an earlier run.
    ''' </summary>
    Private TempIKEs As New List(Of IKEPolicy)

    Public Sub New()
        Text = "Add IKE Policy"
        Icon = My.Resources.netsim
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(330, 260)
        ' Priority runs 1-10000 and lifetime runs 60-86400 seconds; ShowPolicy has to keep values
        ' inside these bounds.
        NumericUpDown_Priority.Maximum = 10000
        NumericUpDown_Priority.Minimum = 1
        NumericUpDown_Lifetime.Maximum = 86400
        NumericUpDown_Lifetime.Minimum = 60
        ComboBox_Encryption.Items.AddRange(New Object() {"DES", "3DES", "AES_128", "AES_192", "AES_256"})
        ComboBox_Hash.Items.AddRange(New Object() {"SHA_1", "MD5"})
        ComboBox_Authentication.Items.AddRange(New Object() {"PRE_SHARE", "RSA_SIG"})
        ComboBox_DHGroup.Items.AddRange(New Object() {"group1", "group2", "group5"})
        Dim top As Integer = 12
        ' Each pair becomes a label and its control on one row, with rows 32 pixels apart. The six
        ' rows start at 12, 44, 76, 108, 140 and 172, so they end above the buttons at 225.
        For Each field As KeyValuePair(Of String, Control) In New Dictionary(Of String, Control) From {{"Priority:", NumericUpDown_Priority}, _
                {"Encryption:", ComboBox_Encryption}, {"Hash:", ComboBox_Hash}, {"Authentication:", ComboBox_Authentication}, _
                {"D-H Group:", ComboBox_DHGroup}, {"Lifetime (seconds):", NumericUpDown_Lifetime}}
            Dim caption As New Label
            caption.Text = field.Key
            caption.SetBounds(12, top + 3, 120, 20)
            field.Value.SetBounds(140, top, 170, 21)
            ' Only the listed strings can be chosen, so the values read in Ok_Button_Click are
            ' always one of them or Nothing.
            If TypeOf field.Value Is ComboBox Then CType(field.Value, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
            Controls.Add(caption)
            Controls.Add(field.Value)
            top += 32
        Next
        Ok_Button.Text = "OK"
        Ok_Button.SetBounds(154, 225, 75, 23)
        Cancel_Button.Text = "Cancel"
        Cancel_Button.SetBounds(235, 225, 75, 23)
        Controls.Add(Ok_Button)
        Controls.Add(Cancel_Button)
        AcceptButton = Ok_Button
        CancelButton = Cancel_Button
    End Sub

    ''' <summary>
    ''' The default priority ends one above the highest in the list. For 1, 5, 3 the loop gives 2,
    ''' then 6, then stays at 6. An empty list leaves it at 1.
    ''' </summary>
    Public Sub LoadForm(ByVal theList As List(Of IKEPolicy), ByVal isForWizard As Boolean)
        Dim newPolicy As New IKEPolicy
        newPolicy.Priority = 1
        For Each policy As IKEPolicy In theList
            If policy.Priority >= newPolicy.Priority Then newPolicy.Priority = policy.Priority + 1
        Next
        newPolicy.Encryption = "3DES"
        newPolicy.Hash = "SHA_1"
        newPolicy.Authentication = "PRE_SHARE"
        newPolicy.DHGroup = "group2"
        newPolicy.Lifetime = 86400
        Text = "Add IKE Policy"
        ShowPolicy(Nothing, newPolicy, theList, isForWizard)
    End Sub

    ''' <summary>
    ''' The same policy is passed as both the edited object and the source of the starting values.
    ''' Nothing returns without showing the dialog.
    ''' </summary>
    Public Sub EditIkeProposal(ByVal thePolicy As IKEPolicy, ByVal theList As List(Of IKEPolicy), ByVal isForWizard As Boolean)
        If thePolicy Is Nothing Then Return
        Text = "Edit IKE Policy"
        ShowPolicy(thePolicy, thePolicy, theList, isForWizard)
    End Sub

    ''' <summary>
    ''' Stores the state that Ok_Button_Click needs, then blocks in ShowDialog until the dialog
    ''' closes.
    ''' </summary>
    Private Sub ShowPolicy(ByVal edited As IKEPolicy, ByVal values As IKEPolicy, ByVal theList As List(Of IKEPolicy), ByVal isForWizard As Boolean)
        EditedPolicy = edited
        CurrentList = theList
        ForWizard = isForWizard
        NumericUpDown_Priority.Value = values.Priority
        ComboBox_Encryption.SelectedItem = values.Encryption
        ComboBox_Hash.SelectedItem = values.Hash
        ComboBox_Authentication.SelectedItem = values.Authentication
        ComboBox_DHGroup.SelectedItem = values.DHGroup
        ' NumericUpDown throws when Value is set below Minimum, so a lifetime under 60, such as 0,
        ' is shown as 60.
        NumericUpDown_Lifetime.Value = Math.Max(values.Lifetime, 60)
        Me.ShowDialog()
    End Sub

    Private Sub Ok_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Ok_Button.Click
        Dim policy As New IKEPolicy
        ' A new object is built rather than changing the edited one. The type is always "User
        ' Defined", whatever the edited policy had.
        policy.Priority = CInt(NumericUpDown_Priority.Value)
        policy.Encryption = CStr(ComboBox_Encryption.SelectedItem)
        policy.Hash = CStr(ComboBox_Hash.SelectedItem)
        policy.Authentication = CStr(ComboBox_Authentication.SelectedItem)
        policy.DHGroup = CStr(ComboBox_DHGroup.SelectedItem)
        policy.Lifetime = CInt(NumericUpDown_Lifetime.Value)
        policy.PolicyType = "User Defined"
        ' The edited policy is skipped by reference, so keeping its own priority is allowed. For
        ' example, choosing 3 while another policy has 3 shows the message and leaves the dialog
        ' open.
        For Each other As IKEPolicy In CurrentList
            If other IsNot EditedPolicy AndAlso other.Priority = policy.Priority Then
                MessageBox.Show("An IKE policy with priority " & policy.Priority & " already exists.")
                Return
            End If
        Next

        ' The edited policy is replaced, not changed, as the wizard's list shares its objects with
        ' the router's.
        TempIKEs.Clear()
        ' A copy of the current list, so CurrentList stays untouched until ChangeMyRouter runs.
        TempIKEs.AddRange(CurrentList)
        If EditedPolicy Is Nothing Then
            TempIKEs.Add(policy)
        Else
            ' The new policy takes the edited one's position, so the list order is kept.
            TempIKEs(TempIKEs.IndexOf(EditedPolicy)) = policy
        End If
        Me.Close()
        ' A wizard list changes at once. Otherwise the commands are built from the new list
        ' compared with the current one, and Delivery gets ChangeMyRouter to apply the change.
        If ForWizard Then
            ChangeMyRouter()
        Else
            Delivery.ShowConfiguration(AddressOf ChangeMyRouter, aTog(policy.GetCommands(TempIKEs, CurrentList)))
        End If
    End Sub

    ''' <summary>
    ''' Replaces the contents in place instead of assigning a new list, so the caller's list object
    ''' receives the change. It always reports success.
    ''' </summary>
    Private Function ChangeMyRouter() As Boolean
        CurrentList.Clear()
        CurrentList.AddRange(TempIKEs)
        Return True
    End Function

    ''' <summary>
    ''' Closing without OK leaves CurrentList and TempIKEs unchanged.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

End Class
