Imports SDMClasses

''' <summary>
''' Adds or edits a transform set of a list, as add_ike does for IKE policies.
''' </summary>
Public Class add_transformset
    Inherits System.Windows.Forms.Form

    Friend TextBox_Name As New TextBox
    Friend ComboBox_Encryption As New ComboBox
    Friend ComboBox_Integrity As New ComboBox
    Friend WithEvents Ok_Button As New Button
    Friend WithEvents Cancel_Button As New Button

    ''' <summary>
    ''' The list that is changed; ChangeMyRouter overwrites its contents in place.
    ''' </summary>
    Private CurrentList As List(Of TransformSet)
    ''' <summary>
    ''' Nothing when adding; otherwise this is the set that the new one replaces.
    ''' </summary>
    Private EditedSet As TransformSet
    Private ForWizard As Boolean
    ''' <summary>
    ''' The list as it will be after OK, rebuilt on each OK from CurrentList.
    ''' </summary>
    Private TempTransformSets As New List(Of TransformSet)

    Public Sub New()
        Text = "Add Transform Set"
        Icon = My.Resources.netsim
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(330, 150)
        ComboBox_Encryption.Items.AddRange(New Object() {"esp-des", "esp-3des", "esp-aes", "esp-aes 192", "esp-aes 256", "esp-null"})
        ComboBox_Integrity.Items.AddRange(New Object() {"esp-sha-hmac", "esp-md5-hmac"})
        Dim top As Integer = 12
        For Each field As KeyValuePair(Of String, Control) In New Dictionary(Of String, Control) From {{"Name:", TextBox_Name}, _
                {"Encryption:", ComboBox_Encryption}, {"Integrity:", ComboBox_Integrity}}
            Dim caption As New Label
            caption.Text = field.Key
            caption.SetBounds(12, top + 3, 120, 20)
            field.Value.SetBounds(140, top, 170, 21)
            ' Only the listed strings can be chosen; "esp-aes 192" and "esp-aes 256" are single
            ' items even though they contain a space.
            If TypeOf field.Value Is ComboBox Then CType(field.Value, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
            Controls.Add(caption)
            Controls.Add(field.Value)
            top += 32
        Next
        Ok_Button.Text = "OK"
        Ok_Button.SetBounds(154, 115, 75, 23)
        Cancel_Button.Text = "Cancel"
        Cancel_Button.SetBounds(235, 115, 75, 23)
        Controls.Add(Ok_Button)
        Controls.Add(Cancel_Button)
        AcceptButton = Ok_Button
        CancelButton = Cancel_Button
    End Sub

    ''' <summary>
    ''' A new set starts with an empty name, so OK fails until a name is typed. Encryption and
    ''' integrity get default choices.
    ''' </summary>
    Public Sub LoadForm(ByVal theList As List(Of TransformSet), ByVal isForWizard As Boolean)
        Dim newSet As New TransformSet
        newSet.Name = ""
        newSet.Encryption = "esp-3des"
        newSet.Integrity = "esp-sha-hmac"
        Text = "Add Transform Set"
        ShowSet(Nothing, newSet, theList, isForWizard)
    End Sub

    ''' <summary>
    ''' The edited set also supplies the starting values. Nothing returns without showing the
    ''' dialog.
    ''' </summary>
    Public Sub EditTransformSet(ByVal theSet As TransformSet, ByVal theList As List(Of TransformSet), ByVal isForWizard As Boolean)
        If theSet Is Nothing Then Return
        Text = "Edit Transform Set"
        ShowSet(theSet, theSet, theList, isForWizard)
    End Sub

    ''' <summary>
    ''' Stores the state that Ok_Button_Click uses, then blocks in ShowDialog until the dialog
    ''' closes.
    ''' </summary>
    Private Sub ShowSet(ByVal edited As TransformSet, ByVal values As TransformSet, ByVal theList As List(Of TransformSet), ByVal isForWizard As Boolean)
        EditedSet = edited
        CurrentList = theList
        ForWizard = isForWizard
        TextBox_Name.Text = values.Name
        ComboBox_Encryption.SelectedItem = values.Encryption
        ComboBox_Integrity.SelectedItem = values.Integrity
        Me.ShowDialog()
    End Sub

    Private Sub Ok_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Ok_Button.Click
        Dim newSet As New TransformSet
        ' The name is trimmed before it is checked. " vpn1 " becomes "vpn1" and passes, while "my
        ' set" fails because of its inner space.
        newSet.Name = TextBox_Name.Text.Trim
        newSet.Encryption = CStr(ComboBox_Encryption.SelectedItem)
        newSet.Integrity = CStr(ComboBox_Integrity.SelectedItem)
        If newSet.Name = "" OrElse newSet.Name.Contains(" ") Then
            MessageBox.Show("Please enter a name without spaces for the transform set.")
            Return
        End If

        ' The edited set is replaced, not changed, as the wizard's list shares its objects with
        ' the router's.
        TempTransformSets.Clear()
        ' A copy, so CurrentList is untouched until ChangeMyRouter runs.
        TempTransformSets.AddRange(CurrentList)
        If EditedSet Is Nothing Then
            TempTransformSets.Add(newSet)
        Else
            ' The new set takes the edited one's position, so the order of sets is kept.
            TempTransformSets(TempTransformSets.IndexOf(EditedSet)) = newSet
        End If
        Me.Close()
        ' A wizard list changes at once. Otherwise the commands are built from the new list
        ' compared with the current one, and Delivery gets ChangeMyRouter to apply the change.
        If ForWizard Then
            ChangeMyRouter()
        Else
            Delivery.ShowConfiguration(AddressOf ChangeMyRouter, aTog(newSet.GetCommands(TempTransformSets, CurrentList)))
        End If
    End Sub

    ''' <summary>
    ''' Clears and refills the same list object so its holders see the change; it always returns
    ''' True.
    ''' </summary>
    Private Function ChangeMyRouter() As Boolean
        CurrentList.Clear()
        CurrentList.AddRange(TempTransformSets)
        Return True
    End Function

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

End Class
