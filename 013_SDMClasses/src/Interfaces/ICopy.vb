''' <summary>
''' Copies the values of another object of the same type into this one.
''' </summary>
Public Interface ICopy(Of T)
    Sub Copy(ByVal sourceObject As T)
End Interface
