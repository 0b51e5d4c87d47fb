' Declares a public class with no members, compiled with Option Strict Off, which allows implicit
' narrowing conversions and late binding.
Option Strict Off

Public Class BaseWizard_Panel

End Class
