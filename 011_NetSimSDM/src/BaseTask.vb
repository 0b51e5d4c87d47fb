''' <summary>
''' Defines a public class with no members, so instances hold no data and expose no methods.
''' </summary>
Public Class BaseTask

End Class
