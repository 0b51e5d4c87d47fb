''' <summary>
''' Serializable record pairing an integer ID with a last-changed date, filled either all at once by
''' the two-argument constructor or one value at a time through the properties.
''' </summary>
<Serializable()> _
Public Class nsDBDescriptor
    Public Property ID() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    Public Property LastChanged() As Date
        Get
            Return _lastChanged
        End Get
        Set(ByVal value As Date)
            _lastChanged = value
        End Set
    End Property
    Private _id As Integer
    Private _lastChanged As Date

    ''' <summary>
    ''' Leaves ID at 0 and LastChanged at the default Date until the properties are set.
    ''' </summary>
    Sub New()
    End Sub

    Sub New(ByVal pID As Integer, ByVal pLastChanged As Date)
        _id = pID
        _lastChanged = pLastChanged
    End Sub

End Class
