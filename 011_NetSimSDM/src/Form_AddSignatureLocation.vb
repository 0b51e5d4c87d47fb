' Collects one signature file location through a modal dialog and appends it to a list supplied by
' the caller. LoadMe stores the caller's list and shows the form. Each control's change handler
' copies its value straight into one SdfLocation held in a field, and the radio buttons choose
' between an on-flash file and a URL. OK checks only the field that matches the chosen type, adds
' the object to the shared list and closes. Cancel closes without touching the list.
Imports SDMClasses

Public Class Form_AddSignatureLocation
    Private NewSdfLocation As New SdfLocation
    Private ListOfSDF As List(Of SdfLocation)

    Private Sub Button_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Help.Click
        GlobalFunctions.SDMHelp()
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Close()
    End Sub

    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        SaveSignature()
    End Sub

    ''' <summary>
    ''' Any state other than the on-flash button being checked is treated as a URL location, and the
    ''' controls for that type are enabled.
    ''' </summary>
    Private Sub RadioButtons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_OnFlash.CheckedChanged, RadioButton_UsingURL.Click
        If RadioButton_OnFlash.Checked Then
            NewSdfLocation.SdfType = "onflash"
            SwitchSDFTypeEnables(True)
        Else
            NewSdfLocation.SdfType = "url"
            SwitchSDFTypeEnables(False)
        End If
    End Sub

    Private Sub ComboBox_FileName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_FileName.SelectedIndexChanged
        NewSdfLocation.FileName = ComboBox_FileName.Items(ComboBox_FileName.SelectedIndex).ToString
    End Sub

    Private Sub ComboBox_Protocol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Protocol.SelectedIndexChanged
        NewSdfLocation.Protocol = ComboBox_Protocol.Items(ComboBox_Protocol.SelectedIndex).ToString
        Label_Http.Text = ComboBox_Protocol.Items(ComboBox_Protocol.SelectedIndex).ToString & "://"
    End Sub

    Private Sub TextBox_Http_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Http.TextChanged
        NewSdfLocation.HttpAddress = TextBox_Http.Text
    End Sub

    Private Sub CheckBox_AutoSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_AutoSave.CheckedChanged
        NewSdfLocation.Autosave = CheckBox_AutoSave.Checked
    End Sub

    Private Sub Form_AddSignatureLocation_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.netsim
        ' Replaces the instance from the field initializer, so the values gathered start from a
        ' new SdfLocation when the form loads.
        NewSdfLocation = New SdfLocation
    End Sub

    Private Sub SaveSignature()
        ' Only the field belonging to the chosen type is checked. An empty value shows a warning
        ' and returns, leaving the dialog open and the list unchanged.
        If NewSdfLocation.SdfType.Equals("onflash") Then
            If NewSdfLocation.FileName.Equals("") Then
                MessageBox.Show("Please enter a valid signature file name.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        Else
            If NewSdfLocation.HttpAddress.Equals("") Then
                MessageBox.Show("Please enter a valid url.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If
        ' The list is the caller's own object, so the addition is visible to the caller once
        ' ShowDialog returns.
        ListOfSDF.Add(NewSdfLocation)
        Me.Close()
    End Sub

    ''' <summary>
    ''' True enables the file name controls and disables every URL control, and False does the
    ''' reverse.
    ''' </summary>
    Private Sub SwitchSDFTypeEnables(ByVal valueForOnFlashType As Boolean)
        Label_FileName.Enabled = valueForOnFlashType
        ComboBox_FileName.Enabled = valueForOnFlashType
        Label_Protocol.Enabled = Not valueForOnFlashType
        ComboBox_Protocol.Enabled = Not valueForOnFlashType
        Label_Http.Enabled = Not valueForOnFlashType
        TextBox_Http.Enabled = Not valueForOnFlashType
        Label_Example.Enabled = Not valueForOnFlashType
        Label_ExampleText.Enabled = Not valueForOnFlashType
    End Sub

    ''' <summary>
    ''' SaveSignature adds to the list set here, so the form is opened through this method.
    ''' ShowDialog blocks until the form closes.
    ''' </summary>
    Public Sub LoadMe(ByRef listOfLocations As List(Of SdfLocation))
        ListOfSDF = listOfLocations
        ShowDialog()
    End Sub
End Class
