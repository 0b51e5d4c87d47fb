''' <summary>
''' A contract of one Sub and two Boolean functions that implementing classes provide.
''' </summary>
Public Interface IDelivery
    Sub LoadRealData()
    Function BuildOutput() As Boolean
    Function ChangeMyRouter() As Boolean
End Interface
