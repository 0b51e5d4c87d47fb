''' <summary>
''' Source or destination panel of the entry rule dialogs for "A Host Name or IP Address".
''' </summary>
Public Class addentryrule_hostname

    Public ReadOnly Property IP() As String
        Get
            Return txtHostname.Text.Trim
        End Get
    End Property

End Class
