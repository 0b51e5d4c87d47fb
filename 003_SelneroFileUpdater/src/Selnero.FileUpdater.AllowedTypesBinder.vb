Imports System.Runtime.Serialization

''' <summary>
''' Lets a BinaryFormatter make only the types it is given, primitives and enums, and arrays and generic types built of them,
''' so that data from outside, such as a downloaded package, cannot have it make any other type.
''' </summary>
Public Class AllowedTypesBinder
    Inherits SerializationBinder

    Private ReadOnly _allowed As Type()

    Public Sub New(ByVal ParamArray allowed As Type())
        _allowed = allowed
    End Sub

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        Dim found As Type = Type.GetType(typeName & ", " & assemblyName, True)
        If Not IsAllowed(found) Then
            Throw New SerializationException(typeName & " is not expected here.")
        End If
        Return found
    End Function

    Private Function IsAllowed(ByVal candidate As Type) As Boolean
        If candidate.IsArray Then Return IsAllowed(candidate.GetElementType())
        If candidate.IsGenericType AndAlso Not candidate.IsGenericTypeDefinition Then
            Return IsAllowed(candidate.GetGenericTypeDefinition()) AndAlso Array.TrueForAll(candidate.GetGenericArguments(), AddressOf IsAllowed)
        End If
        Return candidate.IsPrimitive OrElse candidate.IsEnum OrElse Array.IndexOf(_allowed, candidate) >= 0
    End Function
End Class
