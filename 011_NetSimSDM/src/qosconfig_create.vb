''' <summary>
''' The Create QoS Policy page: what a QoS policy does, with its diagram.
''' </summary>
Public Class qosconfig_create

End Class
