' Defines a one-method command contract whose execute call takes an optional _Revert flag, which
' is False by default.
Namespace NetworkDesigner.CommandPattern

    Public Interface Command
        Sub execute(Optional ByVal _Revert As Boolean = False)

    End Interface

End Namespace
