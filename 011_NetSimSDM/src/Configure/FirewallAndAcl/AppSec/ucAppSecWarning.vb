Namespace Configure.FirewallAndAcl.AppSec
''' <summary>
''' Shown by ucAppSec in place of the edit page while the router has no policy of its own.
''' </summary>
Public Class ucAppSecWarning
End Class
End Namespace
