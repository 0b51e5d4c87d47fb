''' <summary>
''' The frame of the configuration wizards: the side image (Panel2), the page host (Panel_Wizard)
''' and the Back, Next, Finish and Cancel buttons. A wizard adds its pages to MyUserControls and
''' Panel_Wizard, sets CurrentUC, and overrides IsValidData, BuildOutput and ChangeMyRouter.
''' </summary>
Public Class BaseWizard
    Inherits System.Windows.Forms.Form

    Public MyUserControls As New List(Of UserControl)
    Public GlobalCommandList As New List(Of String)

    Friend WithEvents Panel2 As New Panel
    Friend WithEvents Panel_Wizard As New Panel
    Friend WithEvents Button_Back As New Button
    Friend WithEvents Button_Next As New Button
    Friend WithEvents Button_Finish As New Button
    Friend WithEvents Button_Cancel As New Button

    Private _CurrentUC As UserControl

    Public Sub New()
        Text = "SDM Wizard"
        Icon = My.Resources.netsim
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(679, 504)
        Panel2.SetBounds(0, 0, 152, 468)
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        Panel_Wizard.SetBounds(152, 0, 527, 468)
        Dim x As Integer = 355
        For Each field As KeyValuePair(Of String, Button) In New Dictionary(Of String, Button) From {{"< Back", Button_Back}, {"Next >", Button_Next}, {"Finish", Button_Finish}, {"Cancel", Button_Cancel}}
            field.Value.Text = field.Key
            field.Value.SetBounds(x, 475, 75, 23)
            Controls.Add(field.Value)
            x += 80
        Next
        Controls.Add(Panel_Wizard)
        Controls.Add(Panel2)
    End Sub

    ''' <summary>
    ''' The page on show; setting it also sets which buttons can be used.
    ''' </summary>
    Public Property CurrentUC() As UserControl
        Get
            Return _CurrentUC
        End Get
        Set(ByVal value As UserControl)
            _CurrentUC = value
            Dim index As Integer = MyUserControls.IndexOf(value)
            Button_Back.Enabled = index > 0
            Button_Next.Enabled = index < MyUserControls.Count - 1
            Button_Finish.Enabled = index = MyUserControls.Count - 1
        End Set
    End Property

    Public Overridable Function BuildOutput() As Boolean
        Return True
    End Function

    Public Overridable Function ChangeMyRouter() As Boolean
        Me.Close()
        Return True
    End Function

    ''' <summary>
    ''' Nothing when the current page is valid, else the text to show; "ALERT-GO" goes on and
    ''' "ALERT-STOP" stays on the page without a message.
    ''' </summary>
    Public Overridable Function IsValidData() As String
        Return Nothing
    End Function

    Public Overridable ReadOnly Property ExitMessage() As String
        Get
            Return "wizard"
        End Get
    End Property

    ''' <summary>
    ''' Checks the current page and shows the reason when it may not be left.
    ''' </summary>
    Private Function PageIsValid() As Boolean
        Dim result As String = IsValidData()
        If result Is Nothing OrElse result = "ALERT-GO" Then Return True
        If result <> "ALERT-STOP" Then MessageBox.Show(result, ExitMessage, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function

    Private Sub Button_Back_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Back.Click
        CurrentUC = MyUserControls(MyUserControls.IndexOf(CurrentUC) - 1)
        LoadControl(CurrentUC)
    End Sub

    Private Sub Button_Next_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Next.Click
        If Not PageIsValid() Then Return
        CurrentUC = MyUserControls(MyUserControls.IndexOf(CurrentUC) + 1)
        LoadControl(CurrentUC)
    End Sub

    Private Sub Button_Finish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Finish.Click
        If Not PageIsValid() Then Return
        BuildOutput()
        Delivery.ShowConfiguration(AddressOf ChangeMyRouter, GlobalCommandList)
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Cancel.Click
        If MessageBox.Show("Do you want to leave the " & ExitMessage & " wizard? The changes made so far will be lost.", ExitMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Me.Close()
        End If
    End Sub

End Class
