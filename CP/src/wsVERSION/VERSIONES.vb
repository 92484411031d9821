' Acts as a SOAP client for a remote service whose operations return strings, dates and string
' arrays, grouped by the suffixes CP, GT and SM. Each operation is exposed three ways. A blocking
' function calls Invoke and casts element 0 of the reply. An Async pair starts InvokeAsync with a
' callback delegate created on first use. A private completion handler turns the base class's
' InvokeCompletedEventArgs into a typed event. The endpoint is read from application settings when
' the object is built, and a shared flag decides whether a later change of Url switches off the
' current user's default credentials. Callers either read results directly or attach a handler to
' the matching Completed event before starting an Async call.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsVERSION
    
    ''' <summary>
    ''' The binding name ties this client to the service's SOAP binding, and its namespace becomes
    ''' the default for request and response elements. DebuggerStepThrough makes the debugger step
    ''' over these members. The DesignerCategory value makes designers open the class as code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="VERSIONESSoap", [Namespace]:="http://updates.example:5001")>  _
    Public Class VERSIONES
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached callback for HelloWorldAsync. It stays Nothing until the first asynchronous call;
        ''' after that the same delegate, bound to OnHelloWorldOperationCompleted, is reused for
        ''' every later call on this instance.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the completion delegate for dummyAsync. It is created on first use, so an instance
        ''' that never calls asynchronously never allocates it.
        ''' </summary>
        Private dummyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for URLInstaladoresAsync. The base class calls it once per call,
        ''' when the reply, a failure or a cancellation arrives.
        ''' </summary>
        Private URLInstaladoresOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for USERInstaladoresAsync. It is assigned on first use and never
        ''' reset, so all later calls share it.
        ''' </summary>
        Private USERInstaladoresOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for PASSWORDInstaladoresAsync, bound to
        ''' OnPASSWORDInstaladoresOperationCompleted on first use.
        ''' </summary>
        Private PASSWORDInstaladoresOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback that routes VersionCPAsync replies to OnVersionCPOperationCompleted.
        ''' </summary>
        Private VersionCPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for FechaVersionCPAsync. Its handler wraps a reply whose result is a Date
        ''' rather than a String.
        ''' </summary>
        Private FechaVersionCPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for ResumenVersionCPAsync, created the first time that method runs.
        ''' </summary>
        Private ResumenVersionCPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for ResumenVersionCPPrecisoAsync, one of the two operations here that send an
        ''' argument and return a String array.
        ''' </summary>
        Private ResumenVersionCPPrecisoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for NAMEInstaladorCPAsync, reused across calls once it is set.
        ''' </summary>
        Private NAMEInstaladorCPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for PATHTInstaladorCPAsync, bound to its private completion handler on first
        ''' use.
        ''' </summary>
        Private PATHTInstaladorCPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for VersionGTAsync. It follows the same set-once pattern as the CP fields
        ''' above.
        ''' </summary>
        Private VersionGTOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for FechaVersionGTAsync, whose reply carries a Date.
        ''' </summary>
        Private FechaVersionGTOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for ResumenVersionGTAsync.
        ''' </summary>
        Private ResumenVersionGTOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for NAMEInstaladorGTAsync.
        ''' </summary>
        Private NAMEInstaladorGTOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for PATHTInstaladorGTAsync.
        ''' </summary>
        Private PATHTInstaladorGTOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for ResumenVersionGTPrecisoAsync. Like its CP counterpart, the call takes
        ''' version_instalada and yields a String array.
        ''' </summary>
        Private ResumenVersionGTPrecisoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for VersionSMAsync, left as Nothing until an SM version call is made
        ''' asynchronously.
        ''' </summary>
        Private VersionSMOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for FechaVersionSMAsync, whose reply carries a Date.
        ''' </summary>
        Private FechaVersionSMOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for ResumenVersionSMAsync.
        ''' </summary>
        Private ResumenVersionSMOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for PATHTInstaladorSMAsync.
        ''' </summary>
        Private PATHTInstaladorSMOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for NAMEInstaladorSMAsync.
        ''' </summary>
        Private NAMEInstaladorSMOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for VersionTPAsync, the first of the TP group.
        ''' </summary>
        Private VersionTPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for FechaVersionTPAsync, whose reply carries a Date.
        ''' </summary>
        Private FechaVersionTPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for ResumenVersionTPAsync.
        ''' </summary>
        Private ResumenVersionTPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for NAMEInstaladorTPAsync.
        ''' </summary>
        Private NAMEInstaladorTPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for PATHTInstaladorTPAsync, the last per-operation delegate.
        ''' </summary>
        Private PATHTInstaladorTPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Becomes True once a caller sets UseDefaultCredentials through this class, or when the
        ''' constructor's URL is not local. The Url setter clears default credentials only while
        ''' this is False, so it leaves an explicit choice alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first, so the protocol state exists before the Url and
            ' credential properties are touched.
            MyBase.New
            ' Assigns through the shadowing Url property below, so its setter runs while
            ' useDefaultCredentialsSetExplicitly still holds its default of False. If the stored
            ' setting is not an absolute URI, New Uri in IsLocalFileSystemWebService throws, at
            ' the latest on the next line, and construction fails.
            Me.Url = Global.CP.My.MySettings.Default.CP_wsVERSION_VERSIONES
            ' A local endpoint is one whose host is localhost on port 1024 or above. For that case
            ' the current user's default credentials are sent with each request.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowing setter, which marks the choice as explicit. The
                ' next line must come after it to undo that mark and leave the choice open for the
                ' Url setter to revert.
                Me.UseDefaultCredentials = true
                ' Reset to False so that a later move of Url to a non-local endpoint turns default
                ' credentials back off. Swapping this line with the previous one would leave the
                ' flag True and keep them on.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint, credentials stay at the base default. The flag is set
                ' True so the Url setter never touches UseDefaultCredentials on later changes.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This property shadows the base Url instead of overriding it. Code that holds this object
        ''' through a SoapHttpClientProtocol or WebClientProtocol reference sets the base property
        ''' directly and skips the credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the current URL is local, credentials were not chosen
                ' explicitly, and the new URL is not local. Example: an instance built with a
                ' localhost URL on port 8080 has the flag False, so setting Url to a remote host
                ' switches default credentials off before the new value is stored. Moving from one
                ' local URL to another keeps them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. A later
                    ' move back to a local URL does not turn default credentials on again, because
                    ' this setter only ever turns them off.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored only after the check, because the check must read the old
                ' value through MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any caller assignment, True or False, is recorded as an explicit
        ''' choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The value goes straight to the base class, which uses it when building each
                ' request.
                MyBase.UseDefaultCredentials = value
                ' After construction nothing in this class clears this flag, so from here on a Url
                ' change keeps whatever the caller chose.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        '''<remarks/>
        Public Event dummyCompleted As dummyCompletedEventHandler
        
        '''<remarks/>
        Public Event URLInstaladoresCompleted As URLInstaladoresCompletedEventHandler
        
        '''<remarks/>
        Public Event USERInstaladoresCompleted As USERInstaladoresCompletedEventHandler
        
        '''<remarks/>
        Public Event PASSWORDInstaladoresCompleted As PASSWORDInstaladoresCompletedEventHandler
        
        '''<remarks/>
        Public Event VersionCPCompleted As VersionCPCompletedEventHandler
        
        '''<remarks/>
        Public Event FechaVersionCPCompleted As FechaVersionCPCompletedEventHandler
        
        '''<remarks/>
        Public Event ResumenVersionCPCompleted As ResumenVersionCPCompletedEventHandler
        
        '''<remarks/>
        Public Event ResumenVersionCPPrecisoCompleted As ResumenVersionCPPrecisoCompletedEventHandler
        
        '''<remarks/>
        Public Event NAMEInstaladorCPCompleted As NAMEInstaladorCPCompletedEventHandler
        
        '''<remarks/>
        Public Event PATHTInstaladorCPCompleted As PATHTInstaladorCPCompletedEventHandler
        
        '''<remarks/>
        Public Event VersionGTCompleted As VersionGTCompletedEventHandler
        
        '''<remarks/>
        Public Event FechaVersionGTCompleted As FechaVersionGTCompletedEventHandler
        
        '''<remarks/>
        Public Event ResumenVersionGTCompleted As ResumenVersionGTCompletedEventHandler
        
        '''<remarks/>
        Public Event NAMEInstaladorGTCompleted As NAMEInstaladorGTCompletedEventHandler
        
        '''<remarks/>
        Public Event PATHTInstaladorGTCompleted As PATHTInstaladorGTCompletedEventHandler
        
        '''<remarks/>
        Public Event ResumenVersionGTPrecisoCompleted As ResumenVersionGTPrecisoCompletedEventHandler
        
        '''<remarks/>
        Public Event VersionSMCompleted As VersionSMCompletedEventHandler
        
        '''<remarks/>
        Public Event FechaVersionSMCompleted As FechaVersionSMCompletedEventHandler
        
        '''<remarks/>
        Public Event ResumenVersionSMCompleted As ResumenVersionSMCompletedEventHandler
        
        '''<remarks/>
        Public Event PATHTInstaladorSMCompleted As PATHTInstaladorSMCompletedEventHandler
        
        '''<remarks/>
        Public Event NAMEInstaladorSMCompleted As NAMEInstaladorSMCompletedEventHandler
        
        '''<remarks/>
        Public Event VersionTPCompleted As VersionTPCompletedEventHandler
        
        '''<remarks/>
        Public Event FechaVersionTPCompleted As FechaVersionTPCompletedEventHandler
        
        '''<remarks/>
        Public Event ResumenVersionTPCompleted As ResumenVersionTPCompletedEventHandler
        
        '''<remarks/>
        Public Event NAMEInstaladorTPCompleted As NAMEInstaladorTPCompletedEventHandler
        
        '''<remarks/>
        Public Event PATHTInstaladorTPCompleted As PATHTInstaladorTPCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/HelloWorld", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is a zero-length array, because -1 is its upper bound; that
            ' matches an operation with no parameters. Invoke serializes a wrapped, literal SOAP
            ' body, posts it to Url, blocks until the reply arrives, and throws if the service
            ' returns a fault or the transport fails.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' Only element 0 is read, because the reply array holds the return value first and
            ' this operation has no ByRef parameters.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync()
            ' The parameterless overload forwards Nothing as userState, so the completed event
            ' reports a UserState of Nothing.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The callback is created only once per instance, so each call does not allocate a new
            ' delegate.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' InvokeAsync returns at once and runs the request in the background. It later calls
            ' the delegate with an InvokeCompletedEventArgs, on the synchronization context
            ' captured when the call started, such as a UI thread.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the untyped SendOrPostCallback to the typed HelloWorldCompleted event.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the backing delegate that VB creates for the event. When
            ' no handler is attached, the reply, any error and any cancellation are all dropped
            ' without notice.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class passing an InvokeCompletedEventArgs to every
                ' callback it was given through InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed into the typed arguments, so
                ' one handler sees the reply array, the exception, the cancel flag and the
                ' caller's state together.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/dummy", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dummy() As String
            ' The call is the same as HelloWorld except for the operation name. The name passed to
            ' Invoke must match this method's name, because the base class uses it to find the
            ' SOAP attribute above.
            Dim results() As Object = Me.Invoke("dummy", New Object(-1) {})
            ' If the call failed, Invoke has already thrown, so this line runs only with a decoded
            ' reply.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub dummyAsync()
            ' With no userState given, Nothing is forwarded to the full overload.
            Me.dummyAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub dummyAsync(ByVal userState As Object)
            ' The dummy callback is set up here the first time this method runs.
            If (Me.dummyOperationCompleted Is Nothing) Then
                Me.dummyOperationCompleted = AddressOf Me.OndummyOperationCompleted
            End If
            ' The empty argument array and the cached delegate are handed to the base class; the
            ' method returns before any network reply arrives.
            Me.InvokeAsync("dummy", New Object(-1) {}, Me.dummyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the captured context when a dummy call ends, whether it succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OndummyOperationCompleted(ByVal arg As Object)
            ' The check on the backing delegate skips the cast and the allocation when nothing is
            ' listening.
            If (Not (Me.dummyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel with the results, so handlers must check them before
                ' trusting the reply.
                RaiseEvent dummyCompleted(Me, New dummyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/URLInstaladores", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function URLInstaladores() As String
            ' Blocks the calling thread for the whole round trip, so on a UI thread the interface
            ' freezes until the reply or a timeout; URLInstaladoresAsync avoids that.
            Dim results() As Object = Me.Invoke("URLInstaladores", New Object(-1) {})
            ' The single return value is cast to String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub URLInstaladoresAsync()
            ' Delegates to the two-argument overload with no state.
            Me.URLInstaladoresAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub URLInstaladoresAsync(ByVal userState As Object)
            ' Lazy creation of the URLInstaladores callback.
            If (Me.URLInstaladoresOperationCompleted Is Nothing) Then
                Me.URLInstaladoresOperationCompleted = AddressOf Me.OnURLInstaladoresOperationCompleted
            End If
            ' Starts the URLInstaladores request in the background. The userState comes back
            ' unchanged in the completed event, so one handler can tell overlapping calls apart.
            Me.InvokeAsync("URLInstaladores", New Object(-1) {}, Me.URLInstaladoresOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for URLInstaladoresAsync.
        ''' </summary>
        Private Sub OnURLInstaladoresOperationCompleted(ByVal arg As Object)
            ' Nothing is raised unless a handler was added to URLInstaladoresCompleted beforehand.
            If (Not (Me.URLInstaladoresCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments are built from the base class's completion data.
                RaiseEvent URLInstaladoresCompleted(Me, New URLInstaladoresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/USERInstaladores", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function USERInstaladores() As String
            ' The USERInstaladores request has no body parameters; the result comes from the first
            ' reply element.
            Dim results() As Object = Me.Invoke("USERInstaladores", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub USERInstaladoresAsync()
            ' Forwards Nothing as the user state.
            Me.USERInstaladoresAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub USERInstaladoresAsync(ByVal userState As Object)
            ' The USERInstaladores callback is created on first use.
            If (Me.USERInstaladoresOperationCompleted Is Nothing) Then
                Me.USERInstaladoresOperationCompleted = AddressOf Me.OnUSERInstaladoresOperationCompleted
            End If
            ' The request is queued on the base class's asynchronous machinery; the result arrives
            ' only through USERInstaladoresCompleted.
            Me.InvokeAsync("USERInstaladores", New Object(-1) {}, Me.USERInstaladoresOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the raw completion of USERInstaladoresAsync into the typed event.
        ''' </summary>
        Private Sub OnUSERInstaladoresOperationCompleted(ByVal arg As Object)
            ' An unhandled completion is dropped here, and so is any error it carries.
            If (Not (Me.USERInstaladoresCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the synchronization context captured when USERInstaladoresAsync was
                ' called.
                RaiseEvent USERInstaladoresCompleted(Me, New USERInstaladoresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/PASSWORDInstaladores", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PASSWORDInstaladores() As String
            ' Same round trip as the other string operations; a SOAP fault from the service
            ' surfaces here as an exception.
            Dim results() As Object = Me.Invoke("PASSWORDInstaladores", New Object(-1) {})
            ' The returned text is passed to the caller unchanged.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PASSWORDInstaladoresAsync()
            ' Convenience overload without user state.
            Me.PASSWORDInstaladoresAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PASSWORDInstaladoresAsync(ByVal userState As Object)
            ' Creates the PASSWORDInstaladores callback once.
            If (Me.PASSWORDInstaladoresOperationCompleted Is Nothing) Then
                Me.PASSWORDInstaladoresOperationCompleted = AddressOf Me.OnPASSWORDInstaladoresOperationCompleted
            End If
            ' Starts the request; this method never throws for a server fault, which instead
            ' appears in the event's Error.
            Me.InvokeAsync("PASSWORDInstaladores", New Object(-1) {}, Me.PASSWORDInstaladoresOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PASSWORDInstaladoresAsync.
        ''' </summary>
        Private Sub OnPASSWORDInstaladoresOperationCompleted(ByVal arg As Object)
            ' Skipped entirely when the event has no subscribers.
            If (Not (Me.PASSWORDInstaladoresCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The wrapped arguments carry the reply or the failure to the handler.
                RaiseEvent PASSWORDInstaladoresCompleted(Me, New PASSWORDInstaladoresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/VersionCP", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionCP() As String
            ' The VersionCP operation takes no arguments and replies with a single string.
            Dim results() As Object = Me.Invoke("VersionCP", New Object(-1) {})
            ' Element 0 is the return value of VersionCP.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VersionCPAsync()
            ' Forwards to the overload that accepts a user state.
            Me.VersionCPAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersionCPAsync(ByVal userState As Object)
            ' The callback for VersionCP is set once and then reused.
            If (Me.VersionCPOperationCompleted Is Nothing) Then
                Me.VersionCPOperationCompleted = AddressOf Me.OnVersionCPOperationCompleted
            End If
            ' Sends VersionCP in the background and returns immediately.
            Me.InvokeAsync("VersionCP", New Object(-1) {}, Me.VersionCPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles the end of a VersionCPAsync call.
        ''' </summary>
        Private Sub OnVersionCPOperationCompleted(ByVal arg As Object)
            ' Without a handler on VersionCPCompleted, the result is lost.
            If (Not (Me.VersionCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw completion data into VersionCPCompletedEventArgs.
                RaiseEvent VersionCPCompleted(Me, New VersionCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/FechaVersionCP", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FechaVersionCP() As Date
            ' The wrapped reply carries a Date for this operation, so the result is cast to Date
            ' instead of String.
            Dim results() As Object = Me.Invoke("FechaVersionCP", New Object(-1) {})
            ' The cast unboxes the value type that the deserializer placed in the first reply
            ' element.
            Return CType(results(0),Date)
        End Function
        
        '''<remarks/>
        Public Overloads Sub FechaVersionCPAsync()
            ' No user state is given, so Nothing is forwarded.
            Me.FechaVersionCPAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FechaVersionCPAsync(ByVal userState As Object)
            ' The FechaVersionCP callback is set up here on first use.
            If (Me.FechaVersionCPOperationCompleted Is Nothing) Then
                Me.FechaVersionCPOperationCompleted = AddressOf Me.OnFechaVersionCPOperationCompleted
            End If
            ' Queues the FechaVersionCP request; the Date result reaches callers only through
            ' FechaVersionCPCompleted.
            Me.InvokeAsync("FechaVersionCP", New Object(-1) {}, Me.FechaVersionCPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion bridge for FechaVersionCPAsync.
        ''' </summary>
        Private Sub OnFechaVersionCPOperationCompleted(ByVal arg As Object)
            ' Returns quietly when nobody listens.
            If (Not (Me.FechaVersionCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments receive the untyped results array that holds the Date.
                RaiseEvent FechaVersionCPCompleted(Me, New FechaVersionCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/ResumenVersionCP", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionCP() As String
            ' The ResumenVersionCP reply is a single string read from element 0.
            Dim results() As Object = Me.Invoke("ResumenVersionCP", New Object(-1) {})
            ' Returned without further processing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ResumenVersionCPAsync()
            ' Forwards Nothing as the state.
            Me.ResumenVersionCPAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ResumenVersionCPAsync(ByVal userState As Object)
            ' Lazy setup of the ResumenVersionCP callback.
            If (Me.ResumenVersionCPOperationCompleted Is Nothing) Then
                Me.ResumenVersionCPOperationCompleted = AddressOf Me.OnResumenVersionCPOperationCompleted
            End If
            ' Starts ResumenVersionCP asynchronously.
            Me.InvokeAsync("ResumenVersionCP", New Object(-1) {}, Me.ResumenVersionCPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Ends a ResumenVersionCPAsync call by raising the typed event.
        ''' </summary>
        Private Sub OnResumenVersionCPOperationCompleted(ByVal arg As Object)
            ' No subscribers means no event and no notice of failure.
            If (Not (Me.ResumenVersionCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds ResumenVersionCPCompletedEventArgs from the base class's completion data.
                RaiseEvent ResumenVersionCPCompleted(Me, New ResumenVersionCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/ResumenVersionCPPreciso", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionCPPreciso(ByVal version_instalada As String) As String()
            ' version_instalada is the only argument. It is sent as a child element of the wrapped
            ' request, and the reply is read as a String array rather than a single string.
            Dim results() As Object = Me.Invoke("ResumenVersionCPPreciso", New Object() {version_instalada})
            ' The cast expects the first reply element to be a String array.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ResumenVersionCPPrecisoAsync(ByVal version_instalada As String)
            ' The same version_instalada travels on, with Nothing as the state.
            Me.ResumenVersionCPPrecisoAsync(version_instalada, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ResumenVersionCPPrecisoAsync(ByVal version_instalada As String, ByVal userState As Object)
            ' The ResumenVersionCPPreciso callback is created only once.
            If (Me.ResumenVersionCPPrecisoOperationCompleted Is Nothing) Then
                Me.ResumenVersionCPPrecisoOperationCompleted = AddressOf Me.OnResumenVersionCPPrecisoOperationCompleted
            End If
            ' The argument is placed in a new array when the call starts, so a later reassignment
            ' of the caller's variable does not change this request.
            Me.InvokeAsync("ResumenVersionCPPreciso", New Object() {version_instalada}, Me.ResumenVersionCPPrecisoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the parameterised CP summary call.
        ''' </summary>
        Private Sub OnResumenVersionCPPrecisoOperationCompleted(ByVal arg As Object)
            ' Skips the work when ResumenVersionCPPrecisoCompleted has no handler.
            If (Not (Me.ResumenVersionCPPrecisoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results array passed on holds the String array returned by the service.
                RaiseEvent ResumenVersionCPPrecisoCompleted(Me, New ResumenVersionCPPrecisoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/NAMEInstaladorCP", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NAMEInstaladorCP() As String
            ' The NAMEInstaladorCP reply is read as a single string.
            Dim results() As Object = Me.Invoke("NAMEInstaladorCP", New Object(-1) {})
            ' Element 0 is the operation's return value.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub NAMEInstaladorCPAsync()
            ' Forwards Nothing as the user state.
            Me.NAMEInstaladorCPAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub NAMEInstaladorCPAsync(ByVal userState As Object)
            ' Sets up the NAMEInstaladorCP callback on first use.
            If (Me.NAMEInstaladorCPOperationCompleted Is Nothing) Then
                Me.NAMEInstaladorCPOperationCompleted = AddressOf Me.OnNAMEInstaladorCPOperationCompleted
            End If
            ' Starts NAMEInstaladorCP without blocking the caller.
            Me.InvokeAsync("NAMEInstaladorCP", New Object(-1) {}, Me.NAMEInstaladorCPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises NAMEInstaladorCPCompleted when the call ends.
        ''' </summary>
        Private Sub OnNAMEInstaladorCPOperationCompleted(ByVal arg As Object)
            ' A missing handler drops the completion.
            If (Not (Me.NAMEInstaladorCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes results, error, cancel flag and state into the typed arguments.
                RaiseEvent NAMEInstaladorCPCompleted(Me, New NAMEInstaladorCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/PATHTInstaladorCP", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PATHTInstaladorCP() As String
            ' Blocking call for PATHTInstaladorCP; it takes no parameters.
            Dim results() As Object = Me.Invoke("PATHTInstaladorCP", New Object(-1) {})
            ' The returned string is handed back as is.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PATHTInstaladorCPAsync()
            ' Forwards Nothing as the state.
            Me.PATHTInstaladorCPAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PATHTInstaladorCPAsync(ByVal userState As Object)
            ' The PATHTInstaladorCP callback is created once per instance.
            If (Me.PATHTInstaladorCPOperationCompleted Is Nothing) Then
                Me.PATHTInstaladorCPOperationCompleted = AddressOf Me.OnPATHTInstaladorCPOperationCompleted
            End If
            ' Queues PATHTInstaladorCP in the background.
            Me.InvokeAsync("PATHTInstaladorCP", New Object(-1) {}, Me.PATHTInstaladorCPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion bridge for PATHTInstaladorCPAsync.
        ''' </summary>
        Private Sub OnPATHTInstaladorCPOperationCompleted(ByVal arg As Object)
            ' Nothing happens unless a handler is attached.
            If (Not (Me.PATHTInstaladorCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base class's completion data for PATHTInstaladorCPCompleted.
                RaiseEvent PATHTInstaladorCPCompleted(Me, New PATHTInstaladorCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/VersionGT", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionGT() As String
            ' The first of the GT operations; it has the same parameterless shape as VersionCP.
            Dim results() As Object = Me.Invoke("VersionGT", New Object(-1) {})
            ' Element 0 holds the GT version string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VersionGTAsync()
            ' Forwards Nothing as the state.
            Me.VersionGTAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersionGTAsync(ByVal userState As Object)
            ' The VersionGT callback is created on first use.
            If (Me.VersionGTOperationCompleted Is Nothing) Then
                Me.VersionGTOperationCompleted = AddressOf Me.OnVersionGTOperationCompleted
            End If
            ' Sends VersionGT asynchronously.
            Me.InvokeAsync("VersionGT", New Object(-1) {}, Me.VersionGTOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Ends a VersionGTAsync call.
        ''' </summary>
        Private Sub OnVersionGTOperationCompleted(ByVal arg As Object)
            ' Skips the event when VersionGTCompleted has no handlers.
            If (Not (Me.VersionGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments carry the string result or the failure.
                RaiseEvent VersionGTCompleted(Me, New VersionGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/FechaVersionGT", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FechaVersionGT() As Date
            ' Like FechaVersionCP, this reply is a Date.
            Dim results() As Object = Me.Invoke("FechaVersionGT", New Object(-1) {})
            ' Unboxes the Date from the first reply element.
            Return CType(results(0),Date)
        End Function
        
        '''<remarks/>
        Public Overloads Sub FechaVersionGTAsync()
            ' No state is given, so Nothing is forwarded.
            Me.FechaVersionGTAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FechaVersionGTAsync(ByVal userState As Object)
            ' The FechaVersionGT callback is set up once.
            If (Me.FechaVersionGTOperationCompleted Is Nothing) Then
                Me.FechaVersionGTOperationCompleted = AddressOf Me.OnFechaVersionGTOperationCompleted
            End If
            ' Starts FechaVersionGT in the background.
            Me.InvokeAsync("FechaVersionGT", New Object(-1) {}, Me.FechaVersionGTOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion bridge for FechaVersionGTAsync.
        ''' </summary>
        Private Sub OnFechaVersionGTOperationCompleted(ByVal arg As Object)
            ' A completion with no subscriber is dropped.
            If (Not (Me.FechaVersionGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw completion data into FechaVersionGTCompletedEventArgs.
                RaiseEvent FechaVersionGTCompleted(Me, New FechaVersionGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/ResumenVersionGT", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionGT() As String
            ' The ResumenVersionGT reply is a single string.
            Dim results() As Object = Me.Invoke("ResumenVersionGT", New Object(-1) {})
            ' Returned unchanged.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ResumenVersionGTAsync()
            ' Forwards Nothing as the state.
            Me.ResumenVersionGTAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ResumenVersionGTAsync(ByVal userState As Object)
            ' Lazy setup of the ResumenVersionGT callback.
            If (Me.ResumenVersionGTOperationCompleted Is Nothing) Then
                Me.ResumenVersionGTOperationCompleted = AddressOf Me.OnResumenVersionGTOperationCompleted
            End If
            ' Queues the ResumenVersionGT request.
            Me.InvokeAsync("ResumenVersionGT", New Object(-1) {}, Me.ResumenVersionGTOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ResumenVersionGTCompleted at the end of the call.
        ''' </summary>
        Private Sub OnResumenVersionGTOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without a handler.
            If (Not (Me.ResumenVersionGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps results, error, cancel flag and state.
                RaiseEvent ResumenVersionGTCompleted(Me, New ResumenVersionGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/NAMEInstaladorGT", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NAMEInstaladorGT() As String
            ' Blocking call for NAMEInstaladorGT; it takes no parameters.
            Dim results() As Object = Me.Invoke("NAMEInstaladorGT", New Object(-1) {})
            ' Element 0 is the reply string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub NAMEInstaladorGTAsync()
            ' Forwards Nothing as the state.
            Me.NAMEInstaladorGTAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub NAMEInstaladorGTAsync(ByVal userState As Object)
            ' The NAMEInstaladorGT callback is created once.
            If (Me.NAMEInstaladorGTOperationCompleted Is Nothing) Then
                Me.NAMEInstaladorGTOperationCompleted = AddressOf Me.OnNAMEInstaladorGTOperationCompleted
            End If
            ' Starts NAMEInstaladorGT asynchronously.
            Me.InvokeAsync("NAMEInstaladorGT", New Object(-1) {}, Me.NAMEInstaladorGTOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion bridge for NAMEInstaladorGTAsync.
        ''' </summary>
        Private Sub OnNAMEInstaladorGTOperationCompleted(ByVal arg As Object)
            ' Dropped if unhandled.
            If (Not (Me.NAMEInstaladorGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments carry the outcome to the handler.
                RaiseEvent NAMEInstaladorGTCompleted(Me, New NAMEInstaladorGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/PATHTInstaladorGT", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PATHTInstaladorGT() As String
            ' Blocking call for PATHTInstaladorGT.
            Dim results() As Object = Me.Invoke("PATHTInstaladorGT", New Object(-1) {})
            ' The single string result is returned.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PATHTInstaladorGTAsync()
            ' Forwards Nothing as the state.
            Me.PATHTInstaladorGTAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PATHTInstaladorGTAsync(ByVal userState As Object)
            ' Sets up the PATHTInstaladorGT callback on first use.
            If (Me.PATHTInstaladorGTOperationCompleted Is Nothing) Then
                Me.PATHTInstaladorGTOperationCompleted = AddressOf Me.OnPATHTInstaladorGTOperationCompleted
            End If
            ' Queues PATHTInstaladorGT in the background.
            Me.InvokeAsync("PATHTInstaladorGT", New Object(-1) {}, Me.PATHTInstaladorGTOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PATHTInstaladorGTAsync.
        ''' </summary>
        Private Sub OnPATHTInstaladorGTOperationCompleted(ByVal arg As Object)
            ' Skipped without subscribers.
            If (Not (Me.PATHTInstaladorGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data into PATHTInstaladorGTCompletedEventArgs.
                RaiseEvent PATHTInstaladorGTCompleted(Me, New PATHTInstaladorGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/ResumenVersionGTPreciso", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionGTPreciso(ByVal version_instalada As String) As String()
            ' Same request shape as ResumenVersionCPPreciso: one string argument is sent and a
            ' String array comes back, but for the GT operation.
            Dim results() As Object = Me.Invoke("ResumenVersionGTPreciso", New Object() {version_instalada})
            ' Casts the first reply element to a String array.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ResumenVersionGTPrecisoAsync(ByVal version_instalada As String)
            ' Passes version_instalada on with Nothing as the state.
            Me.ResumenVersionGTPrecisoAsync(version_instalada, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ResumenVersionGTPrecisoAsync(ByVal version_instalada As String, ByVal userState As Object)
            ' The ResumenVersionGTPreciso callback is created once.
            If (Me.ResumenVersionGTPrecisoOperationCompleted Is Nothing) Then
                Me.ResumenVersionGTPrecisoOperationCompleted = AddressOf Me.OnResumenVersionGTPrecisoOperationCompleted
            End If
            ' The argument array is built at call time and the request runs in the background.
            Me.InvokeAsync("ResumenVersionGTPreciso", New Object() {version_instalada}, Me.ResumenVersionGTPrecisoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion bridge for the parameterised GT summary call.
        ''' </summary>
        Private Sub OnResumenVersionGTPrecisoOperationCompleted(ByVal arg As Object)
            ' No event is raised without a handler.
            If (Not (Me.ResumenVersionGTPrecisoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results array handed on holds the returned String array.
                RaiseEvent ResumenVersionGTPrecisoCompleted(Me, New ResumenVersionGTPrecisoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/VersionSM", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionSM() As String
            ' The first of the SM operations; it takes no parameters and returns a string.
            Dim results() As Object = Me.Invoke("VersionSM", New Object(-1) {})
            ' Element 0 holds the SM version string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VersionSMAsync()
            ' Forwards Nothing as the state.
            Me.VersionSMAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersionSMAsync(ByVal userState As Object)
            ' The VersionSM callback is created on first use.
            If (Me.VersionSMOperationCompleted Is Nothing) Then
                Me.VersionSMOperationCompleted = AddressOf Me.OnVersionSMOperationCompleted
            End If
            ' Starts VersionSM asynchronously.
            Me.InvokeAsync("VersionSM", New Object(-1) {}, Me.VersionSMOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Ends a VersionSMAsync call.
        ''' </summary>
        Private Sub OnVersionSMOperationCompleted(ByVal arg As Object)
            ' Dropped when VersionSMCompleted has no handlers.
            If (Not (Me.VersionSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the outcome for the typed event.
                RaiseEvent VersionSMCompleted(Me, New VersionSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/FechaVersionSM", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FechaVersionSM() As Date
            ' The SM date operation also returns a Date.
            Dim results() As Object = Me.Invoke("FechaVersionSM", New Object(-1) {})
            ' Unboxes the Date from element 0.
            Return CType(results(0),Date)
        End Function
        
        '''<remarks/>
        Public Overloads Sub FechaVersionSMAsync()
            ' Forwards Nothing as the state.
            Me.FechaVersionSMAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FechaVersionSMAsync(ByVal userState As Object)
            ' Sets up the FechaVersionSM callback once.
            If (Me.FechaVersionSMOperationCompleted Is Nothing) Then
                Me.FechaVersionSMOperationCompleted = AddressOf Me.OnFechaVersionSMOperationCompleted
            End If
            ' Queues FechaVersionSM in the background.
            Me.InvokeAsync("FechaVersionSM", New Object(-1) {}, Me.FechaVersionSMOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion bridge for FechaVersionSMAsync.
        ''' </summary>
        Private Sub OnFechaVersionSMOperationCompleted(ByVal arg As Object)
            ' Skipped when nobody listens.
            If (Not (Me.FechaVersionSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data into FechaVersionSMCompletedEventArgs.
                RaiseEvent FechaVersionSMCompleted(Me, New FechaVersionSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/ResumenVersionSM", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionSM() As String
            ' The ResumenVersionSM reply is a single string; the SM group has no Preciso variant.
            Dim results() As Object = Me.Invoke("ResumenVersionSM", New Object(-1) {})
            ' Returned unchanged.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ResumenVersionSMAsync()
            ' Forwards Nothing as the state.
            Me.ResumenVersionSMAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ResumenVersionSMAsync(ByVal userState As Object)
            ' The ResumenVersionSM callback is created once.
            If (Me.ResumenVersionSMOperationCompleted Is Nothing) Then
                Me.ResumenVersionSMOperationCompleted = AddressOf Me.OnResumenVersionSMOperationCompleted
            End If
            ' Starts ResumenVersionSM in the background.
            Me.InvokeAsync("ResumenVersionSM", New Object(-1) {}, Me.ResumenVersionSMOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ResumenVersionSMCompleted when the call ends.
        ''' </summary>
        Private Sub OnResumenVersionSMOperationCompleted(ByVal arg As Object)
            ' No handler means no event.
            If (Not (Me.ResumenVersionSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps results, error, cancel flag and state.
                RaiseEvent ResumenVersionSMCompleted(Me, New ResumenVersionSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/PATHTInstaladorSM", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PATHTInstaladorSM() As String
            ' Blocking call for PATHTInstaladorSM.
            Dim results() As Object = Me.Invoke("PATHTInstaladorSM", New Object(-1) {})
            ' Element 0 is the reply string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PATHTInstaladorSMAsync()
            ' Forwards Nothing as the state.
            Me.PATHTInstaladorSMAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PATHTInstaladorSMAsync(ByVal userState As Object)
            ' Sets up the PATHTInstaladorSM callback on first use.
            If (Me.PATHTInstaladorSMOperationCompleted Is Nothing) Then
                Me.PATHTInstaladorSMOperationCompleted = AddressOf Me.OnPATHTInstaladorSMOperationCompleted
            End If
            ' Queues PATHTInstaladorSM asynchronously.
            Me.InvokeAsync("PATHTInstaladorSM", New Object(-1) {}, Me.PATHTInstaladorSMOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion bridge for PATHTInstaladorSMAsync.
        ''' </summary>
        Private Sub OnPATHTInstaladorSMOperationCompleted(ByVal arg As Object)
            ' Dropped if unhandled.
            If (Not (Me.PATHTInstaladorSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments carry the outcome.
                RaiseEvent PATHTInstaladorSMCompleted(Me, New PATHTInstaladorSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/NAMEInstaladorSM", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NAMEInstaladorSM() As String
            ' Blocking call for NAMEInstaladorSM.
            Dim results() As Object = Me.Invoke("NAMEInstaladorSM", New Object(-1) {})
            ' The single string result is returned.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub NAMEInstaladorSMAsync()
            ' Forwards Nothing as the state.
            Me.NAMEInstaladorSMAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub NAMEInstaladorSMAsync(ByVal userState As Object)
            ' The NAMEInstaladorSM callback is created once.
            If (Me.NAMEInstaladorSMOperationCompleted Is Nothing) Then
                Me.NAMEInstaladorSMOperationCompleted = AddressOf Me.OnNAMEInstaladorSMOperationCompleted
            End If
            ' Starts NAMEInstaladorSM in the background.
            Me.InvokeAsync("NAMEInstaladorSM", New Object(-1) {}, Me.NAMEInstaladorSMOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for NAMEInstaladorSMAsync.
        ''' </summary>
        Private Sub OnNAMEInstaladorSMOperationCompleted(ByVal arg As Object)
            ' Skipped without subscribers.
            If (Not (Me.NAMEInstaladorSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data into NAMEInstaladorSMCompletedEventArgs.
                RaiseEvent NAMEInstaladorSMCompleted(Me, New NAMEInstaladorSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/VersionTP", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionTP() As String
            ' The first of the TP operations; it has the same parameterless string shape as the
            ' other Version calls.
            Dim results() As Object = Me.Invoke("VersionTP", New Object(-1) {})
            ' Element 0 holds the TP version string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VersionTPAsync()
            ' Forwards Nothing as the state.
            Me.VersionTPAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersionTPAsync(ByVal userState As Object)
            ' The VersionTP callback is created on first use.
            If (Me.VersionTPOperationCompleted Is Nothing) Then
                Me.VersionTPOperationCompleted = AddressOf Me.OnVersionTPOperationCompleted
            End If
            ' Sends VersionTP asynchronously.
            Me.InvokeAsync("VersionTP", New Object(-1) {}, Me.VersionTPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Ends a VersionTPAsync call.
        ''' </summary>
        Private Sub OnVersionTPOperationCompleted(ByVal arg As Object)
            ' Dropped when VersionTPCompleted has no handlers.
            If (Not (Me.VersionTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the outcome for the typed event.
                RaiseEvent VersionTPCompleted(Me, New VersionTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/FechaVersionTP", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FechaVersionTP() As Date
            ' The TP date operation returns a Date, like the other three Fecha operations.
            Dim results() As Object = Me.Invoke("FechaVersionTP", New Object(-1) {})
            ' Unboxes the Date from the first reply element.
            Return CType(results(0),Date)
        End Function
        
        '''<remarks/>
        Public Overloads Sub FechaVersionTPAsync()
            ' Forwards Nothing as the state.
            Me.FechaVersionTPAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FechaVersionTPAsync(ByVal userState As Object)
            ' Sets up the FechaVersionTP callback once.
            If (Me.FechaVersionTPOperationCompleted Is Nothing) Then
                Me.FechaVersionTPOperationCompleted = AddressOf Me.OnFechaVersionTPOperationCompleted
            End If
            ' Queues FechaVersionTP in the background.
            Me.InvokeAsync("FechaVersionTP", New Object(-1) {}, Me.FechaVersionTPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion bridge for FechaVersionTPAsync.
        ''' </summary>
        Private Sub OnFechaVersionTPOperationCompleted(ByVal arg As Object)
            ' Skipped when nobody listens.
            If (Not (Me.FechaVersionTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data into FechaVersionTPCompletedEventArgs.
                RaiseEvent FechaVersionTPCompleted(Me, New FechaVersionTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/ResumenVersionTP", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionTP() As String
            ' The ResumenVersionTP reply is a single string.
            Dim results() As Object = Me.Invoke("ResumenVersionTP", New Object(-1) {})
            ' Returned unchanged.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ResumenVersionTPAsync()
            ' Forwards Nothing as the state.
            Me.ResumenVersionTPAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ResumenVersionTPAsync(ByVal userState As Object)
            ' The ResumenVersionTP callback is created once.
            If (Me.ResumenVersionTPOperationCompleted Is Nothing) Then
                Me.ResumenVersionTPOperationCompleted = AddressOf Me.OnResumenVersionTPOperationCompleted
            End If
            ' Starts ResumenVersionTP in the background.
            Me.InvokeAsync("ResumenVersionTP", New Object(-1) {}, Me.ResumenVersionTPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ResumenVersionTPCompleted when the call ends.
        ''' </summary>
        Private Sub OnResumenVersionTPOperationCompleted(ByVal arg As Object)
            ' No handler means no event.
            If (Not (Me.ResumenVersionTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps results, error, cancel flag and state.
                RaiseEvent ResumenVersionTPCompleted(Me, New ResumenVersionTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/NAMEInstaladorTP", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NAMEInstaladorTP() As String
            ' Blocking call for NAMEInstaladorTP.
            Dim results() As Object = Me.Invoke("NAMEInstaladorTP", New Object(-1) {})
            ' Element 0 is the reply string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub NAMEInstaladorTPAsync()
            ' Forwards Nothing as the state.
            Me.NAMEInstaladorTPAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub NAMEInstaladorTPAsync(ByVal userState As Object)
            ' The NAMEInstaladorTP callback is created on first use.
            If (Me.NAMEInstaladorTPOperationCompleted Is Nothing) Then
                Me.NAMEInstaladorTPOperationCompleted = AddressOf Me.OnNAMEInstaladorTPOperationCompleted
            End If
            ' Queues NAMEInstaladorTP asynchronously.
            Me.InvokeAsync("NAMEInstaladorTP", New Object(-1) {}, Me.NAMEInstaladorTPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion bridge for NAMEInstaladorTPAsync.
        ''' </summary>
        Private Sub OnNAMEInstaladorTPOperationCompleted(ByVal arg As Object)
            ' Dropped if unhandled.
            If (Not (Me.NAMEInstaladorTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments carry the outcome.
                RaiseEvent NAMEInstaladorTPCompleted(Me, New NAMEInstaladorTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example:5001/PATHTInstaladorTP", RequestNamespace:="http://updates.example:5001", ResponseNamespace:="http://updates.example:5001", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PATHTInstaladorTP() As String
            ' Blocking call for PATHTInstaladorTP, the last operation in this client.
            Dim results() As Object = Me.Invoke("PATHTInstaladorTP", New Object(-1) {})
            ' The single string result is returned.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PATHTInstaladorTPAsync()
            ' Forwards Nothing as the state.
            Me.PATHTInstaladorTPAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PATHTInstaladorTPAsync(ByVal userState As Object)
            ' Sets up the PATHTInstaladorTP callback once.
            If (Me.PATHTInstaladorTPOperationCompleted Is Nothing) Then
                Me.PATHTInstaladorTPOperationCompleted = AddressOf Me.OnPATHTInstaladorTPOperationCompleted
            End If
            ' Starts PATHTInstaladorTP in the background.
            Me.InvokeAsync("PATHTInstaladorTP", New Object(-1) {}, Me.PATHTInstaladorTPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PATHTInstaladorTPAsync.
        ''' </summary>
        Private Sub OnPATHTInstaladorTPOperationCompleted(ByVal arg As Object)
            ' Skipped without subscribers.
            If (Not (Me.PATHTInstaladorTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data into PATHTInstaladorTPCompletedEventArgs.
                RaiseEvent PATHTInstaladorTPCompleted(Me, New PATHTInstaladorTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which cancels the pending asynchronous call started with
            ' this userState. That call's completed event then reports Cancelled instead of a
            ' usable result.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a service on this machine: the host must be localhost,
        ''' compared without regard to case, and the port must be 1024 or higher. The result drives
        ''' both the constructor's credential choice and the Url setter's decision to turn default
        ''' credentials off.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing reference, or one identical to the shared String.Empty instance, counts as
            ' not local and is never parsed.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri requires an absolute URI and throws UriFormatException otherwise; the
            ' exception reaches the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port is the explicit port, or the scheme's default when none is given. Example: host
            ' LocalHost on port 8080 gives True. The same host with no port over http uses 80 and
            ' gives False. A numeric loopback address on 8080 also gives False, because only the
            ' host name text is compared.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
