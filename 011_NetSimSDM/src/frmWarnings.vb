Public Class frmWarningDialogOK

    'Props
    Property Message() As String
        Get
            Return Me.txtMessage.Text
        End Get
        Set(ByVal value As String)
            Me.txtMessage.Text = value
        End Set
    End Property

    ''' <summary>
    ''' This must follow InitializeComponent, which creates txtMessage. The default empty string
    ''' leaves the box blank.
    ''' </summary>
    Public Sub New(Optional ByVal message As String = "")
        ' This call is required by the Windows Form Designer.
        Call Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Message = message

    End Sub

End Class
'___________________________________________________________________
Public Class frmWarningDialogOK2

    'Props
    Property Message() As String
        Get
            Return Me.Label1.Text
        End Get
        Set(ByVal value As String)
            Me.Label1.Text = value
        End Set
    End Property

    ''' <summary>
    ''' This also replaces the designer placeholder "Message" on Label1, even when no argument is
    ''' given.
    ''' </summary>
    Public Sub New(Optional ByVal message As String = "")
        ' This call is required by the Windows Form Designer.
        Call Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Message = message

    End Sub

End Class
