Namespace helpers

    ''' <summary>
    ''' Each delegate pairs with the args class of the same stem. Its handler gets the sender and,
    ''' through e.Result, the value of one finished asynchronous call.
    ''' </summary>
    Public Delegate Sub getShoppingCartLinkForOldProductIDCompletedEventHandler(ByVal sender As Object, ByVal e As getShoppingCartLinkForOldProductIDCompletedEventArgs)
    Public Delegate Sub getUpdateTestSOAPMessageSizeCompletedEventHandler(ByVal sender As Object, ByVal e As getUpdateTestSOAPMessageSizeCompletedEventArgs)
    Public Delegate Sub getUpdateCompressedTestSOAPMessageSizeCompletedEventHandler(ByVal sender As Object, ByVal e As getUpdateCompressedTestSOAPMessageSizeCompletedEventArgs)
    ''' <summary>
    ''' The two update checks answer through Boolean args. A handler that checks e.Error and
    ''' e.Cancelled first can read Result without it throwing.
    ''' </summary>
    Public Delegate Sub isApplicationUpdateRequiredCompletedEventHandler(ByVal sender As Object, ByVal e As isApplicationUpdateRequiredCompletedEventArgs)
    Public Delegate Sub isPlatformUpdateNeededCompletedEventHandler(ByVal sender As Object, ByVal e As isPlatformUpdateNeededCompletedEventArgs)
    Public Delegate Sub getRetrieveTestSOAPMessageSizeCompletedEventHandler(ByVal sender As Object, ByVal e As getRetrieveTestSOAPMessageSizeCompletedEventArgs)
    Public Delegate Sub getRetrieveCompressedTestSOAPMessageSizeCompletedEventHandler(ByVal sender As Object, ByVal e As getRetrieveCompressedTestSOAPMessageSizeCompletedEventArgs)
    Public Delegate Sub getApplicationPackageSOAPMessageSizeCompletedEventHandler(ByVal sender As Object, ByVal e As getApplicationPackageSOAPMessageSizeCompletedEventArgs)
    Public Delegate Sub getNetsimx7ApplicationPackageSOAPMessageSizeCompletedEventHandler(ByVal sender As Object, ByVal e As getNetsimx7ApplicationPackageSOAPMessageSizeCompletedEventArgs)
    Public Delegate Sub testProxySettingsCompletedEventHandler(ByVal sender As Object, ByVal e As testProxySettingsCompletedEventArgs)
    ''' <summary>
    ''' The error code comes two ways: as the FileAccessErrorCodes enum here, and as a plain Integer
    ''' in the next delegate's args.
    ''' </summary>
    Public Delegate Sub getApplicationUpdateErrorCodeCompletedEventHandler(ByVal sender As Object, ByVal e As getApplicationUpdateErrorCodeCompletedEventArgs)
    Public Delegate Sub getApplicationUpdateErrorCodeAsIntegerCompletedEventHandler(ByVal sender As Object, ByVal e As getApplicationUpdateErrorCodeAsIntegerCompletedEventArgs)
    ''' <summary>
    ''' Both what's-new handlers receive an array of WhatsNewItem.
    ''' </summary>
    Public Delegate Sub getWhatsNewAllCompletedEventHandler(ByVal sender As Object, ByVal e As getWhatsNewAllCompletedEventArgs)
    Public Delegate Sub getWhatsNewCompletedEventHandler(ByVal sender As Object, ByVal e As getWhatsNewCompletedEventArgs)
    Public Delegate Sub getApplicationUpdateSOAPMessageSizeCompletedEventHandler(ByVal sender As Object, ByVal e As getApplicationUpdateSOAPMessageSizeCompletedEventArgs)
    Public Delegate Sub getSupportFilesSOAPMessageSizeCompletedEventHandler(ByVal sender As Object, ByVal e As getSupportFilesSOAPMessageSizeCompletedEventArgs)
    Public Delegate Sub getForumURLByVendorCompletedEventHandler(ByVal sender As Object, ByVal e As getForumURLByVendorCompletedEventArgs)

    ''' <summary>
    ''' Hands the String result of the shopping-cart-link call to its handler, together with the
    ''' error, cancel flag and user state kept by AsyncCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getShoppingCartLinkForOldProductIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' The finished call's return values in order; only element 0, the single return value, is
        ''' read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly builds the args. The base keeps exception,
        ''' cancelled and userState for Result to check.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Reads the value only after the base check; a handler may also read UserState to tell
        ''' parallel calls apart.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' Throws a TargetInvocationException wrapping the error when one is set, or an
                ' InvalidOperationException when the call was cancelled, so no value is read from
                ' a failed call.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element comes back as Nothing; other values are converted to text by
                ' CType.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The Long size result of the update test message, with the same construction and checks as
    ''' the String args above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getUpdateTestSOAPMessageSizeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' A boxed 2048 in element 0 reads as 2048; with Error set, the same read throws instead.
        ''' </summary>
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' CType turns a Nothing element into 0, so a missing value reads as a size of 0,
                ' not an error.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Kept apart from the uncompressed size args, so each size arrives through its own handler
    ''' type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getUpdateCompressedTestSOAPMessageSizeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Results arrive with the error and cancel flag. A cancelled call may still pass an array,
        ''' which Result ignores because the check throws first.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' If element 0 held a value that is not numeric, CType would raise an
                ' InvalidCastException here.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean answer; a Nothing element converts to False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class isApplicationUpdateRequiredCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A boxed True reads as True. A Nothing element reads as False, so False alone
                ' does not show whether a value arrived.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The same Boolean pattern for the platform check; Result throws before converting whenever
    ''' the call failed or was cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class isPlatformUpdateNeededCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Cancelled calls throw InvalidOperationException here even when an element was
                ' filled in.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Long size for the retrieve test message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getRetrieveTestSOAPMessageSizeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' A size boxed as Integer still converts, since CType widens numeric types.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Compressed counterpart of the retrieve size, also a Long.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getRetrieveCompressedTestSOAPMessageSizeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' The compressed size has the same failure rule: an error or cancel throws before
                ' element 0 is touched.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Long size for the application package message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getApplicationPackageSOAPMessageSizeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is unboxed and converted on each read; no value is cached in the args.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Long size for a second application package; the conversion and checks match the other size
    ''' args.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getNetsimx7ApplicationPackageSOAPMessageSizeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean proxy test result. Result repeats RaiseExceptionIfNecessary on every read, so each
    ''' read of a failed call throws again.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class testProxySettingsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A boxed False from the call and a Nothing element both read False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getApplicationUpdateErrorCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Built in this assembly only, like the others; the error code travels as element 0.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FileAccessErrorCodes
            Get
                Me.RaiseExceptionIfNecessary
                ' A boxed value converts to the FileAccessErrorCodes member with the same number;
                ' a Nothing element gives the enum's 0 value.
                Return CType(Me.results(0),FileAccessErrorCodes)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The same error code as a plain Integer; a Nothing element reads as 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getApplicationUpdateErrorCodeAsIntegerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' An element holding 3 reads as 3 here, and as the matching enum member in the
                ' previous args.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array of WhatsNewItem for all entries. A Nothing element stays Nothing, so handlers test the
    ''' array before looping.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getWhatsNewAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As WhatsNewItem()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WhatsNewItem())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The same array shape as the all-entries args, for the what's-new call without All.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getWhatsNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As WhatsNewItem()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WhatsNewItem())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Long size for the application update message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getApplicationUpdateSOAPMessageSizeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The caller supplies results, exception, cancelled flag and user state, in that order.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 holding 0 and a missing element both read 0.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Long size for the support files message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getSupportFilesSOAPMessageSizeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Same four arguments; userState comes back on the args so a handler can tell concurrent
        ''' calls apart.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' String answer of the forum URL lookup; a Nothing element comes back as Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getForumURLByVendorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Same Friend construction as the other args: results come from the completed call, while
        ''' the error and cancel state go to the base.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Non-String values in element 0 are converted to their text; Nothing stays
                ' Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

End Namespace
