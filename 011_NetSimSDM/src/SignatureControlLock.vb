' Pairs an editable control with a picture-box icon that either locks the control to a default
' value or unlocks it for editing. The constructors compare the default with the current value to
' pick the starting state: green when they match, red otherwise. Each click on the icon flips the
' state and swaps the icon image. Red enables the control. Green first writes the default back
' into the control and then disables it. The list-based constructor lets a ListBox default be a
' set of event actions instead of a single string.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports SDMClasses


Public Class SignatureControlLock
    Enum EditStateType
        GreenState
        RedState
    End Enum

    Private WithEvents _EditIcon As PictureBox

    Private _DefaultValue As String
    ''' <summary>
    ''' Default selections used when resetting a ListBox. The list stays empty unless the second
    ''' constructor supplies one, in which case a ListBox reset selects nothing.
    ''' </summary>
    Private _DefaultEventAction As List(Of ISignatureEngine.EventActionType) = New List(Of SDMClasses.ISignatureEngine.EventActionType)
    Private _CurrentValue As String
    Private _TheControl As Control

    ''' <summary>
    ''' Sets only the starting state. The icon image and the control's Enabled flag stay as the
    ''' caller configured them.
    ''' </summary>
    Public Sub New(ByVal defaultValue As String, ByVal currentValue As String, ByRef theControl As Control, ByRef thePictureBox As PictureBox)
        _DefaultValue = defaultValue
        _CurrentValue = currentValue
        _TheControl = theControl
        _EditIcon = thePictureBox

        Try
            If (defaultValue = currentValue) Then
                _EditState = EditStateType.GreenState
            Else
                _EditState = EditStateType.RedState
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub New(ByVal defaultValue As String, ByVal currentValue As String, ByRef theControl As Control, ByRef thePictureBox As PictureBox, ByVal defaultEventAction As List(Of SDMClasses.ISignatureEngine.EventActionType))
        Me.New(defaultValue, currentValue, theControl, thePictureBox)
        _DefaultEventAction = defaultEventAction

        Dim EventHandler As ISignatureEngine.EventActionType
        ' The actions are joined by enum name so they can be compared with the stored text. For
        ' example, actions A and B give "A,B", which matches a current value of "A,B" but not
        ' "B,A".
        Dim Current As String = ""
        For Each EventHandler In defaultEventAction
            Current &= CType(EventHandler, [Enum]).ToString & ","
        Next

        ' Drops the trailing comma. An empty list gives an empty string.
        If Current.Length > 0 Then
            Current = Current.Substring(0, (Current.Length() - 1))
        End If

        Try
            If (Current = currentValue) Then
                _EditState = EditStateType.GreenState
            Else
                _EditState = EditStateType.RedState
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Property EditIcon() As PictureBox
        Get
            Return _EditIcon
        End Get
        Set(ByVal value As PictureBox)
            _EditIcon = value
        End Set
    End Property

    Public Property DefaultValue() As String
        Get
            Return _DefaultValue
        End Get
        Set(ByVal Value As String)
            _DefaultValue = Value
        End Set
    End Property

    Public Property CurrentValue() As String
        Get
            Return _CurrentValue
        End Get
        Set(ByVal Value As String)
            _CurrentValue = Value
        End Set
    End Property

    Public Property TheControl() As Control
        Get
            Return _TheControl
        End Get
        Set(ByVal value As Control)
            _TheControl = value
        End Set
    End Property

    ''' <summary>
    ''' Initialised to green, but every constructor overwrites it, so the real starting state comes
    ''' from the default-versus-current comparison.
    ''' </summary>
    Private _EditState As EditStateType = EditStateType.GreenState

    Private Sub _EditIcon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _EditIcon.Click
        ToggleStateOfControl()
    End Sub

    Private Sub ToggleStateOfControl()
        If _EditState = EditStateType.GreenState Then

            EditIcon.Image = My.Resources.SignatureChangedIcon
            _EditState = EditStateType.RedState
            TheControl.Enabled = True
        Else
            EditIcon.Image = My.Resources.SignatureUnChangedIcon
            _EditState = EditStateType.GreenState
            ' Matching uses the exact runtime type name, so a control whose class derives from one
            ' of these types is only disabled, with no value reset.
            If (TheControl.GetType.Name = "TextBox") Then
                TheControl.Text = DefaultValue
            ElseIf (TheControl.GetType.Name = "ComboBox") Then
                Try
                    Dim cBox As ComboBox = CType(TheControl, ComboBox)
                    cBox.SelectedItem = DefaultValue
                Catch ex As Exception

                End Try

            ElseIf (TheControl.GetType.Name = "ListBox") Then
                Dim i As Integer
                Dim thisEventAction As String
                Dim changedEvent As ListBox = CType(TheControl, ListBox)

                ' Clearing first leaves only the default actions selected. Each item whose text
                ' equals a default action's name gets selected, and Exit For leaves only the inner
                ' loop, so later items are still checked.
                changedEvent.ClearSelected()

                For i = 0 To (changedEvent.Items.Count - 1)
                    thisEventAction = changedEvent.Items.Item(i).ToString

                    For Each eventaction As ISignatureEngine.EventActionType In _DefaultEventAction
                        If (((CType(eventaction, [Enum])).ToString = thisEventAction)) Then
                            changedEvent.SelectedIndex = i
                            Exit For
                        End If
                    Next
                Next

            End If

            ' Disabled after the reset so the restored default cannot be edited until the icon is
            ' clicked again.
            TheControl.Enabled = False
        End If
    End Sub

End Class
