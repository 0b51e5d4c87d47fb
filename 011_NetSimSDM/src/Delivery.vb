''' <summary>
''' Lets the user review router commands before they are sent, or sends them at once, depending on
''' the Preferences_Preview setting. Callers pass a command list, and optionally a callback, to
''' ShowConfiguration, or pass just a list to LoadForm. The list is kept in GlobalCommandList and
''' shared by the load, deliver and save steps. Lines may wrap secrets in [Key]...[/Key]: the
''' preview shows them masked, while delivery and saving strip only the tags. Delivery sends through
''' Main.DataGateway, runs the callback, then shows a DeliveryStatus dialog.
''' </summary>
Public Class Delivery

    'This is the information holder for the class
    Public Delegate Function ThisDelegate() As Boolean

    ''' <summary>
    ''' Optional callback run after the commands are sent; LoadForm never sets it, so it keeps any
    ''' value left by an earlier ShowConfiguration.
    ''' </summary>
    Dim FunctionToCall As ThisDelegate

    'This is a temporary local holder for the class
    Dim GlobalCommandList As List(Of String) = New List(Of String)

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Button Events"
    'CANCEL
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
#End Region

#Region "Delivery and Form Load Code"
    'SHOW
    Public Function ShowConfiguration(ByVal funcAddress As ThisDelegate, ByVal commandsList As List(Of String)) As Boolean
        ' The caller's list is held by reference, so the clear on form close also empties the
        ' caller's list.
        GlobalCommandList = commandsList
        Return ShowConfiguration(funcAddress)

    End Function
    Public Function ShowConfiguration(ByVal funcAddress As ThisDelegate) As Boolean


        FunctionToCall = funcAddress


        ' With preview on, the dialog blocks here until Deliver or Cancel closes it; with preview
        ' off, the commands go out with no review.
        If My.Settings.Preferences_Preview = True Then
            Me.ShowDialog()
        Else
            Deliver()
        End If

        ' Nothing converted to Boolean is False, so callers always get False whatever happened.
        Return Nothing
    End Function

    'FORM CLOSED
    Private Sub Delivery_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GlobalCommandList.Clear()
    End Sub
    ''' <summary>
    ''' Unlike ShowConfiguration, this always previews regardless of settings and never sets the
    ''' callback.
    ''' </summary>
    Public Sub LoadForm(ByVal commandList As List(Of String))
        If Not commandList Is Nothing Then
            GlobalCommandList = commandList
            Me.ShowDialog()
        Else
            MessageBox.Show("Error: Did not receive a list of Commands")
        End If
    End Sub

    'FORM LOAD
    Private Sub Delivery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = My.Resources.netsim
        TextBox1.Text = Nothing
        Try 'Display the commands to the user for review before submitting them the the router
            ' Lines pass through ConvertKeyTag so that secrets show as ********. An exception,
            ' such as one from a [Key] with no [/Key], is swallowed and leaves the box filled only
            ' up to that line.
            If GlobalCommandList.Count > 0 Then
                For Each line As String In ConvertKeyTag(GlobalCommandList)
                    TextBox1.Text = TextBox1.Text & line & vbCrLf
                Next
            End If
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub
#End Region

#Region "Button Events"

    'DELIVER
    Private Sub Deliver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Deliver()
    End Sub
    Private Sub Deliver()
        Dim myCommunicator As IPCGateway = Main.DataGateway
        'Send the commands to the router
        myCommunicator.SendToNetSim(FilterOutKeyTag(GlobalCommandList))
        ' The callback runs after sending and before the status dialog, and its Boolean result is
        ' ignored.
        If FunctionToCall IsNot Nothing Then FunctionToCall.Invoke()
        'Inform the user the commands were received
        Dim myDeliveryStatus As DeliveryStatus = New DeliveryStatus
        ' ShowDialog inside LoadProgressBar is modal, so this form closes only after the status
        ' dialog is dismissed.
        myDeliveryStatus.LoadProgressBar(GlobalCommandList.Count)
        Try
            Me.Close()
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    'SAVE TO FILE
    Private Sub SaveToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim mySaveFile As SaveAs = New SaveAs
        Dim result As DialogResult = mySaveFile.SaveFileDialog.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            'Save the file in format READY TO SEND to the router
            Try
                ' The saved text has the tags stripped but keeps the real key values, the same
                ' text that is sent to the router.
                SaveAs.SaveTextToFile(ConvertArrayListToString(FilterOutKeyTag(GlobalCommandList)), mySaveFile.SaveFileDialog.FileName, "")
            Catch ex As Exception
                MessageBox.Show("Error: Could not save the content to file.")
            End Try
        End If
    End Sub
#End Region

#Region "Special Functions"
    ''' <summary>
    ''' Removes only the tag markers and keeps what was between them, so "enable secret
    ''' [Key]abc[/Key]" becomes "enable secret abc"; lines without [Key] pass through unchanged.
    ''' </summary>
    Public Shared Function FilterOutKeyTag(ByVal theCommandList As List(Of String)) As List(Of String)
        Dim NewCommandList As List(Of String) = New List(Of String)
        For Each line As String In theCommandList
            If line.Contains("[Key]") = True Then
                line = CStr(line.Replace("[Key]", ""))
                line = CStr(line.Replace("[/Key]", ""))
            End If

            NewCommandList.Add(line)
        Next
        Return NewCommandList
    End Function
    Private Function ConvertKeyTag(ByVal theCommandList As List(Of String)) As List(Of String)
        Dim NewCommandList As List(Of String) = New List(Of String)
        For Each line As String In theCommandList
            If line.Contains("[Key]") = True Then
                ' Masks the text inside the first [Key]...[/Key] pair for display. In "pw
                ' [Key]abc[/Key]", Start is 3 and End is 11, so the length is 11-(3+5)=3. Removing
                ' those 3 characters drops "abc", giving "pw [Key][/Key]", which then becomes "pw
                ' ********". The 5 is the length of "[Key]".
                Dim StartPosition As Integer = line.IndexOf("[Key]")
                Dim EndPosition As Integer = line.IndexOf("[/Key]")
                Dim LengthInBetween As Integer = EndPosition - (StartPosition + 5)
                line = CStr(line.Remove(CInt(StartPosition + 5), CInt(LengthInBetween)))
                line = CStr(line.Replace("[Key]", "********"))
                line = CStr(line.Replace("[/Key]", ""))
            End If

            NewCommandList.Add(line)
        Next
        Return NewCommandList
    End Function
#End Region

End Class
