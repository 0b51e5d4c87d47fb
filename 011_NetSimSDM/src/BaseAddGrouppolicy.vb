''' <summary>
''' Declares a public class with no members, so its instances carry no state or behavior.
''' </summary>
Public Class BaseAddGrouppolicy


End Class
