' Wraps a SOAP web service for application updates in a typed client that the rest of the updater
' can call either synchronously or asynchronously. Each remote operation has a blocking method
' that returns the decoded reply, and a pair of Async overloads whose completion comes back
' through a private callback that raises a typed Completed event. The endpoint address comes from
' application settings when the client is constructed. The Url and UseDefaultCredentials
' properties share one flag, so that default credentials used for a localhost test service are
' dropped when the client is pointed at a non-local address.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace applicationupdates
    
    ''' <summary>
    ''' Client proxy for the service; all transport, serialization and async bookkeeping come from
    ''' SoapHttpClientProtocol, and this class only maps each operation name to its arguments and
    ''' result type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ApplicationUpdatesSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class ApplicationUpdates
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegates are created on first async call and then reused for every later
        ''' call of the same operation.
        ''' </summary>
        Private GetUpdateManifestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateUpdateManifestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RequireNewInstallerOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has chosen the credential mode; while false, the Url setter may turn
        ''' default credentials off on its own.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Order matters here: setting UseDefaultCredentials through the shadowed property marks it
        ''' explicit, so the next line resets the flag to mark the choice as automatic rather than
        ''' the caller's.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.Updater_applicationupdates_ApplicationUpdates
            ' Default credentials are switched on only for a localhost endpoint on a port of 1024
            ' or above; any other settings value leaves the base default and counts as an explicit
            ' choice.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that moving away from a local service can undo the automatic
        ''' credential choice made in the constructor.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are cleared only when all three hold: the current address is local,
                ' the caller never set the mode, and the new address is not local; moving from one
                ' local address to another keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the current value, marks the mode explicit and stops the Url
        ''' setter from changing it later.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event GetUpdateManifestCompleted As GetUpdateManifestCompletedEventHandler
        
        Public Event CreateUpdateManifestCompleted As CreateUpdateManifestCompletedEventHandler
        
        Public Event RequireNewInstallerCompleted As RequireNewInstallerCompletedEventHandler
        
        ''' <summary>
        ''' The method is named with the base64Binary data type, so the XML serializer turns the
        ''' encoded reply into the returned byte array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUpdateManifest", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUpdateManifest(ByVal betaDistrib As Boolean) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Invoke blocks until the reply arrives and returns the output values in order;
            ' element 0 is the return value.
            Dim results() As Object = Me.Invoke("GetUpdateManifest", New Object() {betaDistrib})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Passing Nothing as user state leaves only one call with a null state cancellable through
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub GetUpdateManifestAsync(ByVal betaDistrib As Boolean)
            Me.GetUpdateManifestAsync(betaDistrib, Nothing)
        End Sub
        
        Public Overloads Sub GetUpdateManifestAsync(ByVal betaDistrib As Boolean, ByVal userState As Object)
            If (Me.GetUpdateManifestOperationCompleted Is Nothing) Then
                Me.GetUpdateManifestOperationCompleted = AddressOf Me.OnGetUpdateManifestOperationCompleted
            End If
            ' InvokeAsync returns at once; the reply is delivered to the cached callback, whose
            ' argument carries results, error, cancellation and user state.
            Me.InvokeAsync("GetUpdateManifest", New Object() {betaDistrib}, Me.GetUpdateManifestOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the async call finishes; the argument is always the InvokeCompletedEventArgs
        ''' built by the base class.
        ''' </summary>
        Private Sub OnGetUpdateManifestOperationCompleted(ByVal arg As Object)
            ' The compiler-created event field is Nothing when no handler is attached, so the
            ' reply is dropped without building event arguments.
            If (Not (Me.GetUpdateManifestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUpdateManifestCompleted(Me, New GetUpdateManifestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateUpdateManifest", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateUpdateManifest(ByVal userName As String, ByVal Password As String, ByVal betaDistrib As Boolean, ByVal OverwriteExistingManifest As Boolean, ByVal manifestOptions As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("CreateUpdateManifest", New Object() {userName, Password, betaDistrib, OverwriteExistingManifest, manifestOptions})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub CreateUpdateManifestAsync(ByVal userName As String, ByVal Password As String, ByVal betaDistrib As Boolean, ByVal OverwriteExistingManifest As Boolean, ByVal manifestOptions As String)
            Me.CreateUpdateManifestAsync(userName, Password, betaDistrib, OverwriteExistingManifest, manifestOptions, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback setup as GetUpdateManifestAsync; the five arguments are packed in the
        ''' order the service method declares them.
        ''' </summary>
        Public Overloads Sub CreateUpdateManifestAsync(ByVal userName As String, ByVal Password As String, ByVal betaDistrib As Boolean, ByVal OverwriteExistingManifest As Boolean, ByVal manifestOptions As String, ByVal userState As Object)
            If (Me.CreateUpdateManifestOperationCompleted Is Nothing) Then
                Me.CreateUpdateManifestOperationCompleted = AddressOf Me.OnCreateUpdateManifestOperationCompleted
            End If
            Me.InvokeAsync("CreateUpdateManifest", New Object() {userName, Password, betaDistrib, OverwriteExistingManifest, manifestOptions}, Me.CreateUpdateManifestOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateUpdateManifestOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateUpdateManifestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateUpdateManifestCompleted(Me, New CreateUpdateManifestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RequireNewInstaller", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RequireNewInstaller(ByVal clientInstallerVersion As Long) As Boolean
            Dim results() As Object = Me.Invoke("RequireNewInstaller", New Object() {clientInstallerVersion})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RequireNewInstallerAsync(ByVal clientInstallerVersion As Long)
            Me.RequireNewInstallerAsync(clientInstallerVersion, Nothing)
        End Sub
        
        ''' <summary>
        ''' The user state is handed through unchanged, so handlers can match a completion to its
        ''' call and CancelAsync can target it.
        ''' </summary>
        Public Overloads Sub RequireNewInstallerAsync(ByVal clientInstallerVersion As Long, ByVal userState As Object)
            If (Me.RequireNewInstallerOperationCompleted Is Nothing) Then
                Me.RequireNewInstallerOperationCompleted = AddressOf Me.OnRequireNewInstallerOperationCompleted
            End If
            Me.InvokeAsync("RequireNewInstaller", New Object() {clientInstallerVersion}, Me.RequireNewInstallerOperationCompleted, userState)
        End Sub
        
        Private Sub OnRequireNewInstallerOperationCompleted(ByVal arg As Object)
            If (Not (Me.RequireNewInstallerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RequireNewInstallerCompleted(Me, New RequireNewInstallerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call started with this user state; its Completed event then
        ''' reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address is a local development service: for example, a localhost
        ''' address on port 8080 gives True, while the same host on the default HTTP port 80 gives
        ''' False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Null is screened out here; a non-empty string that is not an absolute URI makes the
            ' Uri constructor throw instead of returning False.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The host is compared ordinally and without regard to case, so "LOCALHOST" matches,
            ' but a loopback IP address does not.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Event arguments for a finished manifest download; they hold the raw result array until
    ''' Result is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUpdateManifestCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Output values exactly as InvokeAsync delivered them; element 0 is the return value.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Byte()
            Get
                ' Throws when the call failed or was cancelled, so the array is only indexed after
                ' a successful reply.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event arguments for a finished manifest creation; the reply is read through Result in the
    ''' same way.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateUpdateManifestCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Byte()
            Get
                ' Rethrows the stored failure or reports cancellation before element 0 is cast to
                ' bytes.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event arguments for a finished installer check, with a Boolean result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RequireNewInstallerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' A failed or cancelled call throws here instead of returning a default False,
                ' which could otherwise be mistaken for "no new installer needed".
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
