Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace netsimaccess

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members. DesignerCategory("code")
    ''' opens the file as code rather than in a designer. The binding name must match the binding
    ''' the service describes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NetsimAccessSoap", [Namespace]:="http://tempuri.org/Selnero.TE.Services/NetsimAccess")>  _
    Public Class NetsimAccess
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each field caches the completion callback of one operation and stays Nothing until that
        ''' operation's Async method is first called.
        ''' </summary>
        Private retrieveLicenseServerCommandSetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is kept apart from the parameterless operation's field so that the sku overload has
        ''' its own cached callback and completes through retrieveLicenseServerCommandSet1Completed.
        ''' </summary>
        Private retrieveLicenseServerCommandSet1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the cached callback for retrieveDemoCommandSetAsync. It belongs to the instance,
        ''' so every pending call of that operation on this proxy shares one delegate.
        ''' </summary>
        Private retrieveDemoCommandSetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for retrieveCommandSet. Only the Async overload that takes
        ''' userState assigns it, and the shorter overload reaches it by forwarding to that one.
        ''' </summary>
        Private retrieveCommandSetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for UpdateLastUsedTime. Its completion carries the server's Boolean
        ''' boxed in the first slot of Results.
        ''' </summary>
        Private UpdateLastUsedTimeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for the five-argument RetrieveCommandSetLicenseFile overload, which
        ''' ends with commandSetDateTimeCreated.
        ''' </summary>
        Private RetrieveCommandSetLicenseFileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for the six-argument overload that adds expirationDate. A separate
        ''' field means its completion raises RetrieveCommandSetLicenseFile1Completed and not the
        ''' five-argument event.
        ''' </summary>
        Private RetrieveCommandSetLicenseFile1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for RetrieveVersionXmlFile, the only operation here that takes
        ''' activationKey without sku.
        ''' </summary>
        Private RetrieveVersionXmlFileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for RetrieveTimedLicenseFile, whose argument list holds both sku
        ''' and activationKey.
        ''' </summary>
        Private RetrieveTimedLicenseFileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for the activateProductNonBEE overload without sku, which is
        ''' invoked under the key activateProductNonBEE.
        ''' </summary>
        Private activateProductNonBEEOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for the overload with sku, which is invoked under the key
        ''' activateProductNonBEE1.
        ''' </summary>
        Private activateProductNonBEE1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for the Boolean authorization check. It is kept apart from the
        ''' Integer variant so that each event receives the result type of its own operation.
        ''' </summary>
        Private isAuthorizedForContentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for isAuthorizedForContent2, whose result arrives as a boxed
        ''' Integer.
        ''' </summary>
        Private isAuthorizedForContent2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for the parameterless getCommandDatabaseHash call.
        ''' </summary>
        Private getCommandDatabaseHashOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for the sku overload of getCommandDatabaseHash, which is keyed
        ''' getCommandDatabaseHash1.
        ''' </summary>
        Private getCommandDatabaseHash1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for the parameterless getAssemblyVersion, whose result is a String.
        ''' </summary>
        Private getAssemblyVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for the sku overload of getAssemblyVersion, which is keyed
        ''' getAssemblyVersion1.
        ''' </summary>
        Private getAssemblyVersion1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for customerPurchasedProduct, whose result is an Integer.
        ''' </summary>
        Private customerPurchasedProductOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The field starts False with the instance, and only the constructor and the shadowed
        ''' UseDefaultCredentials setter assign it. True means the Url setter leaves the credentials
        ''' alone. False means the Url setter may turn them off when the address moves away from a
        ''' local one.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from application settings, so it can be changed without rebuilding.
        ''' The credential rule below depends on whether that address counts as local.
        ''' </summary>
        Public Sub New()
            ' Base construction runs first, so the base Url and credential settings hold their
            ' initial values before this constructor changes them.
            MyBase.New
            ' Me.Url goes through the shadowed setter below. The setter checks the base class's
            ' initial address before it stores the value from settings, and
            ' useDefaultCredentialsSetExplicitly is still False at this point.
            Me.Url = My.MySettings.Default.Updater_netsimaccess_NetsimAccess
            ' For example, an address with host localhost and port 8080 counts as local, so
            ' default credentials are turned on. The same host on port 80, or any other host name,
            ' takes the Else branch instead.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed UseDefaultCredentials setter, which
                ' sets useDefaultCredentialsSetExplicitly to true, so the next line must follow it
                ' to mark the credentials as automatic rather than chosen by the caller.
                Me.UseDefaultCredentials = true
                ' useDefaultCredentialsSetExplicitly is false only when the constructor turned the
                ' default credentials on itself. That lets the Url setter switch them off again if
                ' the address later moves off localhost.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local address the credentials are left at the base default, and this
                ' flag stops the Url setter from ever changing them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows has the same limit here: assigning Url through a base-typed reference skips the
        ''' credential check above.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The getter reads straight from the base, so it always shows the address that
                ' Invoke and InvokeAsync send requests to.
                Return MyBase.Url
            End Get
            Set
                ' All three tests must pass: the current address is local, the constructor rather
                ' than the caller turned the credentials on, and the new address is not local. For
                ' example, moving from localhost port 8080 to localhost port 80 meets all three,
                ' because 80 is below 1024.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, not the shadowed one, so
                    ' useDefaultCredentialsSetExplicitly stays False. A later move back to a local
                    ' address does not turn the credentials on again, because the old address then
                    ' fails the first test.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base address is replaced only after the check, because the check reads the
                ' previous address from MyBase.Url. Storing first would compare the new address
                ' with itself.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows only hides the base member when the variable is typed as NetsimAccess. A write
        ''' through a SoapHttpClientProtocol reference reaches the base property directly and leaves
        ''' useDefaultCredentialsSetExplicitly unchanged, so the Url setter may still switch the
        ''' credentials off later.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' The getter reads the base value, so it reflects the constructor's choice, any
                ' caller's write and any switch-off made by the Url setter.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The value reaches the base before the flag is set. Both happen on every write,
                ' even one that repeats the current value, so merely assigning marks the choice as
                ' the caller's.
                MyBase.UseDefaultCredentials = value
                ' Any explicit write marks the choice as the caller's. After that the Url setter
                ' never overrides it, whichever way the address changes.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' OnretrieveLicenseServerCommandSetOperationCompleted raises this once an asynchronous
        ''' parameterless call finishes, fails or is cancelled. The synchronous function never
        ''' raises it.
        ''' </summary>
        Public Event retrieveLicenseServerCommandSetCompleted As retrieveLicenseServerCommandSetCompletedEventHandler
        
        ''' <summary>
        ''' This fires only for calls started through retrieveLicenseServerCommandSet1Async, the
        ''' overload that takes sku.
        ''' </summary>
        Public Event retrieveLicenseServerCommandSet1Completed As retrieveLicenseServerCommandSet1CompletedEventHandler
        
        ''' <summary>
        ''' This is the completion event for retrieveDemoCommandSetAsync. A handler attached after
        ''' the call starts still receives it, because the event field is checked only when the call
        ''' ends.
        ''' </summary>
        Public Event retrieveDemoCommandSetCompleted As retrieveDemoCommandSetCompletedEventHandler
        
        ''' <summary>
        ''' A failed or cancelled retrieveCommandSetAsync call also raises this event, and Error and
        ''' Cancelled tell those cases apart from a returned result.
        ''' </summary>
        Public Event retrieveCommandSetCompleted As retrieveCommandSetCompletedEventHandler
        
        ''' <summary>
        ''' This is raised when UpdateLastUsedTimeAsync completes. Its result is the Boolean the
        ''' server returned.
        ''' </summary>
        Public Event UpdateLastUsedTimeCompleted As UpdateLastUsedTimeCompletedEventHandler
        
        ''' <summary>
        ''' This serves only the five-argument RetrieveCommandSetLicenseFileAsync. The six-argument
        ''' overload has its own event.
        ''' </summary>
        Public Event RetrieveCommandSetLicenseFileCompleted As RetrieveCommandSetLicenseFileCompletedEventHandler
        
        ''' <summary>
        ''' This serves RetrieveCommandSetLicenseFile1Async, the overload with expirationDate.
        ''' </summary>
        Public Event RetrieveCommandSetLicenseFile1Completed As RetrieveCommandSetLicenseFile1CompletedEventHandler
        
        ''' <summary>
        ''' This is raised when RetrieveVersionXmlFileAsync completes.
        ''' </summary>
        Public Event RetrieveVersionXmlFileCompleted As RetrieveVersionXmlFileCompletedEventHandler
        
        ''' <summary>
        ''' This is raised when RetrieveTimedLicenseFileAsync completes.
        ''' </summary>
        Public Event RetrieveTimedLicenseFileCompleted As RetrieveTimedLicenseFileCompletedEventHandler
        
        ''' <summary>
        ''' This serves the activateProductNonBEE overload without sku, which the server receives as
        ''' activateProductNonBEE_2.
        ''' </summary>
        Public Event activateProductNonBEECompleted As activateProductNonBEECompletedEventHandler
        
        ''' <summary>
        ''' This serves the activateProductNonBEE overload with sku, which the server receives as
        ''' activateProductNonBEE.
        ''' </summary>
        Public Event activateProductNonBEE1Completed As activateProductNonBEE1CompletedEventHandler
        
        ''' <summary>
        ''' This carries the Boolean outcome of isAuthorizedForContentAsync.
        ''' </summary>
        Public Event isAuthorizedForContentCompleted As isAuthorizedForContentCompletedEventHandler
        
        ''' <summary>
        ''' This carries the Integer outcome of isAuthorizedForContent2Async.
        ''' </summary>
        Public Event isAuthorizedForContent2Completed As isAuthorizedForContent2CompletedEventHandler
        
        ''' <summary>
        ''' This serves the parameterless hash request.
        ''' </summary>
        Public Event getCommandDatabaseHashCompleted As getCommandDatabaseHashCompletedEventHandler
        
        ''' <summary>
        ''' This serves the hash request that takes sku.
        ''' </summary>
        Public Event getCommandDatabaseHash1Completed As getCommandDatabaseHash1CompletedEventHandler
        
        ''' <summary>
        ''' This serves the parameterless version request.
        ''' </summary>
        Public Event getAssemblyVersionCompleted As getAssemblyVersionCompletedEventHandler
        
        ''' <summary>
        ''' This serves the version request that takes sku.
        ''' </summary>
        Public Event getAssemblyVersion1Completed As getAssemblyVersion1CompletedEventHandler
        
        ''' <summary>
        ''' This is raised when customerPurchasedProductAsync completes. Its result is an Integer.
        ''' </summary>
        Public Event customerPurchasedProductCompleted As customerPurchasedProductCompletedEventHandler
        
        ''' <summary>
        ''' No RequestElementName or MessageName is set, so the request element and the Invoke key
        ''' both take the method's own name. Wrapped style nests the parameters, none here, inside
        ''' that element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/retrieveLicenseServerCommandSet",  _
         RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function retrieveLicenseServerCommandSet() As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' New Object(-1) {} is a zero-length array, because the upper bound -1 means no
            ' elements. The operation takes no parameters.
            Dim results() As Object = Me.Invoke("retrieveLicenseServerCommandSet", New Object(-1) {})
            ' Invoke returns the deserialized response parts, with the return value at index 0. A
            ' SOAP fault is thrown from Invoke as an exception and never reaches this line.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' This overload gives no state object and forwards to the overload below.
        ''' </summary>
        Public Overloads Sub retrieveLicenseServerCommandSetAsync()
            ' The call passes Nothing as userState, so no caller object is tied to this call and
            ' CancelAsync cannot single it out.
            Me.retrieveLicenseServerCommandSetAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Each outstanding asynchronous call needs its own userState when one is given, since that
        ''' object is the key that identifies and cancels the call.
        ''' </summary>
        Public Overloads Sub retrieveLicenseServerCommandSetAsync(ByVal userState As Object)
            ' The callback delegate is created once, on first use, and reused for every later call
            ' of this operation.
            If (Me.retrieveLicenseServerCommandSetOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance, so completions go to this proxy's own handler
                ' and events.
                Me.retrieveLicenseServerCommandSetOperationCompleted = AddressOf Me.OnretrieveLicenseServerCommandSetOperationCompleted
            End If
            ' InvokeAsync captures the current synchronization context, so a call started on the
            ' Windows Forms UI thread gets its completion raised back on that thread. A server
            ' fault or transport failure is reported through the Error property of the event
            ' arguments rather than thrown here.
            Me.InvokeAsync("retrieveLicenseServerCommandSet", New Object(-1) {}, Me.retrieveLicenseServerCommandSetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class posts this callback with its InvokeCompletedEventArgs. The parameter is
        ''' typed Object because SendOrPostCallback takes a single Object.
        ''' </summary>
        Private Sub OnretrieveLicenseServerCommandSetOperationCompleted(ByVal arg As Object)
            ' The event's backing field is Nothing when no handler is attached. In that case the
            ' result is discarded without a cast or allocation.
            If (Not (Me.retrieveLicenseServerCommandSetCompletedEvent) Is Nothing) Then
                ' The cast succeeds because InvokeAsync hands this callback an
                ' InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, the whole array of response parts, goes into the event arguments
                ' unchanged. The byte array sits at index 0, as in the synchronous call.
                RaiseEvent retrieveLicenseServerCommandSetCompleted(Me, New retrieveLicenseServerCommandSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The MessageName retrieveLicenseServerCommandSet1 is the local key that Invoke uses. On
        ''' the wire the call is the retrieveLicenseServerCommandSet2 element and SOAPAction, so the
        ''' 1 and 2 suffixes must not be aligned.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="retrieveLicenseServerCommandSet1"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/retrieveLicenseServerCommandSet2", RequestElementName:="retrieveLicenseServerCommandSet2", RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseElementName:="retrieveLicenseServerCommandSet2Response", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function retrieveLicenseServerCommandSet(ByVal sku As String) As <System.Xml.Serialization.XmlElementAttribute("retrieveLicenseServerCommandSet2Result", DataType:="base64Binary")> Byte()
            ' This string must match the MessageName above. Using retrieveLicenseServerCommandSet
            ' here would select the parameterless method instead.
            Dim results() As Object = Me.Invoke("retrieveLicenseServerCommandSet1", New Object() {sku})
            ' Index 0 holds the bytes read from the retrieveLicenseServerCommandSet2Result element
            ' named on the return value. Base64 text of 4 characters decodes to 3 bytes.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' This is a convenience overload without userState.
        ''' </summary>
        Public Overloads Sub retrieveLicenseServerCommandSet1Async(ByVal sku As String)
            ' It forwards with Nothing as state, so this call has no object to cancel by.
            Me.retrieveLicenseServerCommandSet1Async(sku, Nothing)
        End Sub
        
        ''' <summary>
        ''' The asynchronous path uses the same key, retrieveLicenseServerCommandSet1, as the
        ''' synchronous overload's MessageName, so both reach the same server operation.
        ''' </summary>
        Public Overloads Sub retrieveLicenseServerCommandSet1Async(ByVal sku As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call of this overload only.
            If (Me.retrieveLicenseServerCommandSet1OperationCompleted Is Nothing) Then
                ' The delegate points at the sku overload's own completion handler.
                Me.retrieveLicenseServerCommandSet1OperationCompleted = AddressOf Me.OnretrieveLicenseServerCommandSet1OperationCompleted
            End If
            ' The one-element array carries sku as the only child of the request element.
            Me.InvokeAsync("retrieveLicenseServerCommandSet1", New Object() {sku}, Me.retrieveLicenseServerCommandSet1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Like the other completion handlers, this one casts arg to InvokeCompletedEventArgs and
        ''' copies Results, Error, Cancelled and UserState into the operation's own event arguments.
        ''' </summary>
        Private Sub OnretrieveLicenseServerCommandSet1OperationCompleted(ByVal arg As Object)
            ' With no handler attached the completion is dropped, and the bytes in Results are
            ' never read.
            If (Not (Me.retrieveLicenseServerCommandSet1CompletedEvent) Is Nothing) Then
                ' The cast is the same as in the parameterless overload's handler.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler builds the sku overload's own event arguments from the four values
                ' of the base completion.
                RaiseEvent retrieveLicenseServerCommandSet1Completed(Me, New retrieveLicenseServerCommandSet1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAPAction and request element both use retrieveDemoCommandSet, because no rename is
        ''' given in the attribute.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/retrieveDemoCommandSet",  _
         RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function retrieveDemoCommandSet(ByVal sku As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The single sku value becomes the only child of the wrapped request element.
            Dim results() As Object = Me.Invoke("retrieveDemoCommandSet", New Object() {sku})
            ' The base64 response is returned as a byte array, and nothing is checked or unpacked
            ' here.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub retrieveDemoCommandSetAsync(ByVal sku As String)
            ' It forwards with Nothing as the state object.
            Me.retrieveDemoCommandSetAsync(sku, Nothing)
        End Sub
        
        ''' <summary>
        ''' Two of these calls pending at once each need a distinct userState.
        ''' </summary>
        Public Overloads Sub retrieveDemoCommandSetAsync(ByVal sku As String, ByVal userState As Object)
            ' The delegate is created lazily and reused afterwards.
            If (Me.retrieveDemoCommandSetOperationCompleted Is Nothing) Then
                ' It binds OnretrieveDemoCommandSetOperationCompleted on this instance.
                Me.retrieveDemoCommandSetOperationCompleted = AddressOf Me.OnretrieveDemoCommandSetOperationCompleted
            End If
            ' The key retrieveDemoCommandSet must match the synchronous method's name.
            Me.InvokeAsync("retrieveDemoCommandSet", New Object() {sku}, Me.retrieveDemoCommandSetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs when a demo request finishes, fails or is cancelled.
        ''' </summary>
        Private Sub OnretrieveDemoCommandSetOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when no handler is attached.
            If (Not (Me.retrieveDemoCommandSetCompletedEvent) Is Nothing) Then
                ' The base arguments are cast before their four values are copied.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments receive the response array, the error, the cancel flag and
                ' the caller's state.
                RaiseEvent retrieveDemoCommandSetCompleted(Me, New retrieveDemoCommandSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This maps plainly to the retrieveCommandSet operation with a wrapped literal body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/retrieveCommandSet",  _
         RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function retrieveCommandSet(ByVal userName As String, ByVal password As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal uniqueKey() As Byte, ByVal sku As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The argument array is matched to the method's parameters by position, so its order
            ' must follow the signature. Here uniqueKey comes before sku, whereas
            ' UpdateLastUsedTime and RetrieveCommandSetLicenseFile put sku first.
            Dim results() As Object = Me.Invoke("retrieveCommandSet", New Object() {userName, password, uniqueKey, sku})
            ' The command set comes back as decoded bytes from the base64 response element.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub retrieveCommandSetAsync(ByVal userName As String, ByVal password As String, ByVal uniqueKey() As Byte, ByVal sku As String)
            ' Argument order is kept when forwarding, with Nothing appended as the state.
            Me.retrieveCommandSetAsync(userName, password, uniqueKey, sku, Nothing)
        End Sub
        
        ''' <summary>
        ''' The asynchronous array has the same order as the synchronous one: userName, password,
        ''' uniqueKey, sku.
        ''' </summary>
        Public Overloads Sub retrieveCommandSetAsync(ByVal userName As String, ByVal password As String, ByVal uniqueKey() As Byte, ByVal sku As String, ByVal userState As Object)
            ' The delegate is created once, on the first asynchronous call.
            If (Me.retrieveCommandSetOperationCompleted Is Nothing) Then
                ' It binds the retrieveCommandSet completion handler.
                Me.retrieveCommandSetOperationCompleted = AddressOf Me.OnretrieveCommandSetOperationCompleted
            End If
            ' The position of each value must match the synchronous signature, or the server
            ' receives the values in the wrong elements.
            Me.InvokeAsync("retrieveCommandSet", New Object() {userName, password, uniqueKey, sku}, Me.retrieveCommandSetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This forwards the retrieveCommandSet completion to its event.
        ''' </summary>
        Private Sub OnretrieveCommandSetOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached.
            If (Not (Me.retrieveCommandSetCompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments are built from the four base values.
                RaiseEvent retrieveCommandSetCompleted(Me, New retrieveCommandSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This maps plainly to the UpdateLastUsedTime operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/UpdateLastUsedTime",  _
         RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateLastUsedTime(ByVal username As String, ByVal password As String, ByVal sku As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal uniqueKey() As Byte) As Boolean
            ' Here sku comes before uniqueKey, the reverse of retrieveCommandSet and
            ' isAuthorizedForContent.
            Dim results() As Object = Me.Invoke("UpdateLastUsedTime", New Object() {username, password, sku, uniqueKey})
            ' The boxed response value is converted to Boolean. A value of another type throws
            ' InvalidCastException.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub UpdateLastUsedTimeAsync(ByVal username As String, ByVal password As String, ByVal sku As String, ByVal uniqueKey() As Byte)
            ' It forwards with Nothing as the state.
            Me.UpdateLastUsedTimeAsync(username, password, sku, uniqueKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' The order is username, password, sku, uniqueKey, matching the synchronous call.
        ''' </summary>
        Public Overloads Sub UpdateLastUsedTimeAsync(ByVal username As String, ByVal password As String, ByVal sku As String, ByVal uniqueKey() As Byte, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.UpdateLastUsedTimeOperationCompleted Is Nothing) Then
                ' It binds the UpdateLastUsedTime completion handler.
                Me.UpdateLastUsedTimeOperationCompleted = AddressOf Me.OnUpdateLastUsedTimeOperationCompleted
            End If
            ' The four values must stay in signature order.
            Me.InvokeAsync("UpdateLastUsedTime", New Object() {username, password, sku, uniqueKey}, Me.UpdateLastUsedTimeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises UpdateLastUsedTimeCompleted with the boxed Boolean result.
        ''' </summary>
        Private Sub OnUpdateLastUsedTimeOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without a handler.
            If (Not (Me.UpdateLastUsedTimeCompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four base values are copied into the operation's own arguments.
                RaiseEvent UpdateLastUsedTimeCompleted(Me, New UpdateLastUsedTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This overload keeps the plain RetrieveCommandSetLicenseFile name on the wire and as the
        ''' Invoke key.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/RetrieveCommandSetLicenseFile",  _
         RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RetrieveCommandSetLicenseFile(ByVal userName As String, ByVal password As String, ByVal sku As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal uniqueKey() As Byte, ByVal commandSetDateTimeCreated As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The five values go in signature order, ending with commandSetDateTimeCreated. That
            ' date is passed as a string, and this class does no formatting.
            Dim results() As Object = Me.Invoke("RetrieveCommandSetLicenseFile", New Object() {userName, password, sku, uniqueKey, commandSetDateTimeCreated})
            ' The license file comes back as decoded bytes.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub RetrieveCommandSetLicenseFileAsync(ByVal userName As String, ByVal password As String, ByVal sku As String, ByVal uniqueKey() As Byte, ByVal commandSetDateTimeCreated As String)
            ' It forwards the five values with Nothing as the state.
            Me.RetrieveCommandSetLicenseFileAsync(userName, password, sku, uniqueKey, commandSetDateTimeCreated, Nothing)
        End Sub
        
        ''' <summary>
        ''' The key and argument order are the same as the synchronous five-argument call.
        ''' </summary>
        Public Overloads Sub RetrieveCommandSetLicenseFileAsync(ByVal userName As String, ByVal password As String, ByVal sku As String, ByVal uniqueKey() As Byte, ByVal commandSetDateTimeCreated As String, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.RetrieveCommandSetLicenseFileOperationCompleted Is Nothing) Then
                ' It binds the five-argument completion handler.
                Me.RetrieveCommandSetLicenseFileOperationCompleted = AddressOf Me.OnRetrieveCommandSetLicenseFileOperationCompleted
            End If
            ' The call carries five values and no expirationDate, which routes it to the plain
            ' server operation.
            Me.InvokeAsync("RetrieveCommandSetLicenseFile", New Object() {userName, password, sku, uniqueKey, commandSetDateTimeCreated}, Me.RetrieveCommandSetLicenseFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises RetrieveCommandSetLicenseFileCompleted.
        ''' </summary>
        Private Sub OnRetrieveCommandSetLicenseFileOperationCompleted(ByVal arg As Object)
            ' The completion is skipped when no handler is attached.
            If (Not (Me.RetrieveCommandSetLicenseFileCompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments are built from the base completion.
                RaiseEvent RetrieveCommandSetLicenseFileCompleted(Me, New RetrieveCommandSetLicenseFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' MessageName RetrieveCommandSetLicenseFile1 is the key for Invoke, while the server sees
        ''' RetrieveCommandSetLicenseFile2. The extra expirationDate argument is what tells the two
        ''' overloads apart.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="RetrieveCommandSetLicenseFile1"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/RetrieveCommandSetLicenseFile2", RequestElementName:="RetrieveCommandSetLicenseFile2", RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseElementName:="RetrieveCommandSetLicenseFile2Response", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RetrieveCommandSetLicenseFile(ByVal userName As String, ByVal password As String, ByVal sku As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal uniqueKey() As Byte, ByVal commandSetDateTimeCreated As String, ByVal expirationDate As String) As <System.Xml.Serialization.XmlElementAttribute("RetrieveCommandSetLicenseFile2Result", DataType:="base64Binary")> Byte()
            ' The six values go in signature order, with expirationDate last, under the key
            ' RetrieveCommandSetLicenseFile1.
            Dim results() As Object = Me.Invoke("RetrieveCommandSetLicenseFile1", New Object() {userName, password, sku, uniqueKey, commandSetDateTimeCreated, expirationDate})
            ' The bytes come from the RetrieveCommandSetLicenseFile2Result element.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub RetrieveCommandSetLicenseFile1Async(ByVal userName As String, ByVal password As String, ByVal sku As String, ByVal uniqueKey() As Byte, ByVal commandSetDateTimeCreated As String, ByVal expirationDate As String)
            ' It forwards the six values with Nothing as the state.
            Me.RetrieveCommandSetLicenseFile1Async(userName, password, sku, uniqueKey, commandSetDateTimeCreated, expirationDate, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Invoke key here must stay RetrieveCommandSetLicenseFile1 to match the MessageName.
        ''' </summary>
        Public Overloads Sub RetrieveCommandSetLicenseFile1Async(ByVal userName As String, ByVal password As String, ByVal sku As String, ByVal uniqueKey() As Byte, ByVal commandSetDateTimeCreated As String, ByVal expirationDate As String, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.RetrieveCommandSetLicenseFile1OperationCompleted Is Nothing) Then
                ' It binds the six-argument completion handler.
                Me.RetrieveCommandSetLicenseFile1OperationCompleted = AddressOf Me.OnRetrieveCommandSetLicenseFile1OperationCompleted
            End If
            ' The order is the same as the synchronous six-argument call.
            Me.InvokeAsync("RetrieveCommandSetLicenseFile1", New Object() {userName, password, sku, uniqueKey, commandSetDateTimeCreated, expirationDate}, Me.RetrieveCommandSetLicenseFile1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises RetrieveCommandSetLicenseFile1Completed.
        ''' </summary>
        Private Sub OnRetrieveCommandSetLicenseFile1OperationCompleted(ByVal arg As Object)
            ' Nothing is raised without a handler.
            If (Not (Me.RetrieveCommandSetLicenseFile1CompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments are built from the four base values.
                RaiseEvent RetrieveCommandSetLicenseFile1Completed(Me, New RetrieveCommandSetLicenseFile1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This maps plainly to RetrieveVersionXmlFile. Its argument list has activationKey in
        ''' place of sku.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/RetrieveVersionXmlFile",  _
         RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RetrieveVersionXmlFile(ByVal userName As String, ByVal password As String, ByVal activationKey As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal uniqueKey() As Byte) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The order is userName, password, activationKey, uniqueKey.
            Dim results() As Object = Me.Invoke("RetrieveVersionXmlFile", New Object() {userName, password, activationKey, uniqueKey})
            ' The version data is returned as raw decoded bytes, and it is not parsed here.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub RetrieveVersionXmlFileAsync(ByVal userName As String, ByVal password As String, ByVal activationKey As String, ByVal uniqueKey() As Byte)
            ' It forwards with Nothing as the state.
            Me.RetrieveVersionXmlFileAsync(userName, password, activationKey, uniqueKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' The key and order match the synchronous call.
        ''' </summary>
        Public Overloads Sub RetrieveVersionXmlFileAsync(ByVal userName As String, ByVal password As String, ByVal activationKey As String, ByVal uniqueKey() As Byte, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.RetrieveVersionXmlFileOperationCompleted Is Nothing) Then
                ' It binds the version file completion handler.
                Me.RetrieveVersionXmlFileOperationCompleted = AddressOf Me.OnRetrieveVersionXmlFileOperationCompleted
            End If
            ' The four values must stay in signature order.
            Me.InvokeAsync("RetrieveVersionXmlFile", New Object() {userName, password, activationKey, uniqueKey}, Me.RetrieveVersionXmlFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises RetrieveVersionXmlFileCompleted.
        ''' </summary>
        Private Sub OnRetrieveVersionXmlFileOperationCompleted(ByVal arg As Object)
            ' The completion is dropped without a handler.
            If (Not (Me.RetrieveVersionXmlFileCompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four base values are copied into the event arguments.
                RaiseEvent RetrieveVersionXmlFileCompleted(Me, New RetrieveVersionXmlFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This maps plainly to RetrieveTimedLicenseFile.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/RetrieveTimedLicenseFile",  _
         RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RetrieveTimedLicenseFile(ByVal userName As String, ByVal password As String, ByVal sku As String, ByVal activationKey As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal uniqueKey() As Byte) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The order is userName, password, sku, activationKey, uniqueKey. Both sku and
            ' activationKey are sent here.
            Dim results() As Object = Me.Invoke("RetrieveTimedLicenseFile", New Object() {userName, password, sku, activationKey, uniqueKey})
            ' The license is returned as decoded bytes.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub RetrieveTimedLicenseFileAsync(ByVal userName As String, ByVal password As String, ByVal sku As String, ByVal activationKey As String, ByVal uniqueKey() As Byte)
            ' It forwards with Nothing as the state.
            Me.RetrieveTimedLicenseFileAsync(userName, password, sku, activationKey, uniqueKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' The key and order match the synchronous call.
        ''' </summary>
        Public Overloads Sub RetrieveTimedLicenseFileAsync(ByVal userName As String, ByVal password As String, ByVal sku As String, ByVal activationKey As String, ByVal uniqueKey() As Byte, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.RetrieveTimedLicenseFileOperationCompleted Is Nothing) Then
                ' It binds the timed license completion handler.
                Me.RetrieveTimedLicenseFileOperationCompleted = AddressOf Me.OnRetrieveTimedLicenseFileOperationCompleted
            End If
            ' The five values must stay in signature order.
            Me.InvokeAsync("RetrieveTimedLicenseFile", New Object() {userName, password, sku, activationKey, uniqueKey}, Me.RetrieveTimedLicenseFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises RetrieveTimedLicenseFileCompleted.
        ''' </summary>
        Private Sub OnRetrieveTimedLicenseFileOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without a handler.
            If (Not (Me.RetrieveTimedLicenseFileCompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments are built from the base completion.
                RaiseEvent RetrieveTimedLicenseFileCompleted(Me, New RetrieveTimedLicenseFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This overload has no sku, yet on the wire it is the activateProductNonBEE_2 operation.
        ''' The overload with sku below is sent as plain activateProductNonBEE. The two mappings
        ''' cross over, so swapping attributes between them would call the wrong server operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/activateProductNonBEE_2", RequestElementName:="activateProductNonBEE_2", RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseElementName:="activateProductNonBEE_2Response", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function activateProductNonBEE(ByVal userName As String, ByVal userPass As String, ByVal activationKey As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal uniqueKey() As Byte) As <System.Xml.Serialization.XmlElementAttribute("activateProductNonBEE_2Result")> ActivationResponse
            ' The name passed to Invoke must equal this method's own .NET name. The attribute
            ' above, not this string, decides the SOAP element.
            Dim results() As Object = Me.Invoke("activateProductNonBEE", New Object() {userName, userPass, activationKey, uniqueKey})
            ' The result is the ActivationResponse that the serializer built from the
            ' activateProductNonBEE_2Result element.
            Return CType(results(0),ActivationResponse)
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub activateProductNonBEEAsync(ByVal userName As String, ByVal userPass As String, ByVal activationKey As String, ByVal uniqueKey() As Byte)
            ' It forwards with Nothing as the state.
            Me.activateProductNonBEEAsync(userName, userPass, activationKey, uniqueKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' This uses the key activateProductNonBEE, as the synchronous overload without sku does.
        ''' </summary>
        Public Overloads Sub activateProductNonBEEAsync(ByVal userName As String, ByVal userPass As String, ByVal activationKey As String, ByVal uniqueKey() As Byte, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.activateProductNonBEEOperationCompleted Is Nothing) Then
                ' It binds the completion handler for the overload without sku.
                Me.activateProductNonBEEOperationCompleted = AddressOf Me.OnactivateProductNonBEEOperationCompleted
            End If
            ' The four values carry no sku, which matches the activateProductNonBEE_2 mapping.
            Me.InvokeAsync("activateProductNonBEE", New Object() {userName, userPass, activationKey, uniqueKey}, Me.activateProductNonBEEOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises activateProductNonBEECompleted.
        ''' </summary>
        Private Sub OnactivateProductNonBEEOperationCompleted(ByVal arg As Object)
            ' The completion is skipped without a handler.
            If (Not (Me.activateProductNonBEECompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments are built from the four base values.
                RaiseEvent activateProductNonBEECompleted(Me, New activateProductNonBEECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' MessageName gives this overload a distinct name, activateProductNonBEE1, which is the
        ''' string Invoke and InvokeAsync must use. The request element and SOAPAction still name
        ''' the server's activateProductNonBEE operation.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="activateProductNonBEE1"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/activateProductNonBEE", RequestElementName:="activateProductNonBEE", RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseElementName:="activateProductNonBEEResponse", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function activateProductNonBEE(ByVal userName As String, ByVal userPass As String, ByVal activationKey As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal uniqueKey() As Byte, ByVal sku As String) As <System.Xml.Serialization.XmlElementAttribute("activateProductNonBEEResult")> ActivationResponse
            ' The key activateProductNonBEE1 selects this overload, and sku goes last after
            ' uniqueKey.
            Dim results() As Object = Me.Invoke("activateProductNonBEE1", New Object() {userName, userPass, activationKey, uniqueKey, sku})
            ' The ActivationResponse is read from the activateProductNonBEEResult element.
            Return CType(results(0),ActivationResponse)
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub activateProductNonBEE1Async(ByVal userName As String, ByVal userPass As String, ByVal activationKey As String, ByVal uniqueKey() As Byte, ByVal sku As String)
            ' It forwards with Nothing as the state.
            Me.activateProductNonBEE1Async(userName, userPass, activationKey, uniqueKey, sku, Nothing)
        End Sub
        
        ''' <summary>
        ''' The key must be activateProductNonBEE1 to reach the overload with sku.
        ''' </summary>
        Public Overloads Sub activateProductNonBEE1Async(ByVal userName As String, ByVal userPass As String, ByVal activationKey As String, ByVal uniqueKey() As Byte, ByVal sku As String, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.activateProductNonBEE1OperationCompleted Is Nothing) Then
                ' It binds the completion handler for the overload with sku.
                Me.activateProductNonBEE1OperationCompleted = AddressOf Me.OnactivateProductNonBEE1OperationCompleted
            End If
            ' The five values must stay in signature order.
            Me.InvokeAsync("activateProductNonBEE1", New Object() {userName, userPass, activationKey, uniqueKey, sku}, Me.activateProductNonBEE1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises activateProductNonBEE1Completed.
        ''' </summary>
        Private Sub OnactivateProductNonBEE1OperationCompleted(ByVal arg As Object)
            ' Nothing is raised without a handler.
            If (Not (Me.activateProductNonBEE1CompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments are built from the base completion.
                RaiseEvent activateProductNonBEE1Completed(Me, New activateProductNonBEE1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This maps plainly to isAuthorizedForContent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/isAuthorizedForContent",  _
         RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function isAuthorizedForContent(ByVal username As String, ByVal password As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal uniqueKey() As Byte, ByVal sku As String) As Boolean
            ' The order is username, password, uniqueKey, sku.
            Dim results() As Object = Me.Invoke("isAuthorizedForContent", New Object() {username, password, uniqueKey, sku})
            ' With Option Strict Off, CType converts the boxed response value to Boolean at run
            ' time. A value of another type throws InvalidCastException here.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub isAuthorizedForContentAsync(ByVal username As String, ByVal password As String, ByVal uniqueKey() As Byte, ByVal sku As String)
            ' It forwards with Nothing as the state.
            Me.isAuthorizedForContentAsync(username, password, uniqueKey, sku, Nothing)
        End Sub
        
        ''' <summary>
        ''' The key and order match the synchronous call.
        ''' </summary>
        Public Overloads Sub isAuthorizedForContentAsync(ByVal username As String, ByVal password As String, ByVal uniqueKey() As Byte, ByVal sku As String, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.isAuthorizedForContentOperationCompleted Is Nothing) Then
                ' It binds the Boolean authorization completion handler.
                Me.isAuthorizedForContentOperationCompleted = AddressOf Me.OnisAuthorizedForContentOperationCompleted
            End If
            ' The four values must stay in signature order.
            Me.InvokeAsync("isAuthorizedForContent", New Object() {username, password, uniqueKey, sku}, Me.isAuthorizedForContentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises isAuthorizedForContentCompleted.
        ''' </summary>
        Private Sub OnisAuthorizedForContentOperationCompleted(ByVal arg As Object)
            ' The completion is dropped without a handler.
            If (Not (Me.isAuthorizedForContentCompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The boxed Boolean is passed along inside Results.
                RaiseEvent isAuthorizedForContentCompleted(Me, New isAuthorizedForContentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request goes to a separate operation, isAuthorizedForContent2, with the same
        ''' argument list as the Boolean check.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/isAuthorizedForContent2",  _
         RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function isAuthorizedForContent2(ByVal username As String, ByVal password As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal uniqueKey() As Byte, ByVal sku As String) As Integer
            ' The argument order is the same as isAuthorizedForContent.
            Dim results() As Object = Me.Invoke("isAuthorizedForContent2", New Object() {username, password, uniqueKey, sku})
            ' This variant returns an Integer instead of the Boolean of isAuthorizedForContent.
            ' The values are passed through unchanged, with no mapping in this class.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub isAuthorizedForContent2Async(ByVal username As String, ByVal password As String, ByVal uniqueKey() As Byte, ByVal sku As String)
            ' It forwards with Nothing as the state.
            Me.isAuthorizedForContent2Async(username, password, uniqueKey, sku, Nothing)
        End Sub
        
        ''' <summary>
        ''' The key and order match the synchronous call.
        ''' </summary>
        Public Overloads Sub isAuthorizedForContent2Async(ByVal username As String, ByVal password As String, ByVal uniqueKey() As Byte, ByVal sku As String, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.isAuthorizedForContent2OperationCompleted Is Nothing) Then
                ' It binds the Integer authorization completion handler.
                Me.isAuthorizedForContent2OperationCompleted = AddressOf Me.OnisAuthorizedForContent2OperationCompleted
            End If
            ' The four values must stay in signature order.
            Me.InvokeAsync("isAuthorizedForContent2", New Object() {username, password, uniqueKey, sku}, Me.isAuthorizedForContent2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises isAuthorizedForContent2Completed.
        ''' </summary>
        Private Sub OnisAuthorizedForContent2OperationCompleted(ByVal arg As Object)
            ' Nothing is raised without a handler.
            If (Not (Me.isAuthorizedForContent2CompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The boxed Integer is passed along inside Results.
                RaiseEvent isAuthorizedForContent2Completed(Me, New isAuthorizedForContent2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This maps plainly to getCommandDatabaseHash with no parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/getCommandDatabaseHash",  _
         RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCommandDatabaseHash() As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The call sends an empty wrapped request element.
            Dim results() As Object = Me.Invoke("getCommandDatabaseHash", New Object(-1) {})
            ' The hash comes back as decoded bytes, and nothing here compares it with anything.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState, so the call cannot be singled out for
        ''' cancellation.
        ''' </summary>
        Public Overloads Sub getCommandDatabaseHashAsync()
            Me.getCommandDatabaseHashAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The state given here is the only handle for cancelling this call.
        ''' </summary>
        Public Overloads Sub getCommandDatabaseHashAsync(ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.getCommandDatabaseHashOperationCompleted Is Nothing) Then
                ' It binds the parameterless hash completion handler.
                Me.getCommandDatabaseHashOperationCompleted = AddressOf Me.OngetCommandDatabaseHashOperationCompleted
            End If
            ' The call sends an empty argument array under the plain key.
            Me.InvokeAsync("getCommandDatabaseHash", New Object(-1) {}, Me.getCommandDatabaseHashOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises getCommandDatabaseHashCompleted.
        ''' </summary>
        Private Sub OngetCommandDatabaseHashOperationCompleted(ByVal arg As Object)
            ' The completion is skipped without a handler.
            If (Not (Me.getCommandDatabaseHashCompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments are built from the base completion.
                RaiseEvent getCommandDatabaseHashCompleted(Me, New getCommandDatabaseHashCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The MessageName getCommandDatabaseHash1 is what Invoke uses, and the request goes out as
        ''' getCommandDatabaseHash2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/getCommandDatabaseHash2", RequestElementName:="getCommandDatabaseHash2", RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseElementName:="getCommandDatabaseHash2Response", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getCommandDatabaseHash1")>  _
        Public Function getCommandDatabaseHash(ByVal sku As String) As <System.Xml.Serialization.XmlElementAttribute("getCommandDatabaseHash2Result", DataType:="base64Binary")> Byte()
            ' The single sku value is sent under the key getCommandDatabaseHash1.
            Dim results() As Object = Me.Invoke("getCommandDatabaseHash1", New Object() {sku})
            ' The bytes come from the getCommandDatabaseHash2Result element.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub getCommandDatabaseHash1Async(ByVal sku As String)
            ' It forwards with Nothing as the state.
            Me.getCommandDatabaseHash1Async(sku, Nothing)
        End Sub
        
        ''' <summary>
        ''' The key getCommandDatabaseHash1 matches the synchronous MessageName.
        ''' </summary>
        Public Overloads Sub getCommandDatabaseHash1Async(ByVal sku As String, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.getCommandDatabaseHash1OperationCompleted Is Nothing) Then
                ' It binds the completion handler for the sku hash call.
                Me.getCommandDatabaseHash1OperationCompleted = AddressOf Me.OngetCommandDatabaseHash1OperationCompleted
            End If
            ' The one-element array carries sku.
            Me.InvokeAsync("getCommandDatabaseHash1", New Object() {sku}, Me.getCommandDatabaseHash1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises getCommandDatabaseHash1Completed.
        ''' </summary>
        Private Sub OngetCommandDatabaseHash1OperationCompleted(ByVal arg As Object)
            ' Nothing is raised without a handler.
            If (Not (Me.getCommandDatabaseHash1CompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments are built from the base completion.
                RaiseEvent getCommandDatabaseHash1Completed(Me, New getCommandDatabaseHash1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This maps plainly to getAssemblyVersion with no parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/getAssemblyVersion",  _
         RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAssemblyVersion() As String
            ' The call sends an empty wrapped request element.
            Dim results() As Object = Me.Invoke("getAssemblyVersion", New Object(-1) {})
            ' The result is returned as the server's text, and no version parsing happens here.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub getAssemblyVersionAsync()
            ' It forwards with Nothing as the state.
            Me.getAssemblyVersionAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The key matches the synchronous method name.
        ''' </summary>
        Public Overloads Sub getAssemblyVersionAsync(ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.getAssemblyVersionOperationCompleted Is Nothing) Then
                ' It binds the parameterless version completion handler.
                Me.getAssemblyVersionOperationCompleted = AddressOf Me.OngetAssemblyVersionOperationCompleted
            End If
            ' The call sends an empty argument array.
            Me.InvokeAsync("getAssemblyVersion", New Object(-1) {}, Me.getAssemblyVersionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises getAssemblyVersionCompleted.
        ''' </summary>
        Private Sub OngetAssemblyVersionOperationCompleted(ByVal arg As Object)
            ' The completion is dropped without a handler.
            If (Not (Me.getAssemblyVersionCompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String result is passed along inside Results.
                RaiseEvent getAssemblyVersionCompleted(Me, New getAssemblyVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The MessageName getAssemblyVersion1 is what Invoke uses, and the request goes out as
        ''' getAssemblyVersion2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/getAssemblyVersion2", RequestElementName:="getAssemblyVersion2", RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseElementName:="getAssemblyVersion2Response", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getAssemblyVersion1")>  _
        Public Function getAssemblyVersion(ByVal sku As String) As <System.Xml.Serialization.XmlElementAttribute("getAssemblyVersion2Result")> String
            ' The single sku value is sent under the key getAssemblyVersion1.
            Dim results() As Object = Me.Invoke("getAssemblyVersion1", New Object() {sku})
            ' The text is read from the getAssemblyVersion2Result element.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub getAssemblyVersion1Async(ByVal sku As String)
            ' It forwards with Nothing as the state.
            Me.getAssemblyVersion1Async(sku, Nothing)
        End Sub
        
        ''' <summary>
        ''' The key getAssemblyVersion1 matches the synchronous MessageName.
        ''' </summary>
        Public Overloads Sub getAssemblyVersion1Async(ByVal sku As String, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.getAssemblyVersion1OperationCompleted Is Nothing) Then
                ' It binds the completion handler for the sku version call.
                Me.getAssemblyVersion1OperationCompleted = AddressOf Me.OngetAssemblyVersion1OperationCompleted
            End If
            ' The one-element array carries sku.
            Me.InvokeAsync("getAssemblyVersion1", New Object() {sku}, Me.getAssemblyVersion1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises getAssemblyVersion1Completed.
        ''' </summary>
        Private Sub OngetAssemblyVersion1OperationCompleted(ByVal arg As Object)
            ' Nothing is raised without a handler.
            If (Not (Me.getAssemblyVersion1CompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments are built from the base completion.
                RaiseEvent getAssemblyVersion1Completed(Me, New getAssemblyVersion1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This maps plainly to customerPurchasedProduct.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Selnero.TE.Services/NetsimAccess/customerPurchasedProduct",  _
         RequestNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", ResponseNamespace:="http://tempuri.org/Selnero.TE.Services/NetsimAccess", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function customerPurchasedProduct(ByVal productID As String, ByVal userName As String, ByVal password As String) As Integer
            ' productID is first, ahead of the credentials, unlike every other call in this class.
            Dim results() As Object = Me.Invoke("customerPurchasedProduct", New Object() {productID, userName, password})
            ' The boxed Integer is unboxed unchanged, and its meaning is left to the caller.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' This overload has no userState.
        ''' </summary>
        Public Overloads Sub customerPurchasedProductAsync(ByVal productID As String, ByVal userName As String, ByVal password As String)
            ' It forwards with Nothing as the state, keeping productID first.
            Me.customerPurchasedProductAsync(productID, userName, password, Nothing)
        End Sub
        
        ''' <summary>
        ''' The key and order match the synchronous call.
        ''' </summary>
        Public Overloads Sub customerPurchasedProductAsync(ByVal productID As String, ByVal userName As String, ByVal password As String, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.customerPurchasedProductOperationCompleted Is Nothing) Then
                ' It binds the purchase check completion handler.
                Me.customerPurchasedProductOperationCompleted = AddressOf Me.OncustomerPurchasedProductOperationCompleted
            End If
            ' The order must stay productID, userName, password.
            Me.InvokeAsync("customerPurchasedProduct", New Object() {productID, userName, password}, Me.customerPurchasedProductOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This raises customerPurchasedProductCompleted.
        ''' </summary>
        Private Sub OncustomerPurchasedProductOperationCompleted(ByVal arg As Object)
            ' The completion is skipped without a handler.
            If (Not (Me.customerPurchasedProductCompletedEvent) Is Nothing) Then
                ' The base completion arguments are cast here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The boxed Integer is passed along inside Results.
                RaiseEvent customerPurchasedProductCompleted(Me, New customerPurchasedProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The base CancelAsync is Protected. This Public Shadows forwards to it so callers can
        ''' cancel a pending call by the userState they passed to an Async method. Calls started
        ''' through the overloads that pass Nothing give no state to cancel by.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' The same object reference is forwarded, and the base matches it against the state of
            ' the pending calls.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' An address counts as local only when its host name is localhost, compared without case,
        ''' and its port is 1024 or higher. The constructor and the Url setter both depend on this
        ''' answer.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing url returns false here, before New Uri is reached, since New Uri(Nothing)
            ' throws.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes New Uri throw UriFormatException, so the
            ' constructor and the Url setter throw too.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' For example, http with no port in the address yields Port 80, so even localhost
            ' fails this test. Port 1024 passes and port 1023 does not. LOCALHOST matches, but a
            ' numeric host does not, because only the name is compared.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Both the port and host tests passed.
                Return true
            End If
            ' Any other host, or a port below 1024, counts as not local.
            Return false
        End Function
    End Class
    
End Namespace
