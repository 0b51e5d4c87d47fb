''' <summary>
''' Marks an interface as serial, with a fixed TypeName and no other state.
''' </summary>
<System.Serializable()> _
<ComClass(Serial.ClassId, Serial.InterfaceId, Serial.EventsId)> _
Public Class Serial
    Implements IInterfaceType

    Public Const ClassId As String = "e5c747d7-b94e-4bb0-8021-1d62ebd3ffc5"
    Public Const EventsId As String = "d623045c-5f0b-41ba-ab05-ee19b58891e1"
    Public Const InterfaceId As String = "8ebf2486-4ce4-4e22-af60-706b460de574"

    Public ReadOnly Property TypeName() As String Implements IInterfaceType.TypeName
        Get
            Return "Serial"
        End Get
    End Property

    Public Function ValueEquals(ByVal obj As IInterfaceType) As Boolean Implements IInterfaceType.ValueEquals
        If obj Is Nothing Then
            Return False
        End If

        ' With no state to compare, any two Serial instances are equal, while Nothing or any other
        ' interface type is not.
        Return TypeOf obj Is Serial AndAlso Me.TypeName.Equals(obj.TypeName)
    End Function

End Class
