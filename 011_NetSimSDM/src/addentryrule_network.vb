''' <summary>
''' Source or destination panel of the entry rule dialogs for "A Network": an address and its
''' wildcard mask.
''' </summary>
Public Class addentryrule_network

    Public ReadOnly Property IP() As String
        Get
            Return txtIPAddress.Text.Trim
        End Get
    End Property

    Public ReadOnly Property Wildcard() As String
        Get
            Return cmbWildcardMask.Text.Trim
        End Get
    End Property

End Class
