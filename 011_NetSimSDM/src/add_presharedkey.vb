Imports SDMClasses

''' <summary>
''' Adds or edits a pre-shared key of the router's list of IKE keys and delivers the change.
''' </summary>
Public Class add_presharedkey
    Inherits System.Windows.Forms.Form

    Friend TextBox_Address As New TextBox
    Friend TextBox_Key As New TextBox
    Friend TextBox_ReKey As New TextBox
    Friend WithEvents Ok_Button As New Button
    Friend WithEvents Cancel_Button As New Button

    ''' <summary>
    ''' The router's key list. ChangeMyRouter changes it in place.
    ''' </summary>
    Private CurrentList As List(Of IKEKey)
    ''' <summary>
    ''' Nothing when adding; otherwise this is the entry that NewKey replaces.
    ''' </summary>
    Private EditedKey As IKEKey
    ''' <summary>
    ''' Built in Ok_Button_Click and stored by ChangeMyRouter, so it has to be set before delivery
    ''' calls back.
    ''' </summary>
    Private NewKey As IKEKey

    Public Sub New()
        Text = "Add Pre-shared Key"
        Icon = My.Resources.netsim
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(330, 150)
        ' Both key boxes are masked. That is why the key is typed twice and compared.
        TextBox_Key.UseSystemPasswordChar = True
        TextBox_ReKey.UseSystemPasswordChar = True
        Dim top As Integer = 12
        For Each field As KeyValuePair(Of String, TextBox) In New Dictionary(Of String, TextBox) From {{"Peer IP Address:", TextBox_Address}, _
                {"Pre-shared Key:", TextBox_Key}, {"Re-enter Key:", TextBox_ReKey}}
            Dim caption As New Label
            caption.Text = field.Key
            caption.SetBounds(12, top + 3, 120, 20)
            field.Value.SetBounds(140, top, 170, 21)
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
    ''' theKey is Nothing to add a key.
    ''' </summary>
    Public Sub LoadForm(ByVal theKey As IKEKey, ByVal theList As List(Of IKEKey))
        ' Both key boxes are emptied on every load, so an edit must re-enter the key; only the
        ' address is prefilled.
        EditedKey = theKey
        CurrentList = theList
        Text = If(theKey Is Nothing, "Add Pre-shared Key", "Edit Pre-shared Key")
        TextBox_Address.Text = If(theKey Is Nothing, "", theKey.IPAddress)
        TextBox_Key.Text = ""
        TextBox_ReKey.Text = ""
        Me.ShowDialog()
    End Sub

    Private Sub Ok_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Ok_Button.Click
        ' The checks run in order: address, then match, then empty. Two empty key boxes pass the
        ' match check and are stopped by the empty check.
        If Not SDMClasses.IPAddress.IsIPValid(TextBox_Address.Text) Then
            MessageBox.Show("Please enter a valid IP address for the peer.")
            Return
        End If
        If TextBox_Key.Text <> TextBox_ReKey.Text Then
            MessageBox.Show("Confirmation does not match the pre-shared key entered.")
            Return
        End If
        If TextBox_Key.Text = "" Then
            MessageBox.Show("Please enter a pre-shared key.")
            Return
        End If
        NewKey = New IKEKey
        NewKey.IPAddress = TextBox_Address.Text
        NewKey.Key = TextBox_Key.Text

        Dim commands As New List(Of String)
        ' When an edit changes the address, the old entry is removed first, using its own key and
        ' address. With the address unchanged, the single new line is enough.
        If EditedKey IsNot Nothing AndAlso EditedKey.IPAddress <> NewKey.IPAddress Then
            commands.Add("no crypto isakmp key [Key]" & EditedKey.Key & "[/Key] address " & EditedKey.IPAddress)
        End If
        commands.Add("crypto isakmp key [Key]" & NewKey.Key & "[/Key] address " & NewKey.IPAddress)
        Me.Close()
        ' The dialog is closed before the configuration is shown. ChangeMyRouter is handed over as
        ' the step that updates the list.
        Delivery.ShowConfiguration(AddressOf ChangeMyRouter, commands)
    End Sub

    Private Function ChangeMyRouter() As Boolean
        ' Adds at the end, or puts the new key at the edited key's position so the order is kept.
        If EditedKey Is Nothing Then
            CurrentList.Add(NewKey)
        Else
            CurrentList(CurrentList.IndexOf(EditedKey)) = NewKey
        End If
        Return True
    End Function

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

End Class
