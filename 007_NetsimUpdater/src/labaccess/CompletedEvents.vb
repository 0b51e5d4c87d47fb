Namespace labaccess

    ''' <summary>
    ''' Each delegate here takes the sender and its own CompletedEventArgs type, so a handler
    ''' written for one operation cannot be attached where another operation's delegate is expected.
    ''' </summary>
    Public Delegate Sub RetrieveEcommerceSkusCompletedEventHandler(ByVal sender As Object, ByVal e As RetrieveEcommerceSkusCompletedEventArgs)
    Public Delegate Sub RetrieveLabPacksCompletedEventHandler(ByVal sender As Object, ByVal e As RetrieveLabPacksCompletedEventArgs)
    Public Delegate Sub RetrieveLabPackListCompletedEventHandler(ByVal sender As Object, ByVal e As RetrieveLabPackListCompletedEventArgs)
    Public Delegate Sub RetrieveLabPackCompletedEventHandler(ByVal sender As Object, ByVal e As RetrieveLabPackCompletedEventArgs)
    Public Delegate Sub GetLabPackHashCompletedEventHandler(ByVal sender As Object, ByVal e As GetLabPackHashCompletedEventArgs)
    ''' <summary>
    ''' GetDBDesciption is spelled as it stands, and renaming it means changing every reference to
    ''' this delegate type.
    ''' </summary>
    Public Delegate Sub GetDBDesciptionCompletedEventHandler(ByVal sender As Object, ByVal e As GetDBDesciptionCompletedEventArgs)
    Public Delegate Sub GetDBRecordsCompletedEventHandler(ByVal sender As Object, ByVal e As GetDBRecordsCompletedEventArgs)

End Namespace
