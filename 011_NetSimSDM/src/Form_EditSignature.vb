' Shows a modal dialog that lists the public properties of a signature object and lets the user
' edit some of them. LoadForm stores the signature, fills the header labels and calls
' PopulateSignatureDetails. That method reads every property by reflection into SignatureProperty
' records, sorts them by name and adds one row of icon, label and control per displayed property
' to Panel_Edit. IsDefaultValue decides for each property whether its row shows the unchanged or
' changed icon and whether its control is disabled. Each generated input is named "Control_" plus
' the property name, and the OK handler uses that prefix to write enabled text boxes back into the
' stored signature.
Imports SDMClasses.ISignatureEngine
Imports SDMClasses
Imports System.Reflection

Public Class Form_EditSignature

    ''' <summary>
    ''' Holds a string snapshot of one signature property (name, value text, type name) so rows can
    ''' be built without touching the signature again.
    ''' </summary>
    Public Class SignatureProperty

        Private _Name As String

        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        Private _PValue As String

        Public Property PValue() As String
            Get
                Return _PValue
            End Get
            Set(ByVal value As String)
                _PValue = value
            End Set
        End Property

        ''' <summary>
        ''' Short CLR type name from PropertyType.Name, such as "String" or "Boolean";
        ''' GetControlToDisplay chooses the control by matching this text.
        ''' </summary>
        Private _Type As String

        Public Property Type() As String
            Get
                Return _Type
            End Get
            Set(ByVal value As String)
                _Type = value
            End Set
        End Property

        ''' <summary>
        ''' Reads each public property of the runtime type of theObject, not only the members
        ''' declared on ISignatureEngine, so subclass properties appear too. The result is in
        ''' reflection order.
        ''' </summary>
        Public Shared Function GetListOfProperties(ByVal theObject As ISignatureEngine) As List(Of SignatureProperty)

            'Get properties of the Object
            Dim aProp As PropertyInfo() = theObject.GetType().GetProperties()
            Dim toReturn As New List(Of SignatureProperty)

            If aProp.Length > 0 Then

                For i = 0 To aProp.Length - 1

                    Dim aPropInfo As PropertyInfo = aProp(i)
                    Dim newProperty As New SignatureProperty
                    newProperty.Name = aPropInfo.Name
                    ' A null property value is stored as an empty string, so PValue is never
                    ' Nothing and later string comparisons and Replace calls do not fail.
                    If aProp(i).GetValue(theObject, Nothing) Is Nothing Then
                        newProperty.PValue = ""
                    Else
                        ' GetValue runs the getter a second time here; the text is whatever
                        ' ToString gives for the value's type, e.g. an enum's member name.
                        newProperty.PValue = aProp(i).GetValue(theObject, Nothing).ToString 'a String
                    End If
                    newProperty.Type = aPropInfo.PropertyType.Name 'a String

                    toReturn.Add(newProperty)

                Next

            End If

            Return toReturn

        End Function

        ''' <summary>
        ''' Builds a new list by insertion sort on the lower-cased names; the input list is not
        ''' reordered. For input "b", "A", "c": "b" goes in first, "A" &lt; "b" so it is inserted at
        ''' 0, and "c" is smaller than nothing so it is appended, giving "A", "b", "c".
        ''' </summary>
        Public Shared Function AlphabetizeListOfProperties(ByVal unSortedList As List(Of SignatureProperty)) As List(Of SignatureProperty)

            Dim toReturn As New List(Of SignatureProperty)
            Dim wasAdded As Boolean = False

            For i = 0 To unSortedList.Count - 1

                Dim curObj As SignatureProperty = unSortedList(i)

                If toReturn.Count.Equals(0) Then

                    toReturn.Add(curObj)

                Else

                    For t = 0 To toReturn.Count - 1

                        ' The comparison is strict, so a name equal to one already placed goes
                        ' after it, and items with equal names keep their input order.
                        If curObj.Name.ToLower < toReturn(t).Name.ToLower Then

                            toReturn.Insert(t, curObj)
                            wasAdded = True
                            Exit For

                        End If

                    Next

                    If wasAdded = False Then

                        toReturn.Add(curObj)

                    End If

                    ' Reset for the next item; without it, one insertion would stop every later
                    ' item from being appended.
                    wasAdded = False

                End If

            Next

            Return toReturn

        End Function

        ''' <summary>
        ''' Returns the first entry whose name matches byName exactly and case-sensitively, or
        ''' Nothing when the list has none.
        ''' </summary>
        Public Shared Function GetProperty(ByVal byName As String, ByVal fromList As List(Of SignatureProperty)) As SignatureProperty

            For Each theProperty As SignatureProperty In fromList

                If byName = theProperty.Name Then
                    Return theProperty
                End If

            Next

            Return Nothing

        End Function

    End Class

    ''' <summary>
    ''' Set by LoadForm and read by the OK handler, so the OK button only works on a form that
    ''' LoadForm has opened.
    ''' </summary>
    Private EditedSignature As ISignatureEngine

    ''' <summary>
    ''' A null signature returns without showing the dialog. Otherwise the call blocks in ShowDialog
    ''' until the user closes the form.
    ''' </summary>
    Public Sub LoadForm(ByVal theSignature As ISignatureEngine)

        If theSignature Is Nothing Then
            Return
        End If
        EditedSignature = theSignature

        Label_SIGID.Text = theSignature.SigID.ToString
        Label_SigName.Text = theSignature.SigName
        Label_SubSig.Text = theSignature.SubSig.ToString

        PopulateSignatureDetails(theSignature)

        ' The header labels and panel rows must be filled before this modal call, because nothing
        ' fills them later.
        ShowDialog()

    End Sub

    ''' <summary>
    ''' Rows start at y = 127 and move down by ThisYChange after each one. The icon sits at x = 27,
    ''' the caption at x = 46 and the input at x = 166. Properties that are neither choice lists nor
    ''' displayable add no row and do not move y.
    ''' </summary>
    Public Sub PopulateSignatureDetails(ByVal theSignature As ISignatureEngine)

        If theSignature Is Nothing Then
            Return
        End If

        Dim theLock As SignatureControlLock

        'Get the properties for theSignature
        Dim theSignatureProperties As List(Of SignatureProperty) = _
            SignatureProperty.GetListOfProperties(theSignature)

        Dim aProperty As SignatureProperty
        Dim StartX As Integer = 46
        Dim ThisY As Integer = 127
        Dim ThisYChange As Integer = 30

        ' Sorting makes the row order alphabetical regardless of how reflection listed the
        ' properties.
        theSignatureProperties = SignatureProperty.AlphabetizeListOfProperties(theSignatureProperties)

        For Each aProperty In theSignatureProperties

            ' The three choice-list properties become one combo box each, listing the choices with
            ' the matching selected value picked.
            If aProperty.Name = "ProtocolChoices" _
                Or aProperty.Name = "SummaryKeyChoices" _
                Or aProperty.Name = "StorageKeyChoices" Then

                Dim theComboBoxChoicePicture As PictureBox = New PictureBox
                theComboBoxChoicePicture.Size = New Drawing.Size(13, 13)

                If Me.IsDefaultValue(theSignature, aProperty) Then
                    theComboBoxChoicePicture.Image = My.Resources.SignatureUnChangedIcon
                Else
                    theComboBoxChoicePicture.Image = My.Resources.SignatureChangedIcon
                End If

                theComboBoxChoicePicture.Location = New Drawing.Point(27, ThisY + 2)
                Me.Panel_Edit.Controls.Add(theComboBoxChoicePicture)

                ' Drops the seven letters of "Choices", so "ProtocolChoices" becomes "Protocol".
                ' That text is the caption, the Select Case key and the control name suffix.
                Dim thePropertyValue As String = _
                    aProperty.Name.Substring(0, aProperty.Name.Length - 7)

                Me.Panel_Edit.Controls.Add _
                    (Me.CreateNewLabel(thePropertyValue & ":", New Point(StartX, ThisY)))

                ' CType throws if the signature is not an OtherSignature, so only that class may
                ' expose these three choice properties.
                Dim theOtherSignature As OtherSignature = CType(theSignature, OtherSignature)

                Dim theComboBox As ComboBox = New ComboBox
                theComboBox.Name = "Control_" & thePropertyValue

                ' Any failure while filling or selecting is swallowed, leaving the combo box with
                ' whatever items were added before it.
                Try

                    Select Case thePropertyValue
                        Case "Protocol"
                            Dim protocol As String
                            For Each protocol In theOtherSignature.ProtocolChoices
                                theComboBox.Items.Add(protocol)
                            Next
                            theComboBox.SelectedItem = theOtherSignature.Protocol
                        Case "SummaryKey"
                            Dim sk As String
                            For Each sk In theOtherSignature.SummaryKeyChoices
                                theComboBox.Items.Add(sk)
                            Next
                            theComboBox.SelectedItem = theOtherSignature.SummaryKey

                        Case "StorageKey"
                            Dim stk As String
                            For Each stk In theOtherSignature.StorageKeyChoices
                                theComboBox.Items.Add(stk)
                            Next
                            theComboBox.SelectedItem = theOtherSignature.StorageKey

                    End Select

                Catch ex As Exception
                End Try

                theComboBox.Location = New Point(166, ThisY)

                'Disable
                If Me.IsDefaultValue(theSignature, aProperty) Then
                    theComboBox.Enabled = False
                Else
                    theComboBox.Enabled = True
                End If

                Me.Panel_Edit.Controls.Add(theComboBox)

                ' This branch advances y itself; the shared advance at the end of the loop belongs
                ' only to the ElseIf branch.
                ThisYChange = 30
                ThisY += ThisYChange

            ElseIf IsPropertyToDisplay(aProperty) Then

                ' Mask and TcpFlags are shown as read-only text with no icon or input control, so
                ' the OK handler never writes them back.
                If aProperty.Name = "Mask" _
                    Or aProperty.Name = "TcpFlags" Then

                    Me.Panel_Edit.Controls.Add(Me.CreateNewLabel(aProperty.Name & ":", New Point(StartX, ThisY)))

                    'We want to replace the commas with carriage returns for display
                    Dim theValue As String
                    ' A value "SYN,ACK" becomes two lines. Mask gets a 60-pixel row to fit the
                    ' extra lines, and TcpFlags gets 30.
                    theValue = Replace(aProperty.PValue, ",", vbCrLf)

                    Me.Panel_Edit.Controls.Add(Me.CreateNewLabel(theValue, New Point(166, ThisY)))

                    If aProperty.Name = "Mask" Then
                        ThisYChange = 60
                    Else
                        ThisYChange = 30
                    End If

                Else

                    Dim theImage As PictureBox = New PictureBox
                    theImage.Size = New Drawing.Size(13, 13)

                    If Me.IsDefaultValue(theSignature, aProperty) Then
                        theImage.Image = My.Resources.SignatureUnChangedIcon
                    Else
                        theImage.Image = My.Resources.SignatureChangedIcon
                    End If

                    theImage.Location = New Point(27, ThisY + 2)
                    Me.Panel_Edit.Controls.Add(theImage)

                    Dim Text As String = aProperty.Name & ":"

                    Me.Panel_Edit.Controls.Add(Me.CreateNewLabel(Text, New Point(StartX, ThisY)))

                    ' YChange is passed ByRef and set to 30, or 100 for the EventAction list. The
                    ' fallback label branch leaves it untouched, so that row reuses the previous
                    ' step.
                    Dim theControl As Control = _
                        GetControlToDisplay(New Point(166, ThisY), _
                        ThisYChange, aProperty, _
                        Me.IsDefaultValue(theSignature, aProperty), theSignature)
                    ' The "Control_" prefix is eight characters long, which is why the OK handler
                    ' calls Substring(8) to recover the property name.
                    theControl.Name = "Control_" & aProperty.Name

                    Me.Panel_Edit.Controls.Add(theControl)

                    If aProperty.Name = "EventAction" Then

                        Dim theActions As String = ""
                        ' Joins the actions with commas, e.g. {alarm, drop} gives "alarm,drop".
                        ' An empty EventAction list gives an empty string.
                        Dim EventActions As List(Of ISignatureEngine.EventActionType) = theSignature.EventAction
                        For Each theAction As ISignatureEngine.EventActionType In EventActions
                            theActions &= theAction.ToString & ","
                        Next
                        If theActions.Length > 0 Then
                            theActions = theActions.Substring(0, theActions.Length - 1)
                        End If

                        ' PValue is replaced by the joined action names, so the lock below
                        ' receives text such as "alarm,drop" and not the list's ToString output.
                        aProperty.PValue = theActions

                        Dim theActionsList As New List(Of ISignatureEngine.EventActionType)

                        ' When the property counts as unchanged, the lock gets the signature's own
                        ' action list; otherwise it gets a one-item list holding alarm.
                        If IsDefaultValue(theSignature, aProperty) Then
                            theActionsList = theSignature.EventAction
                        Else
                            theActionsList.Add(ISignatureEngine.EventActionType.alarm)
                        End If

                        ' The lock receives the default text, the current value, the input
                        ' control, its icon and, for EventAction only, an action list.
                        theLock = New SignatureControlLock("", aProperty.PValue, theControl, theImage, theActionsList)

                    Else

                        ' When the property is unchanged, its current value is also passed as the
                        ' default text.
                        If Me.IsDefaultValue(theSignature, aProperty) Then
                            theLock = New SignatureControlLock(aProperty.PValue, aProperty.PValue, theControl, theImage)
                        Else

                            ' For this signature name, AlarmSeverity gets "high" as its default
                            ' text and every other changed property gets an empty one.
                            If theSignature.SigName = "TCP FIN Packet" Then

                                Dim theDefault As String = ""

                                If aProperty.Name = "AlarmSeverity" Then
                                    theDefault = "high"
                                ElseIf aProperty.Name = "EventAction" Then
                                    theDefault = "alarm"
                                End If

                                theLock = New SignatureControlLock(theDefault, aProperty.PValue, theControl, theImage)

                            Else
                                theLock = New SignatureControlLock("", aProperty.PValue, theControl, theImage)
                            End If

                        End If

                    End If


                End If

                ' Shared advance for both the Mask/TcpFlags rows and the regular rows, using the
                ' step chosen above.
                ThisY = ThisY + ThisYChange

            End If

        Next

    End Sub

    ''' <summary>
    ''' Keeps the label's default font family at 9 points. AutoSize lets multi-line values, such as
    ''' Mask, grow the label.
    ''' </summary>
    Private Function CreateNewLabel(ByVal theText As String, ByVal location As Point) As Label

        Dim aLabel As New Label
        Dim fontName As String = aLabel.Font.Name
        Dim fontSize As Integer = 9
        Dim newFont As New Font(fontName, fontSize, FontStyle.Regular)
        aLabel.Font = newFont
        aLabel.Text = theText
        aLabel.Location = location
        aLabel.AutoSize = True

        Return aLabel

    End Function

    ''' <summary>
    ''' Finds the runtime class through the first property's ReflectedType, so the object must have
    ''' at least one public property or aProp(0) throws.
    ''' </summary>
    Public Function IsDefaultValue(ByVal theObject As ISignatureEngine, ByVal theProperty As SignatureProperty) As Boolean

        'Get the engine name
        'But for now, we'll have to hard code the object to create
        'Get properties of the Object
        Dim aProp As PropertyInfo() = theObject.GetType().GetProperties()
        ' ReflectedType is the type GetProperties was called on, here the object's runtime class,
        ' so theName is something like "SDMClasses.OtherSignature".
        Dim theType As Type = aProp(0).ReflectedType
        Dim theName As String = theType.FullName
        Dim theDefault As ISignatureEngine

        Select Case theName

            ' For "Loose Src Rte", EventAction counts as changed and shows the changed icon with
            ' an enabled control.
            Case "SDMClasses.AtomicIPOPTIONSSignature"
                'Special one for Loose Src Rte
                If theObject.SigName = "Loose Src Rte" _
                    AndAlso theProperty.Name = "EventAction" Then
                    Return False
                End If

                theDefault = New SDMClasses.AtomicIPOPTIONSSignature

            Case "SDMClasses.AtomicL3IPSignature"

                theDefault = New SDMClasses.AtomicL3IPSignature

            ' For "TCP FIN Packet", AlarmSeverity, AlarmThrottle and EventAction count as changed;
            ' every other property of this class falls through.
            Case "SDMClasses.AtomicTCPSignature"
                If theObject.SigName = "TCP FIN Packet" Then
                    If theProperty.Name = "AlarmSeverity" Then
                        Return False
                    ElseIf theProperty.Name = "AlarmThrottle" Then
                        Return False
                    ElseIf theProperty.Name = "EventAction" Then
                        Return False
                    End If

                End If
                theDefault = New SDMClasses.AtomicTCPSignature

            Case "SDMClasses.StringTCPSignature"

                theDefault = New SDMClasses.StringTCPSignature

            Case "SDMClasses.OtherSignature"

                theDefault = New SDMClasses.OtherSignature

        End Select

        ' Reached in every case not returned above, including class names no Case matches, so any
        ' other property counts as unchanged.
        Return True

    End Function

    ''' <summary>
    ''' Hides the identity fields shown in the header labels, Changed, UniqueID and Engine. It also
    ''' hides the choice lists and their selected values, which get their own combo box rows.
    ''' </summary>
    Private Function IsPropertyToDisplay(ByVal theProperty As SignatureProperty) As Boolean

        Select Case theProperty.Name
            Case "SigID", "SigName", "SubSig", _
            "Changed", "UniqueID", _
            "StorageKeyChoices", "SummaryKeyChoices", "ProtocolChoices", _
            "Protocol", "StorageKey", "SummaryKey", "Engine"
                Return False
            Case Else
                Return True
        End Select

    End Function

    ''' <summary>
    ''' Chooses the input from the property's type name. A property counting as unchanged gets a
    ''' disabled control that keeps a white background. Every branch sets YChange except the final
    ''' label fallback.
    ''' </summary>
    Private Function GetControlToDisplay(ByVal theLocation As Point, ByRef YChange As Integer, ByVal theProperty As SignatureProperty, ByVal isDefault As Boolean, ByVal signature As ISignatureEngine) As Control

        Select Case theProperty.Type

            Case "String", "Integer"

                Dim txtBox As New TextBox
                txtBox.Location = theLocation
                txtBox.Text = theProperty.PValue
                If isDefault Then
                    txtBox.Enabled = False
                    txtBox.BackColor = Drawing.Color.White
                End If
                txtBox.Size = New Drawing.Size(128, 20)
                YChange = 30
                Return txtBox

            Case "WantFragType", "FlipAddrType"

                Dim theFragTypeBox As New ComboBox
                theFragTypeBox.DropDownStyle = ComboBoxStyle.DropDownList
                theFragTypeBox.FlatStyle = FlatStyle.Flat

                theFragTypeBox.Items.Add("Undefined")
                theFragTypeBox.Items.Add("True")
                theFragTypeBox.Items.Add("False")


                'Figure out which one is Selected
                If theProperty.PValue = "FFalse" Then
                    theFragTypeBox.SelectedIndex = 2
                ElseIf theProperty.PValue = "TTrue" Then
                    theFragTypeBox.SelectedIndex = 1
                Else
                    theFragTypeBox.SelectedIndex = 0
                End If

                theFragTypeBox.Location = theLocation
                If isDefault Then
                    theFragTypeBox.Enabled = False
                    theFragTypeBox.BackColor = Drawing.Color.White
                End If

                YChange = 30
                Return theFragTypeBox

            Case "AlarmSeverityType"

                Dim theCombo As New ComboBox
                theCombo.DropDownStyle = ComboBoxStyle.DropDownList
                theCombo.FlatStyle = FlatStyle.Flat

                theCombo.Items.Add("high")
                theCombo.Items.Add("informational")
                theCombo.Items.Add("low")
                theCombo.Items.Add("medium")

                Try
                    ' Setting SelectedItem to text not in the list, such as an empty value,
                    ' selects nothing.
                    theCombo.SelectedItem = theProperty.PValue
                Catch ex As Exception
                    'We have no choice...so stay with -1
                End Try

                theCombo.Location = theLocation
                If isDefault Then
                    theCombo.Enabled = False
                    theCombo.BackColor = Drawing.Color.White
                End If

                YChange = 30
                Return theCombo

            Case "AlarmThrottleType"
                Dim theCombo As New ComboBox
                theCombo.DropDownStyle = ComboBoxStyle.DropDownList
                theCombo.FlatStyle = FlatStyle.Flat

                theCombo.Items.Add("FireAll")
                theCombo.Items.Add("GlobalSummarize")

                Try
                    theCombo.SelectedItem = theProperty.PValue
                Catch ex As Exception
                    'We have no choice...so stay with -1
                End Try

                theCombo.Location = theLocation
                If isDefault Then
                    theCombo.Enabled = False
                    theCombo.BackColor = Drawing.Color.White
                End If

                YChange = 30
                Return theCombo

            Case "Boolean"
                Dim theCombo As New ComboBox
                theCombo.DropDownStyle = ComboBoxStyle.DropDownList
                theCombo.FlatStyle = FlatStyle.Flat

                theCombo.Items.Add("True")
                theCombo.Items.Add("False")

                Try
                    theCombo.SelectedItem = theProperty.PValue
                Catch ex As Exception
                    'We have no choice...so stay with -1
                End Try

                theCombo.Location = theLocation
                If isDefault Then
                    theCombo.Enabled = False
                    theCombo.BackColor = Drawing.Color.White
                End If
                YChange = 30
                Return theCombo

            Case Else

                'This is for the case of the EventAction property
                'Handle it separately
                If theProperty.Name = "EventAction" Then
                    Dim theListBox As New ListBox
                    ' In a multi-select list, setting SelectedIndex adds to the selection instead
                    ' of replacing it. EventAction {alarm, drop} therefore selects indices 0 and
                    ' 3.
                    theListBox.SelectionMode = SelectionMode.MultiExtended
                    theListBox.Height = 82

                    theListBox.Items.Add("alarm")
                    theListBox.Items.Add("denyAttackerInline")
                    theListBox.Items.Add("denyFlowInline")
                    theListBox.Items.Add("drop")
                    theListBox.Items.Add("reset")


                    '******************************************************************
                    'SET STUFF SELECTED IN THE LIST HERE
                    '******************************************************************

                    Dim X As Integer
                    For X = 0 To theListBox.Items.Count - 1

                        Dim eventaction As String = theListBox.Items.Item(X).ToString
                        ' Compares each item's text with the enum member names, so an action with
                        ' no matching item is simply not shown as selected.
                        For Each theEventActionType As ISignatureEngine.EventActionType In signature.EventAction

                            If eventaction = theEventActionType.ToString Then
                                theListBox.SelectedIndex = X
                                Exit For
                            End If

                        Next


                    Next

                    theListBox.Location = theLocation
                    If isDefault Then
                        theListBox.Enabled = False
                        theListBox.BackColor = Drawing.Color.White
                    End If

                    YChange = 100
                    Return theListBox

                End If

                ' For unrecognised types, shows the value and type name as plain text, e.g. "5 as
                ' Int32". No YChange is set for this row.
                Dim myLabelControl As New Label
                myLabelControl.Text = theProperty.PValue & " as " & theProperty.Type
                myLabelControl.Location = theLocation
                myLabelControl.AutoSize = True

                Return myLabelControl

        End Select


    End Function

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Close()
    End Sub

    Private Sub Button_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Help.Click
        GlobalFunctions.SDMHelp()
    End Sub

    ''' <summary>
    ''' Disposing on close means a closed instance cannot be shown again; each edit needs a new form
    ''' passed to LoadForm.
    ''' </summary>
    Private Sub Form_EditSignature_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Form_EditSignature_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.netsim
    End Sub

    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        ' An unlocked text field is an edited one: its text goes back into the signature's property.
        For Each theControl As Control In Me.Panel_Edit.Controls
            If TypeOf theControl Is TextBox AndAlso theControl.Enabled Then
                ' Substring(8) strips "Control_" to recover the property name. The text is
                ' assigned as a String, so the target property must accept a String. Disabled text
                ' boxes, which hold unchanged values, are skipped.
                EditedSignature.GetType().GetProperty(theControl.Name.Substring(8)).SetValue(EditedSignature, theControl.Text, Nothing)
                ' Changed is set once for each enabled text box, whether or not its text differs
                ' from the original value.
                EditedSignature.Changed = True
            End If
        Next
        Me.Close()
    End Sub

End Class
