' Turns two picture boxes and two text boxes into a subnet mask picker that keeps a CIDR prefix
' and its dotted mask in step. Arrow clicks and typed prefixes go through ChangeCIDR, which clamps
' the prefix and writes both boxes. A valid mask typed into the mask box writes its prefix back
' into the CIDR box. Each of these writes raises the other box's TextChanged handler, so the two
' handlers call into each other.
Imports System
Public Class SubnetSelector
    Private WithEvents _UpPictureBox As PictureBox
    Private WithEvents _DownPictureBox As PictureBox
    Private WithEvents _InputField As TextBox
    Private WithEvents _CIDRInput As TextBox

    Public Sub New(ByVal upPBox As PictureBox, ByVal downPBox As PictureBox, ByVal theInputField As TextBox, ByVal theCIDRInput As TextBox)
        UpPictureBox = upPBox
        DownPictureBox = downPBox
        InputField = theInputField
        CIDRInput = theCIDRInput
    End Sub

    Public Property UpPictureBox() As PictureBox
        Get
            Return _UpPictureBox
        End Get
        Set(ByVal value As PictureBox)
            _UpPictureBox = value
        End Set
    End Property

    Public Property DownPictureBox() As PictureBox
        Get
            Return _DownPictureBox
        End Get
        Set(ByVal value As PictureBox)
            _DownPictureBox = value
        End Set
    End Property


    Public Property InputField() As TextBox
        Get
            Return _InputField
        End Get
        Set(ByVal value As TextBox)
            _InputField = value
        End Set
    End Property


    Public Property CIDRInput() As TextBox
        Get
            Return _CIDRInput
        End Get
        Set(ByVal value As TextBox)
            _CIDRInput = value
        End Set
    End Property

    ''' <summary>
    ''' Clamps before writing, so clicking up from 32 keeps 32 and clicking down from 1 keeps 1. The
    ''' return value is always 1.
    ''' </summary>
    Private Function ChangeCIDR(ByVal cider As Integer) As Integer
        cider = CheckCIDR(cider)
        Me._CIDRInput.Text = cider.ToString
        Me._InputField.Text = GetLongMask(cider.ToString)
        Return 1
    End Function

    Private Function CheckCIDR(ByVal cider As Integer) As Integer
        If cider > 32 Then
            cider = 32
        End If
        If cider < 1 Then
            cider = 1
        End If
        Return cider
    End Function

    Private Function GetLongMask(ByVal CIDR As String) As String
        Return SDMClasses.IPAddress.GetLongMask(CIDR)
    End Function

    Private Sub _UpPictureBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _UpPictureBox.Click
        Try
            ' A non-numeric or empty CIDR box makes the conversion throw, and the click is then
            ' ignored.
            ChangeCIDR(CType(Me.CIDRInput.Text, Integer) + 1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub _DownPictureBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _DownPictureBox.Click
        Try
            ChangeCIDR(CType(CIDRInput.Text, Integer) - 1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub _CIDRInput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CIDRInput.TextChanged
        Try
            ' Only numeric text is applied. A typed 40 is clamped, and the box is rewritten to 32.
            If IsNumeric(CIDRInput.Text) Then
                ChangeCIDR(CInt(CIDRInput.Text))
            End If
        Catch exception As Exception
        End Try
    End Sub

    Private Sub _InputField_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _InputField.KeyDown
        ' When a prefix is shown, Backspace in the mask box clears both boxes at once instead of
        ' deleting one character.
        If e.KeyCode = Keys.Back And CIDRInput.Text <> "" Then
            CIDRInput.Text = ""
            InputField.Text = ""
        End If
    End Sub

    Private Sub _InputField_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _InputField.TextChanged
        Try
            ' Only a mask accepted by IsSubnetValid updates the prefix, so a partly typed mask
            ' leaves the CIDR box unchanged.
            If (SDMClasses.IPAddress.IsSubnetValid(Me.InputField.Text, 0)) Then
                Me.CIDRInput.Text = SDMClasses.IPAddress.GetCIDR(Me.InputField.Text).ToString()
            End If
        Catch ex As Exception
        End Try

    End Sub
End Class
