' Comparer contract that adds a method returning a key object for comparisons.
Imports NavigatorDataUtil
Imports System.Collections

Namespace Global.IandO
Public Interface INavigatorComparer
    Inherits IEqualityComparer

    Function GetCompareKey() As Object
End Interface
End Namespace
