''' <summary>
''' A modal dialog that reads a network address and mask from two text boxes and appends them as a
''' ProtectedSubnet to a list the caller supplies. LoadForm keeps that list and clears both boxes
''' before showing the form. OK adds one entry and closes; Cancel closes without adding.
''' </summary>
Public Class add_protected_subnet
    Dim CurrentList As ArrayList

    Public Sub LoadForm(ByRef arrayList As ArrayList)
        CurrentList = arrayList
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        ' ShowDialog blocks until the form closes, so any entry added by OK is already in the
        ' caller's list when LoadForm returns.
        ShowDialog()
    End Sub

    Private Sub add_network_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.netsim
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        AddNetwork()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds an entry even when the boxes are blank, and does not check for duplicates.
    ''' </summary>
    Private Sub AddNetwork()
        Dim IPProtect As ProtectedSubnet
        IPProtect = New ProtectedSubnet
        IPProtect.Network = Me.TextBox1.Text.ToString
        IPProtect.Mask = Me.TextBox2.Text.ToString
        CurrentList.Add(IPProtect)
    End Sub
End Class

''' <summary>
''' Holds the network and mask as strings, exactly as typed.
''' </summary>
Public Class ProtectedSubnet
    Private NetworkObj As String
    Private MaskObj As String

    Public Property Network() As String
        Get
            Return NetworkObj
        End Get
        Set(ByVal value As String)
            NetworkObj = value
        End Set
    End Property

    Public Property Mask() As String
        Get
            Return MaskObj
        End Get
        Set(ByVal value As String)
            MaskObj = value
        End Set
    End Property

End Class
