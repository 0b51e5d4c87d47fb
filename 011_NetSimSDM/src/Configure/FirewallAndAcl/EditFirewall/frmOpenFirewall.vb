' Declares an empty form class inside the firewall editing namespace.
Namespace Configure.FirewallAndAcl.EditFirewall
Public Class frmOpenFirewall

End Class
End Namespace
