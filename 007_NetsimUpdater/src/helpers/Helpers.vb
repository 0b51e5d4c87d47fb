' Exposes a SOAP web service as a client class. Each remote operation gets three parts: a blocking
' method that calls Invoke and casts the single returned value, a pair of Async overloads that
' start InvokeAsync, and a private callback that raises the operation's Completed event when the
' call ends. The constructor reads the endpoint address from application settings. The shadowed
' Url and UseDefaultCredentials properties share one flag, so Windows default credentials that
' were switched on automatically for a localhost endpoint are switched off again when the address
' moves elsewhere, unless a caller set them on purpose. Callback delegates are created on the
' first async call of each operation and then kept in per-operation fields. A pending async call
' can be cancelled by passing its userState to CancelAsync.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace helpers
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members. DesignerCategory "code"
    ''' opens the class in code view rather than on a designer surface. WebServiceBinding names the
    ''' SOAP binding, and its namespace is the same one every operation below uses for its request
    ''' and response elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="HelpersSoap", [Namespace]:="http://services.updater.example/StandAloneTestEngineServices/Helpers")>  _
    Public Class Helpers
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the callback handed to InvokeAsync for this operation. It stays Nothing until the
        ''' first async call, which binds it to the matching On...OperationCompleted method, and
        ''' every later call reuses that same delegate. The other SendOrPostCallback fields below
        ''' follow the same lazy pattern, one per operation.
        ''' </summary>
        Private getShoppingCartLinkForOldProductIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on first use by the six-argument getUpdateTestSOAPMessageSizeAsync overload and read
        ''' only there.
        ''' </summary>
        Private getUpdateTestSOAPMessageSizeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getUpdateCompressedTestSOAPMessageSizeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private isApplicationUpdateRequiredOperationCompleted As System.Threading.SendOrPostCallback
        
        Private isPlatformUpdateNeededOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRetrieveTestSOAPMessageSizeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRetrieveCompressedTestSOAPMessageSizeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getApplicationPackageSOAPMessageSizeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getNetsimx7ApplicationPackageSOAPMessageSizeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used by testProxySettingsAsync, whose request carries no parameters at all.
        ''' </summary>
        Private testProxySettingsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getApplicationUpdateErrorCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getApplicationUpdateErrorCodeAsIntegerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWhatsNewAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWhatsNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getApplicationUpdateSOAPMessageSizeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSupportFilesSOAPMessageSizeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getForumURLByVendorOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were turned on automatically by the constructor for
        ''' a localhost endpoint. The shadowed UseDefaultCredentials setter makes it True, and the
        ''' Url setter reads it to decide whether it may turn default credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Sets up the endpoint and decides, from the address alone, whether default credentials
        ''' start out switched on.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below. That setter's credential
            ' reset can only fire when the base already held a local address and the flag is
            ' False, so this assignment mainly stores the configured address.
            Me.Url = My.MySettings.Default.Updater_helpers_Helpers
            ' An address whose host is localhost and whose port is 1024 or above counts as local.
            ' For those, Windows default credentials are turned on without the caller asking.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed setter, which sets
                ' useDefaultCredentialsSetExplicitly to True as a side effect.
                Me.UseDefaultCredentials = true
                ' Must come after the line above, because it undoes the True the setter just
                ' stored, recording that the credentials were chosen automatically. Swapping the
                ' two lines would leave the flag True, and the Url setter would then never switch
                ' the credentials off.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the credentials stay at the base default and count as
                ' explicitly chosen, so a later change of Url never alters them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that every assignment first checks whether automatically enabled
        ''' default credentials must be dropped.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old address is local, no caller has set the
                ' credentials, and the new address is not local. Example: old host localhost on
                ' port 8080, flag False, new host remote on port 80 gives True, True, True, so
                ' default credentials are cleared. Moving from localhost port 8080 to localhost
                ' port 9090 keeps them. Each check builds a System.Uri, so text that is not a
                ' valid absolute URI throws here.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would mark the credentials as explicitly set.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The old address has to be examined before this assignment, which is why the
                ' check above reads MyBase.Url rather than value alone.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that a caller chose the value.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once True, the Url setter leaves the credentials alone for the rest of this
                ' instance's life. Only the constructor ever stores False here.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised once for each getShoppingCartLinkForOldProductIDAsync call that ends, whether it
        ''' succeeded, failed or was cancelled, with this instance as sender. Handlers must inspect
        ''' the error and cancelled values before using the result.
        ''' </summary>
        Public Event getShoppingCartLinkForOldProductIDCompleted As getShoppingCartLinkForOldProductIDCompletedEventHandler
        
        Public Event getUpdateTestSOAPMessageSizeCompleted As getUpdateTestSOAPMessageSizeCompletedEventHandler
        
        Public Event getUpdateCompressedTestSOAPMessageSizeCompleted As getUpdateCompressedTestSOAPMessageSizeCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnisApplicationUpdateRequiredOperationCompleted, and only if at least one
        ''' handler is attached at that moment.
        ''' </summary>
        Public Event isApplicationUpdateRequiredCompleted As isApplicationUpdateRequiredCompletedEventHandler
        
        Public Event isPlatformUpdateNeededCompleted As isPlatformUpdateNeededCompletedEventHandler
        
        Public Event getRetrieveTestSOAPMessageSizeCompleted As getRetrieveTestSOAPMessageSizeCompletedEventHandler
        
        Public Event getRetrieveCompressedTestSOAPMessageSizeCompleted As getRetrieveCompressedTestSOAPMessageSizeCompletedEventHandler
        
        Public Event getApplicationPackageSOAPMessageSizeCompleted As getApplicationPackageSOAPMessageSizeCompletedEventHandler
        
        Public Event getNetsimx7ApplicationPackageSOAPMessageSizeCompleted As getNetsimx7ApplicationPackageSOAPMessageSizeCompletedEventHandler
        
        ''' <summary>
        ''' Fires after testProxySettingsAsync finishes. The request it answers carries no
        ''' parameters.
        ''' </summary>
        Public Event testProxySettingsCompleted As testProxySettingsCompletedEventHandler
        
        Public Event getApplicationUpdateErrorCodeCompleted As getApplicationUpdateErrorCodeCompletedEventHandler
        
        Public Event getApplicationUpdateErrorCodeAsIntegerCompleted As getApplicationUpdateErrorCodeAsIntegerCompletedEventHandler
        
        ''' <summary>
        ''' getWhatsNewAll and getWhatsNew each have their own event, so a handler on one never sees
        ''' completions of the other.
        ''' </summary>
        Public Event getWhatsNewAllCompleted As getWhatsNewAllCompletedEventHandler
        
        Public Event getWhatsNewCompleted As getWhatsNewCompletedEventHandler
        
        Public Event getApplicationUpdateSOAPMessageSizeCompleted As getApplicationUpdateSOAPMessageSizeCompletedEventHandler
        
        Public Event getSupportFilesSOAPMessageSizeCompleted As getSupportFilesSOAPMessageSizeCompletedEventHandler
        
        Public Event getForumURLByVendorCompleted As getForumURLByVendorCompletedEventHandler
        
        ''' <summary>
        ''' The first argument is the SOAPAction sent with the request. Literal use with Wrapped
        ''' style makes the body a single element named after the operation, in the service
        ''' namespace, with one child per parameter in declaration order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getShoppingCartLinkForOldProductID", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getShoppingCartLinkForOldProductID(ByVal oldProductId As String) As String
            ' Invoke blocks until the response arrives and throws on a SOAP fault or a transport
            ' error. The name string must equal this method's own name, because the base class
            ' looks that name up on this class to find the attribute and parameter metadata.
            Dim results() As Object = Me.Invoke("getShoppingCartLinkForOldProductID", New Object() {oldProductId})
            ' The wrapped response holds a single return value, so the string is at index 0 of the
            ' results array.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that forwards Nothing as userState. Such calls cannot be told apart
        ''' from each other by their userState in the Completed handler.
        ''' </summary>
        Public Overloads Sub getShoppingCartLinkForOldProductIDAsync(ByVal oldProductId As String)
            Me.getShoppingCartLinkForOldProductIDAsync(oldProductId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request without blocking. The completion arrives later through the
        ''' getShoppingCartLinkForOldProductIDCompleted event.
        ''' </summary>
        Public Overloads Sub getShoppingCartLinkForOldProductIDAsync(ByVal oldProductId As String, ByVal userState As Object)
            ' Creates the callback delegate only on the first async call, then keeps it in the
            ' field for reuse.
            If (Me.getShoppingCartLinkForOldProductIDOperationCompleted Is Nothing) Then
                Me.getShoppingCartLinkForOldProductIDOperationCompleted = AddressOf Me.OngetShoppingCartLinkForOldProductIDOperationCompleted
            End If
            ' InvokeAsync returns at once. The base class tracks the call with an AsyncOperation
            ' created here and posts the callback through it, so a caller on a UI thread receives
            ' the completion on that thread.
            Me.InvokeAsync("getShoppingCartLinkForOldProductID", New Object() {oldProductId}, Me.getShoppingCartLinkForOldProductIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the untyped completion callback of the base class to this operation's typed
        ''' event.
        ''' </summary>
        Private Sub OngetShoppingCartLinkForOldProductIDOperationCompleted(ByVal arg As Object)
            ' Tests the hidden backing field that Visual Basic creates for the event. With no
            ' handler attached, the outcome, including any exception, is dropped without a trace.
            If (Not (Me.getShoppingCartLinkForOldProductIDCompletedEvent) Is Nothing) Then
                ' The base class passes an InvokeCompletedEventArgs here, carrying the raw results
                ' array, the exception if the call failed, and the cancelled flag.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies those values into the operation's own argument type. userState comes back
                ' as the same object the caller passed, which is how a handler tells overlapping
                ' calls apart.
                RaiseEvent getShoppingCartLinkForOldProductIDCompleted(Me, New getShoppingCartLinkForOldProductIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' keyToEncryptWith is marked base64Binary, so the byte array travels as base64 text inside
        ''' its XML element. The other four arguments are sent as plain strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getUpdateTestSOAPMessageSize", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getUpdateTestSOAPMessageSize(ByVal userName As String, ByVal password As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal keyToEncryptWith() As Byte, ByVal SKU As String, ByVal lastUpdate As String) As Long
            ' The object array must list the arguments in the same order as the method's
            ' parameters, because the base class pairs them by position with the parameter
            ' metadata.
            Dim results() As Object = Me.Invoke("getUpdateTestSOAPMessageSize", New Object() {userName, password, keyToEncryptWith, SKU, lastUpdate})
            ' The response element was already deserialized as a Long, matching the declared
            ' return type, so CType only unboxes it.
            Return CType(results(0),Long)
        End Function
        
        ''' <summary>
        ''' Forwards all five arguments unchanged and adds Nothing as the user state.
        ''' </summary>
        Public Overloads Sub getUpdateTestSOAPMessageSizeAsync(ByVal userName As String, ByVal password As String, ByVal keyToEncryptWith() As Byte, ByVal SKU As String, ByVal lastUpdate As String)
            Me.getUpdateTestSOAPMessageSizeAsync(userName, password, keyToEncryptWith, SKU, lastUpdate, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same five arguments as the blocking call, plus a userState that is passed back
        ''' in the Completed event and can be given to CancelAsync.
        ''' </summary>
        Public Overloads Sub getUpdateTestSOAPMessageSizeAsync(ByVal userName As String, ByVal password As String, ByVal keyToEncryptWith() As Byte, ByVal SKU As String, ByVal lastUpdate As String, ByVal userState As Object)
            If (Me.getUpdateTestSOAPMessageSizeOperationCompleted Is Nothing) Then
                Me.getUpdateTestSOAPMessageSizeOperationCompleted = AddressOf Me.OngetUpdateTestSOAPMessageSizeOperationCompleted
            End If
            ' The argument array here must stay in the same order as the one in the blocking
            ' method, or the request would carry the values under the wrong element names.
            Me.InvokeAsync("getUpdateTestSOAPMessageSize", New Object() {userName, password, keyToEncryptWith, SKU, lastUpdate}, Me.getUpdateTestSOAPMessageSizeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getUpdateTestSOAPMessageSizeCompleted, but only if someone has subscribed.
        ''' </summary>
        Private Sub OngetUpdateTestSOAPMessageSizeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getUpdateTestSOAPMessageSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getUpdateTestSOAPMessageSizeCompleted(Me, New getUpdateTestSOAPMessageSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same parameter list as getUpdateTestSOAPMessageSize. Only the SOAPAction and the
        ''' operation name differ, so any difference between the two results comes from the service
        ''' side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getUpdateCompressedTestSOAPMessageSize", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getUpdateCompressedTestSOAPMessageSize(ByVal userName As String, ByVal password As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal keyToEncryptWith() As Byte, ByVal SKU As String, ByVal lastUpdate As String) As Long
            ' Sends userName, password, keyToEncryptWith, SKU and lastUpdate in that order as the
            ' children of the wrapper element.
            Dim results() As Object = Me.Invoke("getUpdateCompressedTestSOAPMessageSize", New Object() {userName, password, keyToEncryptWith, SKU, lastUpdate})
            ' Unboxes the single Long the response carries.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub getUpdateCompressedTestSOAPMessageSizeAsync(ByVal userName As String, ByVal password As String, ByVal keyToEncryptWith() As Byte, ByVal SKU As String, ByVal lastUpdate As String)
            Me.getUpdateCompressedTestSOAPMessageSizeAsync(userName, password, keyToEncryptWith, SKU, lastUpdate, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each call reuses the delegate stored in
        ''' getUpdateCompressedTestSOAPMessageSizeOperationCompleted once that field has been set.
        ''' </summary>
        Public Overloads Sub getUpdateCompressedTestSOAPMessageSizeAsync(ByVal userName As String, ByVal password As String, ByVal keyToEncryptWith() As Byte, ByVal SKU As String, ByVal lastUpdate As String, ByVal userState As Object)
            If (Me.getUpdateCompressedTestSOAPMessageSizeOperationCompleted Is Nothing) Then
                Me.getUpdateCompressedTestSOAPMessageSizeOperationCompleted = AddressOf Me.OngetUpdateCompressedTestSOAPMessageSizeOperationCompleted
            End If
            ' The result reaches the caller only through
            ' getUpdateCompressedTestSOAPMessageSizeCompleted, never as a return value.
            Me.InvokeAsync("getUpdateCompressedTestSOAPMessageSize", New Object() {userName, password, keyToEncryptWith, SKU, lastUpdate}, Me.getUpdateCompressedTestSOAPMessageSizeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Casts the callback argument and raises the compressed-variant event with the original
        ''' userState.
        ''' </summary>
        Private Sub OngetUpdateCompressedTestSOAPMessageSizeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getUpdateCompressedTestSOAPMessageSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getUpdateCompressedTestSOAPMessageSizeCompleted(Me, New getUpdateCompressedTestSOAPMessageSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The single parameter u is a byte array, sent as base64 text under an element named u.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/isApplicationUpdateRequired", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function isApplicationUpdateRequired(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal u() As Byte) As Boolean
            ' One argument only, wrapped in a one-element object array.
            Dim results() As Object = Me.Invoke("isApplicationUpdateRequired", New Object() {u})
            ' The response value was deserialized as a Boolean, and CType unboxes it.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub isApplicationUpdateRequiredAsync(ByVal u() As Byte)
            Me.isApplicationUpdateRequiredAsync(u, Nothing)
        End Sub
        
        ''' <summary>
        ''' The event handler receives the Boolean answer, or the exception if the call failed.
        ''' </summary>
        Public Overloads Sub isApplicationUpdateRequiredAsync(ByVal u() As Byte, ByVal userState As Object)
            If (Me.isApplicationUpdateRequiredOperationCompleted Is Nothing) Then
                Me.isApplicationUpdateRequiredOperationCompleted = AddressOf Me.OnisApplicationUpdateRequiredOperationCompleted
            End If
            ' The same byte array reference is placed in the argument array. It is serialized when
            ' the request is actually sent.
            Me.InvokeAsync("isApplicationUpdateRequired", New Object() {u}, Me.isApplicationUpdateRequiredOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises isApplicationUpdateRequiredCompleted when at least one handler is attached.
        ''' </summary>
        Private Sub OnisApplicationUpdateRequiredOperationCompleted(ByVal arg As Object)
            If (Not (Me.isApplicationUpdateRequiredCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent isApplicationUpdateRequiredCompleted(Me, New isApplicationUpdateRequiredCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' fileName goes as a string element and usersHash as base64 text. The service answers with
        ''' a single Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/isPlatformUpdateNeeded", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function isPlatformUpdateNeeded(ByVal fileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal usersHash() As Byte) As Boolean
            ' Both arguments are listed in declaration order, fileName first.
            Dim results() As Object = Me.Invoke("isPlatformUpdateNeeded", New Object() {fileName, usersHash})
            ' Unboxes the Boolean result found at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub isPlatformUpdateNeededAsync(ByVal fileName As String, ByVal usersHash() As Byte)
            Me.isPlatformUpdateNeededAsync(fileName, usersHash, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds OnisPlatformUpdateNeededOperationCompleted, then starts the call.
        ''' </summary>
        Public Overloads Sub isPlatformUpdateNeededAsync(ByVal fileName As String, ByVal usersHash() As Byte, ByVal userState As Object)
            If (Me.isPlatformUpdateNeededOperationCompleted Is Nothing) Then
                Me.isPlatformUpdateNeededOperationCompleted = AddressOf Me.OnisPlatformUpdateNeededOperationCompleted
            End If
            ' userState is handed to the base class, which keeps it with the pending call until
            ' the completion is posted.
            Me.InvokeAsync("isPlatformUpdateNeeded", New Object() {fileName, usersHash}, Me.isPlatformUpdateNeededOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the outcome to isPlatformUpdateNeededCompleted subscribers.
        ''' </summary>
        Private Sub OnisPlatformUpdateNeededOperationCompleted(ByVal arg As Object)
            If (Not (Me.isPlatformUpdateNeededCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent isPlatformUpdateNeededCompleted(Me, New isPlatformUpdateNeededCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Compared with the update size call, this one drops lastUpdate and sends four arguments:
        ''' userName, password, keyToEncryptWith as base64, and SKU.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getRetrieveTestSOAPMessageSize", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRetrieveTestSOAPMessageSize(ByVal userName As String, ByVal password As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal keyToEncryptWith() As Byte, ByVal SKU As String) As Long
            ' Four elements, in the same order as the parameters.
            Dim results() As Object = Me.Invoke("getRetrieveTestSOAPMessageSize", New Object() {userName, password, keyToEncryptWith, SKU})
            ' Unboxes the Long the service returned.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub getRetrieveTestSOAPMessageSizeAsync(ByVal userName As String, ByVal password As String, ByVal keyToEncryptWith() As Byte, ByVal SKU As String)
            Me.getRetrieveTestSOAPMessageSizeAsync(userName, password, keyToEncryptWith, SKU, Nothing)
        End Sub
        
        ''' <summary>
        ''' Stores the callback on first use and starts the four-argument request.
        ''' </summary>
        Public Overloads Sub getRetrieveTestSOAPMessageSizeAsync(ByVal userName As String, ByVal password As String, ByVal keyToEncryptWith() As Byte, ByVal SKU As String, ByVal userState As Object)
            If (Me.getRetrieveTestSOAPMessageSizeOperationCompleted Is Nothing) Then
                Me.getRetrieveTestSOAPMessageSizeOperationCompleted = AddressOf Me.OngetRetrieveTestSOAPMessageSizeOperationCompleted
            End If
            ' The Long result arrives through getRetrieveTestSOAPMessageSizeCompleted.
            Me.InvokeAsync("getRetrieveTestSOAPMessageSize", New Object() {userName, password, keyToEncryptWith, SKU}, Me.getRetrieveTestSOAPMessageSizeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the event only when a handler is attached.
        ''' </summary>
        Private Sub OngetRetrieveTestSOAPMessageSizeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getRetrieveTestSOAPMessageSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getRetrieveTestSOAPMessageSizeCompleted(Me, New getRetrieveTestSOAPMessageSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same four parameters as getRetrieveTestSOAPMessageSize, sent under a different
        ''' SOAPAction and operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getRetrieveCompressedTestSOAPMessageSize", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRetrieveCompressedTestSOAPMessageSize(ByVal userName As String, ByVal password As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal keyToEncryptWith() As Byte, ByVal SKU As String) As Long
            ' Builds the argument array in parameter order and blocks until the reply.
            Dim results() As Object = Me.Invoke("getRetrieveCompressedTestSOAPMessageSize", New Object() {userName, password, keyToEncryptWith, SKU})
            ' A Long value at index 0.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub getRetrieveCompressedTestSOAPMessageSizeAsync(ByVal userName As String, ByVal password As String, ByVal keyToEncryptWith() As Byte, ByVal SKU As String)
            Me.getRetrieveCompressedTestSOAPMessageSizeAsync(userName, password, keyToEncryptWith, SKU, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own cached delegate, so completions of this operation never reach the
        ''' uncompressed retrieve event.
        ''' </summary>
        Public Overloads Sub getRetrieveCompressedTestSOAPMessageSizeAsync(ByVal userName As String, ByVal password As String, ByVal keyToEncryptWith() As Byte, ByVal SKU As String, ByVal userState As Object)
            If (Me.getRetrieveCompressedTestSOAPMessageSizeOperationCompleted Is Nothing) Then
                Me.getRetrieveCompressedTestSOAPMessageSizeOperationCompleted = AddressOf Me.OngetRetrieveCompressedTestSOAPMessageSizeOperationCompleted
            End If
            ' Starts the compressed retrieve request in the background.
            Me.InvokeAsync("getRetrieveCompressedTestSOAPMessageSize", New Object() {userName, password, keyToEncryptWith, SKU}, Me.getRetrieveCompressedTestSOAPMessageSizeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base-class completion into
        ''' getRetrieveCompressedTestSOAPMessageSizeCompletedEventArgs.
        ''' </summary>
        Private Sub OngetRetrieveCompressedTestSOAPMessageSizeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getRetrieveCompressedTestSOAPMessageSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getRetrieveCompressedTestSOAPMessageSizeCompleted(Me, New getRetrieveCompressedTestSOAPMessageSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' updateManifest is sent as base64 text, and fromBeta as an XML boolean value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getApplicationPackageSOAPMessageSize", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getApplicationPackageSOAPMessageSize(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal updateManifest() As Byte, ByVal fromBeta As Boolean) As Long
            ' The Boolean is boxed into the argument array next to the byte array.
            Dim results() As Object = Me.Invoke("getApplicationPackageSOAPMessageSize", New Object() {updateManifest, fromBeta})
            ' Unboxes the Long size returned.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub getApplicationPackageSOAPMessageSizeAsync(ByVal updateManifest() As Byte, ByVal fromBeta As Boolean)
            Me.getApplicationPackageSOAPMessageSizeAsync(updateManifest, fromBeta, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same two arguments plus a userState for matching the completion or cancelling the
        ''' call.
        ''' </summary>
        Public Overloads Sub getApplicationPackageSOAPMessageSizeAsync(ByVal updateManifest() As Byte, ByVal fromBeta As Boolean, ByVal userState As Object)
            If (Me.getApplicationPackageSOAPMessageSizeOperationCompleted Is Nothing) Then
                Me.getApplicationPackageSOAPMessageSizeOperationCompleted = AddressOf Me.OngetApplicationPackageSOAPMessageSizeOperationCompleted
            End If
            ' Returns before any network traffic completes.
            Me.InvokeAsync("getApplicationPackageSOAPMessageSize", New Object() {updateManifest, fromBeta}, Me.getApplicationPackageSOAPMessageSizeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getApplicationPackageSOAPMessageSizeCompleted when handlers exist.
        ''' </summary>
        Private Sub OngetApplicationPackageSOAPMessageSizeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getApplicationPackageSOAPMessageSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getApplicationPackageSOAPMessageSizeCompleted(Me, New getApplicationPackageSOAPMessageSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same updateManifest and fromBeta arguments as
        ''' getApplicationPackageSOAPMessageSize. The operation name
        ''' getNetsimx7ApplicationPackageSOAPMessageSize selects a separate service action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getNetsimx7ApplicationPackageSOAPMessageSize", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getNetsimx7ApplicationPackageSOAPMessageSize(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal updateManifest() As Byte, ByVal fromBeta As Boolean) As Long
            ' The name string must match the method name exactly, including the Netsimx7 part.
            Dim results() As Object = Me.Invoke("getNetsimx7ApplicationPackageSOAPMessageSize", New Object() {updateManifest, fromBeta})
            ' Unboxes the Long result.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub getNetsimx7ApplicationPackageSOAPMessageSizeAsync(ByVal updateManifest() As Byte, ByVal fromBeta As Boolean)
            Me.getNetsimx7ApplicationPackageSOAPMessageSizeAsync(updateManifest, fromBeta, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds its own callback, separate from the one used by
        ''' getApplicationPackageSOAPMessageSizeAsync.
        ''' </summary>
        Public Overloads Sub getNetsimx7ApplicationPackageSOAPMessageSizeAsync(ByVal updateManifest() As Byte, ByVal fromBeta As Boolean, ByVal userState As Object)
            If (Me.getNetsimx7ApplicationPackageSOAPMessageSizeOperationCompleted Is Nothing) Then
                Me.getNetsimx7ApplicationPackageSOAPMessageSizeOperationCompleted = AddressOf Me.OngetNetsimx7ApplicationPackageSOAPMessageSizeOperationCompleted
            End If
            ' Starts the request with the two arguments in declaration order.
            Me.InvokeAsync("getNetsimx7ApplicationPackageSOAPMessageSize", New Object() {updateManifest, fromBeta}, Me.getNetsimx7ApplicationPackageSOAPMessageSizeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the outcome to getNetsimx7ApplicationPackageSOAPMessageSizeCompleted
        ''' subscribers.
        ''' </summary>
        Private Sub OngetNetsimx7ApplicationPackageSOAPMessageSizeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getNetsimx7ApplicationPackageSOAPMessageSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getNetsimx7ApplicationPackageSOAPMessageSizeCompleted(Me, New getNetsimx7ApplicationPackageSOAPMessageSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' An operation without parameters. The request body is just the empty wrapper element, and
        ''' the reply is a single Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/testProxySettings", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function testProxySettings() As Boolean
            ' New Object(-1) {} is an array whose upper bound is -1, that is, zero elements. It
            ' tells Invoke there are no arguments to serialize.
            Dim results() As Object = Me.Invoke("testProxySettings", New Object(-1) {})
            ' Unboxes the Boolean reply.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub testProxySettingsAsync()
            Me.testProxySettingsAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Only a userState is needed, since the operation takes no arguments.
        ''' </summary>
        Public Overloads Sub testProxySettingsAsync(ByVal userState As Object)
            If (Me.testProxySettingsOperationCompleted Is Nothing) Then
                Me.testProxySettingsOperationCompleted = AddressOf Me.OntestProxySettingsOperationCompleted
            End If
            ' Passes an empty argument array, the same shape as in the blocking call.
            Me.InvokeAsync("testProxySettings", New Object(-1) {}, Me.testProxySettingsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises testProxySettingsCompleted when handlers exist.
        ''' </summary>
        Private Sub OntestProxySettingsOperationCompleted(ByVal arg As Object)
            If (Not (Me.testProxySettingsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent testProxySettingsCompleted(Me, New testProxySettingsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes fileName, usersHash as base64, and fromBeta. The reply is read as a
        ''' FileAccessErrorCodes value rather than a raw number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getApplicationUpdateErrorCode", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getApplicationUpdateErrorCode(ByVal fileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal usersHash() As Byte, ByVal fromBeta As Boolean) As FileAccessErrorCodes
            ' Three arguments, in parameter order.
            Dim results() As Object = Me.Invoke("getApplicationUpdateErrorCode", New Object() {fileName, usersHash, fromBeta})
            ' The deserializer produced a FileAccessErrorCodes value from the response text, and
            ' CType unboxes it.
            Return CType(results(0),FileAccessErrorCodes)
        End Function
        
        Public Overloads Sub getApplicationUpdateErrorCodeAsync(ByVal fileName As String, ByVal usersHash() As Byte, ByVal fromBeta As Boolean)
            Me.getApplicationUpdateErrorCodeAsync(fileName, usersHash, fromBeta, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the error-code request with a userState for the completion handler.
        ''' </summary>
        Public Overloads Sub getApplicationUpdateErrorCodeAsync(ByVal fileName As String, ByVal usersHash() As Byte, ByVal fromBeta As Boolean, ByVal userState As Object)
            If (Me.getApplicationUpdateErrorCodeOperationCompleted Is Nothing) Then
                Me.getApplicationUpdateErrorCodeOperationCompleted = AddressOf Me.OngetApplicationUpdateErrorCodeOperationCompleted
            End If
            ' The typed result is delivered through getApplicationUpdateErrorCodeCompleted.
            Me.InvokeAsync("getApplicationUpdateErrorCode", New Object() {fileName, usersHash, fromBeta}, Me.getApplicationUpdateErrorCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the event with the base-class results array, error, cancelled flag and userState.
        ''' </summary>
        Private Sub OngetApplicationUpdateErrorCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getApplicationUpdateErrorCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getApplicationUpdateErrorCodeCompleted(Me, New getApplicationUpdateErrorCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The same arguments as getApplicationUpdateErrorCode, but the reply is declared as a
        ''' plain Integer instead of FileAccessErrorCodes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getApplicationUpdateErrorCodeAsInteger", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getApplicationUpdateErrorCodeAsInteger(ByVal fileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal usersHash() As Byte, ByVal fromBeta As Boolean) As Integer
            ' Calls the separate AsInteger operation, so the service answers with a number
            ' element.
            Dim results() As Object = Me.Invoke("getApplicationUpdateErrorCodeAsInteger", New Object() {fileName, usersHash, fromBeta})
            ' Unboxes the Integer result.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub getApplicationUpdateErrorCodeAsIntegerAsync(ByVal fileName As String, ByVal usersHash() As Byte, ByVal fromBeta As Boolean)
            Me.getApplicationUpdateErrorCodeAsIntegerAsync(fileName, usersHash, fromBeta, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds OngetApplicationUpdateErrorCodeAsIntegerOperationCompleted on first use.
        ''' </summary>
        Public Overloads Sub getApplicationUpdateErrorCodeAsIntegerAsync(ByVal fileName As String, ByVal usersHash() As Byte, ByVal fromBeta As Boolean, ByVal userState As Object)
            If (Me.getApplicationUpdateErrorCodeAsIntegerOperationCompleted Is Nothing) Then
                Me.getApplicationUpdateErrorCodeAsIntegerOperationCompleted = AddressOf Me.OngetApplicationUpdateErrorCodeAsIntegerOperationCompleted
            End If
            ' Starts the request without waiting for it.
            Me.InvokeAsync("getApplicationUpdateErrorCodeAsInteger", New Object() {fileName, usersHash, fromBeta}, Me.getApplicationUpdateErrorCodeAsIntegerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getApplicationUpdateErrorCodeAsIntegerCompleted when subscribed.
        ''' </summary>
        Private Sub OngetApplicationUpdateErrorCodeAsIntegerOperationCompleted(ByVal arg As Object)
            If (Not (Me.getApplicationUpdateErrorCodeAsIntegerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getApplicationUpdateErrorCodeAsIntegerCompleted(Me, New getApplicationUpdateErrorCodeAsIntegerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A parameterless operation whose reply is an array of WhatsNewItem.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getWhatsNewAll", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getWhatsNewAll() As WhatsNewItem()
            ' No arguments, so an empty object array is passed.
            Dim results() As Object = Me.Invoke("getWhatsNewAll", New Object(-1) {})
            ' The whole list is the single value at results(0), cast to the array type. It is not
            ' the results array itself.
            Return CType(results(0),WhatsNewItem())
        End Function
        
        Public Overloads Sub getWhatsNewAllAsync()
            Me.getWhatsNewAllAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the parameterless request. userState is the only input.
        ''' </summary>
        Public Overloads Sub getWhatsNewAllAsync(ByVal userState As Object)
            If (Me.getWhatsNewAllOperationCompleted Is Nothing) Then
                Me.getWhatsNewAllOperationCompleted = AddressOf Me.OngetWhatsNewAllOperationCompleted
            End If
            ' Sends the empty argument array under the getWhatsNewAll action.
            Me.InvokeAsync("getWhatsNewAll", New Object(-1) {}, Me.getWhatsNewAllOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the array result to getWhatsNewAllCompleted handlers.
        ''' </summary>
        Private Sub OngetWhatsNewAllOperationCompleted(ByVal arg As Object)
            If (Not (Me.getWhatsNewAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getWhatsNewAllCompleted(Me, New getWhatsNewAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Also parameterless and also returns a WhatsNewItem array, but it invokes the getWhatsNew
        ''' operation, so the service decides which items it returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getWhatsNew", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getWhatsNew() As WhatsNewItem()
            ' The operation name here is getWhatsNew, not getWhatsNewAll. Swapping the strings
            ' would call the other service operation.
            Dim results() As Object = Me.Invoke("getWhatsNew", New Object(-1) {})
            ' Casts the single returned value to a WhatsNewItem array.
            Return CType(results(0),WhatsNewItem())
        End Function
        
        Public Overloads Sub getWhatsNewAsync()
            Me.getWhatsNewAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the getWhatsNewOperationCompleted cache, which is separate from the one used by
        ''' getWhatsNewAllAsync.
        ''' </summary>
        Public Overloads Sub getWhatsNewAsync(ByVal userState As Object)
            If (Me.getWhatsNewOperationCompleted Is Nothing) Then
                Me.getWhatsNewOperationCompleted = AddressOf Me.OngetWhatsNewOperationCompleted
            End If
            ' Returns at once, and the items arrive later with the event.
            Me.InvokeAsync("getWhatsNew", New Object(-1) {}, Me.getWhatsNewOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getWhatsNewCompleted when a handler is attached.
        ''' </summary>
        Private Sub OngetWhatsNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.getWhatsNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getWhatsNewCompleted(Me, New getWhatsNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same three inputs as the error-code calls: fileName, usersHash as base64, and fromBeta.
        ''' The reply is a Long.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getApplicationUpdateSOAPMessageSize", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getApplicationUpdateSOAPMessageSize(ByVal fileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal usersHash() As Byte, ByVal fromBeta As Boolean) As Long
            ' Arguments are listed in the same order as the parameters.
            Dim results() As Object = Me.Invoke("getApplicationUpdateSOAPMessageSize", New Object() {fileName, usersHash, fromBeta})
            ' Unboxes the Long result.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub getApplicationUpdateSOAPMessageSizeAsync(ByVal fileName As String, ByVal usersHash() As Byte, ByVal fromBeta As Boolean)
            Me.getApplicationUpdateSOAPMessageSizeAsync(fileName, usersHash, fromBeta, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback and starts the three-argument request.
        ''' </summary>
        Public Overloads Sub getApplicationUpdateSOAPMessageSizeAsync(ByVal fileName As String, ByVal usersHash() As Byte, ByVal fromBeta As Boolean, ByVal userState As Object)
            If (Me.getApplicationUpdateSOAPMessageSizeOperationCompleted Is Nothing) Then
                Me.getApplicationUpdateSOAPMessageSizeOperationCompleted = AddressOf Me.OngetApplicationUpdateSOAPMessageSizeOperationCompleted
            End If
            ' userState travels with the call and returns in
            ' getApplicationUpdateSOAPMessageSizeCompleted.
            Me.InvokeAsync("getApplicationUpdateSOAPMessageSize", New Object() {fileName, usersHash, fromBeta}, Me.getApplicationUpdateSOAPMessageSizeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the event only when handlers exist.
        ''' </summary>
        Private Sub OngetApplicationUpdateSOAPMessageSizeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getApplicationUpdateSOAPMessageSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getApplicationUpdateSOAPMessageSizeCompleted(Me, New getApplicationUpdateSOAPMessageSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends userName, password, updateManifest as base64, and SKU, and receives a Long.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getSupportFilesSOAPMessageSize", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSupportFilesSOAPMessageSize(ByVal userName As String, ByVal password As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal updateManifest() As Byte, ByVal SKU As String) As Long
            ' The manifest bytes sit third in the array, matching their place in the parameter
            ' list.
            Dim results() As Object = Me.Invoke("getSupportFilesSOAPMessageSize", New Object() {userName, password, updateManifest, SKU})
            ' Unboxes the Long value at index 0.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub getSupportFilesSOAPMessageSizeAsync(ByVal userName As String, ByVal password As String, ByVal updateManifest() As Byte, ByVal SKU As String)
            Me.getSupportFilesSOAPMessageSizeAsync(userName, password, updateManifest, SKU, Nothing)
        End Sub
        
        ''' <summary>
        ''' Four arguments plus userState, in the same order as the blocking call.
        ''' </summary>
        Public Overloads Sub getSupportFilesSOAPMessageSizeAsync(ByVal userName As String, ByVal password As String, ByVal updateManifest() As Byte, ByVal SKU As String, ByVal userState As Object)
            If (Me.getSupportFilesSOAPMessageSizeOperationCompleted Is Nothing) Then
                Me.getSupportFilesSOAPMessageSizeOperationCompleted = AddressOf Me.OngetSupportFilesSOAPMessageSizeOperationCompleted
            End If
            ' Starts the support-files request in the background.
            Me.InvokeAsync("getSupportFilesSOAPMessageSize", New Object() {userName, password, updateManifest, SKU}, Me.getSupportFilesSOAPMessageSizeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the completion on to getSupportFilesSOAPMessageSizeCompleted subscribers.
        ''' </summary>
        Private Sub OngetSupportFilesSOAPMessageSizeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getSupportFilesSOAPMessageSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getSupportFilesSOAPMessageSizeCompleted(Me, New getSupportFilesSOAPMessageSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one string, Vendor, and receives one string back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.updater.example/StandAloneTestEngineServices/Helpers/getForumURLByVendor", RequestNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", ResponseNamespace:="http://services.updater.example/StandAloneTestEngineServices/Helpers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getForumURLByVendor(ByVal Vendor As String) As String
            ' A single-element argument array holding Vendor.
            Dim results() As Object = Me.Invoke("getForumURLByVendor", New Object() {Vendor})
            ' CType on the returned Object yields the string from the response, or Nothing if
            ' results(0) is Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getForumURLByVendorAsync(ByVal Vendor As String)
            Me.getForumURLByVendorAsync(Vendor, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the forum callback on first use and starts the call.
        ''' </summary>
        Public Overloads Sub getForumURLByVendorAsync(ByVal Vendor As String, ByVal userState As Object)
            If (Me.getForumURLByVendorOperationCompleted Is Nothing) Then
                Me.getForumURLByVendorOperationCompleted = AddressOf Me.OngetForumURLByVendorOperationCompleted
            End If
            ' The string result comes back through getForumURLByVendorCompleted.
            Me.InvokeAsync("getForumURLByVendor", New Object() {Vendor}, Me.getForumURLByVendorOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the completion values in getForumURLByVendorCompletedEventArgs and raises the
        ''' event if it has subscribers.
        ''' </summary>
        Private Sub OngetForumURLByVendorOperationCompleted(ByVal arg As Object)
            If (Not (Me.getForumURLByVendorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getForumURLByVendorCompleted(Me, New getForumURLByVendorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Simply forwards to the base class. Pass the same userState object that was given to an
        ''' Async call to abort that pending call; its Completed event then reports it as cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address counts as not local, and no Uri is built for it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri rejects relative or malformed text with UriFormatException, so a bad
            ' address makes the constructor or the Url setter throw instead of returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The port test is checked first. The host comparison ignores case, so LOCALHOST and
            ' localhost both match.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every other host, or a port below 1024, is treated as remote.
            Return false
        End Function
    End Class
    
End Namespace
