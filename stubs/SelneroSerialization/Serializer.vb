' Stand-in for the maker's SelneroSerialization library, which is not in the checkout. It turns
' a serializable object into text and back: BinaryFormatter bytes written as base64.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace SelneroSerialization

    Public Class Serializer

        ''' <summary>The object as base64 text of its BinaryFormatter bytes.</summary>
        Public Function SerializeObject(ByVal obj As Object) As String
            Dim stream As New MemoryStream
            Dim formatter As New BinaryFormatter
            formatter.Serialize(stream, obj)
            Return Convert.ToBase64String(stream.ToArray)
        End Function

        ''' <summary>The object that SerializeObject turned into text.</summary>
        Public Function DeserializeObject(ByVal text As String) As Object
            Dim formatter As New BinaryFormatter
            Return formatter.Deserialize(New MemoryStream(Convert.FromBase64String(text)))
        End Function

    End Class

End Namespace
