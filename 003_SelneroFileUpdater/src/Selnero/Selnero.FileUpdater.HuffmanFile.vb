Imports Selnero.FileUpdater
Namespace Global.Selnero

    ''' <summary>
    ''' Holds encoded bytes and a code table as plain serializable properties. It performs no
    ''' encoding itself.
    ''' </summary>
    <Serializable()> Public Class HuffmanFile
        Protected _codeTable As ArrayList
        Protected _bytes As Byte()

        Public Sub New()
        End Sub

        Public Property Bytes() As Byte()
            Get
                Return _bytes
            End Get
            Set(ByVal value As Byte())
                _bytes = value
            End Set
        End Property

        Public Property CodeTable() As ArrayList
            Get
                Return _codeTable
            End Get
            Set(ByVal value As ArrayList)
                _codeTable = value
            End Set
        End Property
    End Class

End Namespace
