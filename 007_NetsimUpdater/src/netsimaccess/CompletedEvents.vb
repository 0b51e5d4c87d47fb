Namespace netsimaccess

    ''' <summary>
    ''' Each delegate pairs the sender with the CompletedEventArgs type named after its operation,
    ''' so a handler must take exactly that args type to be bound to it.
    ''' </summary>
    Public Delegate Sub retrieveLicenseServerCommandSetCompletedEventHandler(ByVal sender As Object, ByVal e As retrieveLicenseServerCommandSetCompletedEventArgs)
    ''' <summary>
    ''' A delegate ending in 1 is a separate type from the one without the suffix, even with the
    ''' same shape, so an instance of one cannot be assigned to the other.
    ''' </summary>
    Public Delegate Sub retrieveLicenseServerCommandSet1CompletedEventHandler(ByVal sender As Object, ByVal e As retrieveLicenseServerCommandSet1CompletedEventArgs)
    Public Delegate Sub retrieveDemoCommandSetCompletedEventHandler(ByVal sender As Object, ByVal e As retrieveDemoCommandSetCompletedEventArgs)
    Public Delegate Sub retrieveCommandSetCompletedEventHandler(ByVal sender As Object, ByVal e As retrieveCommandSetCompletedEventArgs)
    Public Delegate Sub UpdateLastUsedTimeCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateLastUsedTimeCompletedEventArgs)
    Public Delegate Sub RetrieveCommandSetLicenseFileCompletedEventHandler(ByVal sender As Object, ByVal e As RetrieveCommandSetLicenseFileCompletedEventArgs)
    Public Delegate Sub RetrieveCommandSetLicenseFile1CompletedEventHandler(ByVal sender As Object, ByVal e As RetrieveCommandSetLicenseFile1CompletedEventArgs)
    Public Delegate Sub RetrieveVersionXmlFileCompletedEventHandler(ByVal sender As Object, ByVal e As RetrieveVersionXmlFileCompletedEventArgs)
    Public Delegate Sub RetrieveTimedLicenseFileCompletedEventHandler(ByVal sender As Object, ByVal e As RetrieveTimedLicenseFileCompletedEventArgs)
    Public Delegate Sub activateProductNonBEECompletedEventHandler(ByVal sender As Object, ByVal e As activateProductNonBEECompletedEventArgs)
    Public Delegate Sub activateProductNonBEE1CompletedEventHandler(ByVal sender As Object, ByVal e As activateProductNonBEE1CompletedEventArgs)
    Public Delegate Sub isAuthorizedForContentCompletedEventHandler(ByVal sender As Object, ByVal e As isAuthorizedForContentCompletedEventArgs)
    Public Delegate Sub isAuthorizedForContent2CompletedEventHandler(ByVal sender As Object, ByVal e As isAuthorizedForContent2CompletedEventArgs)
    Public Delegate Sub getCommandDatabaseHashCompletedEventHandler(ByVal sender As Object, ByVal e As getCommandDatabaseHashCompletedEventArgs)
    Public Delegate Sub getCommandDatabaseHash1CompletedEventHandler(ByVal sender As Object, ByVal e As getCommandDatabaseHash1CompletedEventArgs)
    Public Delegate Sub getAssemblyVersionCompletedEventHandler(ByVal sender As Object, ByVal e As getAssemblyVersionCompletedEventArgs)
    Public Delegate Sub getAssemblyVersion1CompletedEventHandler(ByVal sender As Object, ByVal e As getAssemblyVersion1CompletedEventArgs)
    Public Delegate Sub customerPurchasedProductCompletedEventHandler(ByVal sender As Object, ByVal e As customerPurchasedProductCompletedEventArgs)

    ''' <summary>
    ''' Carries the outcome of an asynchronous isAuthorizedForContent call: the error, the cancel
    ''' flag and the user state go to the base class, and the reply values are kept for Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class isAuthorizedForContentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Reply values in order; only element 0 is read, so an empty array makes Result throw
        ''' IndexOutOfRangeException once no error or cancel stopped it first.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly builds these; the array reference is stored as
        ''' passed.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws a TargetInvocationException wrapping the stored error, or an
                ' InvalidOperationException if the call was cancelled, so no value is read from a
                ' failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element converts to False rather than throwing; a value that cannot
                ' become a Boolean raises InvalidCastException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same shape as the isAuthorizedForContent args, but Result is an Integer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class customerPurchasedProductCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element gives 0; a boxed Double is rounded to even, so 2.5 gives 2 and
                ' 3.5 gives 4.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

End Namespace
