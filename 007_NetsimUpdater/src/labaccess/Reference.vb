' Acts as a client proxy for a SOAP web service that lists ecommerce SKUs and lab packs, downloads
' a lab pack and its hash, and queries a database description and records. Each operation has a
' blocking method that calls Invoke and casts the first result element. Each also has two Async
' overloads that lazily create a per-operation SendOrPostCallback and pass it to InvokeAsync, and
' on completion they raise a matching event with a typed EventArgs. The EventArgs classes hold the
' raw results array and unwrap it only when Result is read, after rethrowing any error or
' cancellation. The constructor takes the endpoint from application settings, and the shadowed Url
' and UseDefaultCredentials properties track whether credentials were chosen explicitly, so
' implicit default credentials are dropped when a localhost endpoint is replaced by a remote one.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace labaccess
    
    ''' <summary>
    ''' Proxy bound to the LabAccessSoap binding; every public operation funnels through the
    ''' inherited Invoke or InvokeAsync, which builds the SOAP envelope from the method's
    ''' SoapDocumentMethod attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LabAccessSoap", [Namespace]:="http://services.selnero.com/netsimservices/")>  _
    Public Class LabAccess
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for the async form of this operation, Nothing until the first async
        ''' call creates it and then reused for every later call; the six fields below follow the
        ''' same pattern.
        ''' </summary>
        Private RetrieveEcommerceSkusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RetrieveLabPacksOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RetrieveLabPackListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RetrieveLabPackOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLabPackHashOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDBDesciptionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDBRecordsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once credentials are treated as caller-chosen; while False, the Url setter may
        ''' switch default credentials off when the endpoint leaves localhost.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter, but at this point MyBase.Url is still Nothing,
            ' so IsLocalFileSystemWebService returns False and the setter only stores the value.
            Me.Url = My.MySettings.Default.Updater_labaccess_LabAccess
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment passes through the shadowed setter, which marks the flag True,
                ' so the next line must run after it to record the choice as implicit.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the flag is set True up front, which stops the Url setter
                ' from ever clearing credentials on this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any assignment, even setting False, counts as explicit and disables the
                ' automatic reset in the Url setter.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event RetrieveEcommerceSkusCompleted As RetrieveEcommerceSkusCompletedEventHandler
        
        Public Event RetrieveLabPacksCompleted As RetrieveLabPacksCompletedEventHandler
        
        Public Event RetrieveLabPackListCompleted As RetrieveLabPackListCompletedEventHandler
        
        Public Event RetrieveLabPackCompleted As RetrieveLabPackCompletedEventHandler
        
        Public Event GetLabPackHashCompleted As GetLabPackHashCompletedEventHandler
        
        Public Event GetDBDesciptionCompleted As GetDBDesciptionCompletedEventHandler
        
        Public Event GetDBRecordsCompleted As GetDBRecordsCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.selnero.com/netsimservices/RetrieveEcommerceSkus", RequestNamespace:="http://services.selnero.com/netsimservices/", ResponseNamespace:="http://services.selnero.com/netsimservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RetrieveEcommerceSkus() As String()
            ' New Object(-1) {} is an empty argument array for an operation with no parameters;
            ' Invoke blocks and throws on a SOAP fault, and element 0 of the returned array is the
            ' operation's return value.
            Dim results() As Object = Me.Invoke("RetrieveEcommerceSkus", New Object(-1) {})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub RetrieveEcommerceSkusAsync()
            Me.RetrieveEcommerceSkusAsync(Nothing)
        End Sub
        
        Public Overloads Sub RetrieveEcommerceSkusAsync(ByVal userState As Object)
            ' The callback is built once per instance, so repeated async calls do not allocate a
            ' new delegate each time.
            If (Me.RetrieveEcommerceSkusOperationCompleted Is Nothing) Then
                Me.RetrieveEcommerceSkusOperationCompleted = AddressOf Me.OnRetrieveEcommerceSkusOperationCompleted
            End If
            ' InvokeAsync returns at once; userState travels to the completion event and is also
            ' the key CancelAsync uses to find this call.
            Me.InvokeAsync("RetrieveEcommerceSkus", New Object(-1) {}, Me.RetrieveEcommerceSkusOperationCompleted, userState)
        End Sub
        
        Private Sub OnRetrieveEcommerceSkusOperationCompleted(ByVal arg As Object)
            ' The language's implicit RetrieveEcommerceSkusCompletedEvent field is Nothing when no
            ' handler is attached, in which case the result is dropped without building event
            ' args.
            If (Not (Me.RetrieveEcommerceSkusCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands the callback an InvokeCompletedEventArgs carrying the results,
                ' any error, the cancelled flag and the caller's state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The error is forwarded, not thrown, and surfaces only when a handler reads
                ' Result.
                RaiseEvent RetrieveEcommerceSkusCompleted(Me, New RetrieveEcommerceSkusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.selnero.com/netsimservices/RetrieveLabPacks", RequestNamespace:="http://services.selnero.com/netsimservices/", ResponseNamespace:="http://services.selnero.com/netsimservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RetrieveLabPacks(ByVal sku As String) As String()
            ' Arguments are matched by position to the method's parameters, so the array order
            ' must follow the signature.
            Dim results() As Object = Me.Invoke("RetrieveLabPacks", New Object() {sku})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub RetrieveLabPacksAsync(ByVal sku As String)
            Me.RetrieveLabPacksAsync(sku, Nothing)
        End Sub
        
        Public Overloads Sub RetrieveLabPacksAsync(ByVal sku As String, ByVal userState As Object)
            If (Me.RetrieveLabPacksOperationCompleted Is Nothing) Then
                Me.RetrieveLabPacksOperationCompleted = AddressOf Me.OnRetrieveLabPacksOperationCompleted
            End If
            ' Same single-argument array as the blocking form, so both paths send identical
            ' requests.
            Me.InvokeAsync("RetrieveLabPacks", New Object() {sku}, Me.RetrieveLabPacksOperationCompleted, userState)
        End Sub
        
        Private Sub OnRetrieveLabPacksOperationCompleted(ByVal arg As Object)
            If (Not (Me.RetrieveLabPacksCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RetrieveLabPacksCompleted(Me, New RetrieveLabPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute maps this local method to the service's RetrieveLabPacks2 request and
        ''' RetrieveLabPacks2Response elements, and the return array is read from the
        ''' RetrieveLabPacks2Result element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.selnero.com/netsimservices/RetrieveLabPacks2", RequestElementName:="RetrieveLabPacks2", RequestNamespace:="http://services.selnero.com/netsimservices/", ResponseElementName:="RetrieveLabPacks2Response", ResponseNamespace:="http://services.selnero.com/netsimservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RetrieveLabPackList(ByVal EcommerceSKU As String) As <System.Xml.Serialization.XmlArrayAttribute("RetrieveLabPacks2Result")> String()
            ' Invoke receives the local method name, not the wire name, because the proxy looks up
            ' the attributed method on this class by that name.
            Dim results() As Object = Me.Invoke("RetrieveLabPackList", New Object() {EcommerceSKU})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub RetrieveLabPackListAsync(ByVal EcommerceSKU As String)
            Me.RetrieveLabPackListAsync(EcommerceSKU, Nothing)
        End Sub
        
        Public Overloads Sub RetrieveLabPackListAsync(ByVal EcommerceSKU As String, ByVal userState As Object)
            If (Me.RetrieveLabPackListOperationCompleted Is Nothing) Then
                Me.RetrieveLabPackListOperationCompleted = AddressOf Me.OnRetrieveLabPackListOperationCompleted
            End If
            ' The name passed here must stay RetrieveLabPackList for the same lookup; renaming the
            ' method without changing this string breaks both calls.
            Me.InvokeAsync("RetrieveLabPackList", New Object() {EcommerceSKU}, Me.RetrieveLabPackListOperationCompleted, userState)
        End Sub
        
        Private Sub OnRetrieveLabPackListOperationCompleted(ByVal arg As Object)
            If (Not (Me.RetrieveLabPackListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RetrieveLabPackListCompleted(Me, New RetrieveLabPackListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Byte arrays in both directions are carried as base64 text inside the XML body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.selnero.com/netsimservices/RetrieveLabPack", RequestNamespace:="http://services.selnero.com/netsimservices/", ResponseNamespace:="http://services.selnero.com/netsimservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RetrieveLabPack(ByVal labPackSku As String, ByVal userName As String, ByVal password As String, ByVal sku As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal uniqueKey() As Byte) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Five arguments in signature order; swapping userName and password here would send
            ' them under each other's element names.
            Dim results() As Object = Me.Invoke("RetrieveLabPack", New Object() {labPackSku, userName, password, sku, uniqueKey})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Convenience overload that supplies Nothing as the user state.
        ''' </summary>
        Public Overloads Sub RetrieveLabPackAsync(ByVal labPackSku As String, ByVal userName As String, ByVal password As String, ByVal sku As String, ByVal uniqueKey() As Byte)
            Me.RetrieveLabPackAsync(labPackSku, userName, password, sku, uniqueKey, Nothing)
        End Sub
        
        Public Overloads Sub RetrieveLabPackAsync(ByVal labPackSku As String, ByVal userName As String, ByVal password As String, ByVal sku As String, ByVal uniqueKey() As Byte, ByVal userState As Object)
            If (Me.RetrieveLabPackOperationCompleted Is Nothing) Then
                Me.RetrieveLabPackOperationCompleted = AddressOf Me.OnRetrieveLabPackOperationCompleted
            End If
            ' The credentials and key are held in the argument array until the request is
            ' serialized.
            Me.InvokeAsync("RetrieveLabPack", New Object() {labPackSku, userName, password, sku, uniqueKey}, Me.RetrieveLabPackOperationCompleted, userState)
        End Sub
        
        Private Sub OnRetrieveLabPackOperationCompleted(ByVal arg As Object)
            If (Not (Me.RetrieveLabPackCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RetrieveLabPackCompleted(Me, New RetrieveLabPackCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.selnero.com/netsimservices/GetLabPackHash", RequestNamespace:="http://services.selnero.com/netsimservices/", ResponseNamespace:="http://services.selnero.com/netsimservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLabPackHash(ByVal labSku As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The hash arrives as base64 and is deserialized back into a Byte array before the
            ' cast.
            Dim results() As Object = Me.Invoke("GetLabPackHash", New Object() {labSku})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetLabPackHashAsync(ByVal labSku As String)
            Me.GetLabPackHashAsync(labSku, Nothing)
        End Sub
        
        Public Overloads Sub GetLabPackHashAsync(ByVal labSku As String, ByVal userState As Object)
            If (Me.GetLabPackHashOperationCompleted Is Nothing) Then
                Me.GetLabPackHashOperationCompleted = AddressOf Me.OnGetLabPackHashOperationCompleted
            End If
            ' Each GetLabPackHash completion reaches OnGetLabPackHashOperationCompleted through
            ' the stored callback.
            Me.InvokeAsync("GetLabPackHash", New Object() {labSku}, Me.GetLabPackHashOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLabPackHashOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLabPackHashCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLabPackHashCompleted(Me, New GetLabPackHashCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.selnero.com/netsimservices/GetDBDesciption", RequestNamespace:="http://services.selnero.com/netsimservices/", ResponseNamespace:="http://services.selnero.com/netsimservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDBDesciption() As String
            ' No arguments; the response carries a single string.
            Dim results() As Object = Me.Invoke("GetDBDesciption", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetDBDesciptionAsync()
            Me.GetDBDesciptionAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetDBDesciptionAsync(ByVal userState As Object)
            If (Me.GetDBDesciptionOperationCompleted Is Nothing) Then
                Me.GetDBDesciptionOperationCompleted = AddressOf Me.OnGetDBDesciptionOperationCompleted
            End If
            ' Same empty argument array as the blocking call.
            Me.InvokeAsync("GetDBDesciption", New Object(-1) {}, Me.GetDBDesciptionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDBDesciptionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDBDesciptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDBDesciptionCompleted(Me, New GetDBDesciptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.selnero.com/netsimservices/GetDBRecords", RequestNamespace:="http://services.selnero.com/netsimservices/", ResponseNamespace:="http://services.selnero.com/netsimservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDBRecords(ByVal serializedListOfRecords As String) As String
            ' The records request is passed through as one string; this proxy neither builds nor
            ' parses its contents.
            Dim results() As Object = Me.Invoke("GetDBRecords", New Object() {serializedListOfRecords})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetDBRecordsAsync(ByVal serializedListOfRecords As String)
            Me.GetDBRecordsAsync(serializedListOfRecords, Nothing)
        End Sub
        
        Public Overloads Sub GetDBRecordsAsync(ByVal serializedListOfRecords As String, ByVal userState As Object)
            If (Me.GetDBRecordsOperationCompleted Is Nothing) Then
                Me.GetDBRecordsOperationCompleted = AddressOf Me.OnGetDBRecordsOperationCompleted
            End If
            ' The async form sends the same single string argument.
            Me.InvokeAsync("GetDBRecords", New Object() {serializedListOfRecords}, Me.GetDBRecordsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDBRecordsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDBRecordsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDBRecordsCompleted(Me, New GetDBRecordsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passing the same userState object given to an Async call cancels that pending call; its
        ''' completion event then reports Cancelled and Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats only a localhost host on a port of 1024 or above as local; this decides whether
        ''' default credentials are turned on or dropped.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or the String.Empty instance, returns False before any parsing is
            ' attempted.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed address, so a bad
            ' URL fails here rather than returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Payload of RetrieveEcommerceSkusCompleted; the status fields come from
    ''' AsyncCompletedEventArgs and the typed value from Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RetrieveEcommerceSkusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results array from InvokeAsync; element 0 is the return value, and it may be missing
        ''' when the call failed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend so only this assembly, in practice the proxy's completion handler, can create the
        ''' args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' Throws a TargetInvocationException that wraps Error when the call failed, or an
                ' InvalidOperationException when it was cancelled, so a handler must check Error
                ' and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RetrieveLabPacksCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the InvokeAsync results; read only through Result below.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Unwraps the lab pack string array once the error and cancellation checks pass.
        ''' </summary>
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RetrieveLabPackListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same results-array storage as the other args classes.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Unwrapped value of the RetrieveLabPacks2 response.
        ''' </summary>
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RetrieveLabPackCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 holds the downloaded lab pack bytes.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the decoded lab pack bytes; reading it on a failed or cancelled call throws
        ''' rather than returning Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLabPackHashCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 holds the hash bytes returned by GetLabPackHash.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the hash as raw bytes after the same error and cancellation checks.
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDBDesciptionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 holds the description string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The cast is to a plain String rather than an array, matching the single-string response.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDBRecordsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 holds the serialized response string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the response string unchanged, after the same error and cancellation checks as
        ''' every other Result.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
