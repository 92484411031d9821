Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' This is the SOAP client for FECredService. Each operation has a blocking method, two Async
''' overloads (with and without userState), and a Completed event. The endpoint URL comes from
''' application settings. For a local endpoint, default credentials are handled automatically
''' until the caller sets them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="FECredServiceSOAP", [Namespace]:="http://ar.gob.afip.wsfecred/FECredService/")>  _
Public Class FECredService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' There is one callback field per operation. Each starts as Nothing and is set on the
    ''' first call to that operation's Async method.
    ''' </summary>
    Private dummyOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Only the userState overload of consultarComprobantesAsync assigns this field. That overload
    ''' then passes it to InvokeAsync on every call, and the blocking consultarComprobantes never
    ''' reads it.
    ''' </summary>
    Private consultarComprobantesOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' After the first rechazarNotaDCAsync call, this holds the delegate bound to
    ''' OnrechazarNotaDCOperationCompleted. If another operation reused it, that operation's
    ''' completions would be raised as rechazarNotaDCCompleted.
    ''' </summary>
    Private rechazarNotaDCOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the cached callback for the plural consultarCtasCtes query. The field below serves
    ''' the singular consultarCtaCte, and the two names differ by only a few letters, so mixing them
    ''' up would raise the wrong Completed event.
    ''' </summary>
    Private consultarCtasCtesOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the cached callback for consultarCtaCte. Like every field in this group, it lives as
    ''' long as the proxy instance, and no shown code resets it to Nothing.
    ''' </summary>
    Private consultarCtaCteOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for informarCancelacionTotalFECred. It is assigned on the first
    ''' asynchronous call and reused by each later one on this instance.
    ''' </summary>
    Private informarCancelacionTotalFECredOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for aceptarFECred. It holds no request data, since that travels in the
    ''' array given to InvokeAsync, so one cached delegate serves calls with different arguments.
    ''' </summary>
    Private aceptarFECredOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for rechazarFECred. It is kept apart from the rechazarNotaDC field,
    ''' even though both operations send a list of motivoRechazo items.
    ''' </summary>
    Private rechazarFECredOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for informarFacturaAgtDptoCltv. Its handler raises
    ''' informarFacturaAgtDptoCltvCompleted.
    ''' </summary>
    Private informarFacturaAgtDptoCltvOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for consultarFacturasAgtDptoCltv. Like the rest, it is created lazily,
    ''' so a proxy used only through blocking calls never allocates it.
    ''' </summary>
    Private consultarFacturasAgtDptoCltvOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for consultarCuentasComitente, a query whose request carries only
    ''' authRequest.
    ''' </summary>
    Private consultarCuentasComitenteOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for consultarObligadoRecepcion. Despite the similar name, it is
    ''' separate from consultarMontoObligadoRecepcionOperationCompleted further down, and each
    ''' points at its own handler.
    ''' </summary>
    Private consultarObligadoRecepcionOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for consultarTiposRetenciones. Its completion carries a result type of
    ''' its own, not the shared code-description type.
    ''' </summary>
    Private consultarTiposRetencionesOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for consultarTiposMotivosRechazo. Its handler raises an event separate
    ''' from the other two code-description lookups. That event is the only way a subscriber can
    ''' tell the three apart, since their result types are the same.
    ''' </summary>
    Private consultarTiposMotivosRechazoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for consultarTiposFormasCancelacion, the second of the three lookups
    ''' that return ConsultarCodigoDescripcionReturnType.
    ''' </summary>
    Private consultarTiposFormasCancelacionOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for obtenerRemitos. It is assigned the first time obtenerRemitosAsync
    ''' runs with a userState argument, and the shorter overload always reaches that point by
    ''' forwarding.
    ''' </summary>
    Private obtenerRemitosOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for consultarHistorialEstadosComprobante. The comprobante history and
    ''' the account history below each keep their own field and event.
    ''' </summary>
    Private consultarHistorialEstadosComprobanteOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for consultarHistorialEstadosCtaCte, bound to the handler that raises
    ''' consultarHistorialEstadosCtaCteCompleted.
    ''' </summary>
    Private consultarHistorialEstadosCtaCteOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for consultarTiposAjustesOperacion, the third lookup that shares the
    ''' code-description result type.
    ''' </summary>
    Private consultarTiposAjustesOperacionOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the callback for consultarMontoObligadoRecepcion. Each operation in this class has a
    ''' set like this one: a field, an event, a private handler, and matching blocking and async
    ''' methods. A new operation would follow the same set.
    ''' </summary>
    Private consultarMontoObligadoRecepcionOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' While this is False, moving Url from a local endpoint to a non-local one clears
    ''' UseDefaultCredentials. It becomes True once the caller sets UseDefaultCredentials, or in
    ''' the constructor when the configured URL is not local.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    '''<remarks/>
    Public Sub New()
        ' Visual Basic requires this call to be the first statement of the constructor. The Url
        ' and credential logic below therefore acts on a fully built base object whose
        ' UseDefaultCredentials still holds the base default.
        MyBase.New
        ' This assignment goes through the shadowed Url setter below while
        ' useDefaultCredentialsSetExplicitly still holds its default False. The URL comes from
        ' application settings and is read once per instance. A later change to that setting
        ' does not reach a proxy that already exists.
        Me.Url = Global.FE.WSFECred.My.MySettings.Default.Melrilia_Facturacion_Electronica_WsFECred_FECredService
        ' Me.Url reads back through the shadowed getter, so the check sees exactly what the setter
        ' stored. A configured localhost URL on port 8080 takes the first branch. The same host
        ' with no port takes the Else branch, because http then defaults to port 80, which is
        ' below 1024.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' A local endpoint gets the default credentials of the running security context,
            ' with no setup by the caller.
            Me.UseDefaultCredentials = true
            ' This must come after the line above. Setting UseDefaultCredentials through this
            ' class also marks the choice as explicit, and this line undoes that. It keeps a
            ' later move of Url to a non-local endpoint able to clear the default credentials.
            ' With the two lines swapped, the flag would stay True and the default credentials
            ' would go on being sent after such a move.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' A non-local starting URL is marked explicit. From then on, Url changes on this
            ' instance never touch UseDefaultCredentials, which keeps the base default.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' This is Shadows, not Overrides. The credential rule runs only when Url is set through a
    ''' FECredService reference. Set through a reference typed as a base class, the value goes
    ''' straight to the base property and the rule is skipped.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            ' Reading Url has no side effect. Only an assignment through this class can change the
            ' credentials.
            Return MyBase.Url
        End Get
        Set
            ' MyBase.Url is read before the assignment below, so this test compares the old
            ' URL with the new one. All three conditions must hold: the old URL is local, the
            ' caller never set UseDefaultCredentials, and the new URL is not local. For
            ' example, a change from host localhost on port 8080 to any other host clears
            ' them. A change between two non-local hosts leaves them as they are. So does any
            ' change made after the caller set UseDefaultCredentials.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' This writes MyBase rather than Me so that useDefaultCredentialsSetExplicitly
                ' stays False; going through Me would set it to True. This setter only ever
                ' clears the credentials. Moving back to a local URL later does not turn them
                ' on again.
                MyBase.UseDefaultCredentials = false
            End If
            ' The assignment must stay after the test above. If it came first, the test would
            ' compare the new URL with itself and never clear the credentials.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Like Url, this is Shadows. Only an assignment made through a FECredService reference
    ''' marks the choice explicit.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            ' This getter reflects any change the Url setter made, because that setter writes
            ' MyBase.UseDefaultCredentials directly instead of going through this property.
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            ' The base property holds the value the requests actually use. The flag below only
            ' steers the Url setter and takes no part in any request.
            MyBase.UseDefaultCredentials = value
            ' Any assignment, False included, marks the choice explicit. After that the Url
            ' setter leaves the credentials alone.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    '''<remarks/>
    Public Event dummyCompleted As dummyCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarComprobantesCompleted As consultarComprobantesCompletedEventHandler
    
    '''<remarks/>
    Public Event rechazarNotaDCCompleted As rechazarNotaDCCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarCtasCtesCompleted As consultarCtasCtesCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarCtaCteCompleted As consultarCtaCteCompletedEventHandler
    
    '''<remarks/>
    Public Event informarCancelacionTotalFECredCompleted As informarCancelacionTotalFECredCompletedEventHandler
    
    '''<remarks/>
    Public Event aceptarFECredCompleted As aceptarFECredCompletedEventHandler
    
    '''<remarks/>
    Public Event rechazarFECredCompleted As rechazarFECredCompletedEventHandler
    
    '''<remarks/>
    Public Event informarFacturaAgtDptoCltvCompleted As informarFacturaAgtDptoCltvCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarFacturasAgtDptoCltvCompleted As consultarFacturasAgtDptoCltvCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarCuentasComitenteCompleted As consultarCuentasComitenteCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarObligadoRecepcionCompleted As consultarObligadoRecepcionCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarTiposRetencionesCompleted As consultarTiposRetencionesCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarTiposMotivosRechazoCompleted As consultarTiposMotivosRechazoCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarTiposFormasCancelacionCompleted As consultarTiposFormasCancelacionCompletedEventHandler
    
    '''<remarks/>
    Public Event obtenerRemitosCompleted As obtenerRemitosCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarHistorialEstadosComprobanteCompleted As consultarHistorialEstadosComprobanteCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarHistorialEstadosCtaCteCompleted As consultarHistorialEstadosCtaCteCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarTiposAjustesOperacionCompleted As consultarTiposAjustesOperacionCompletedEventHandler
    
    '''<remarks/>
    Public Event consultarMontoObligadoRecepcionCompleted As consultarMontoObligadoRecepcionCompletedEventHandler
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/dummy", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function dummy() As <System.Xml.Serialization.XmlElementAttribute("dummyResponse", [Namespace]:="http://ar.gob.afip.wsfecred/FECredService/")> DummyResponseType
        ' New Object(-1) {} is an empty array, since the upper bound -1 gives zero elements.
        ' dummy takes no request parameters. With the bare style, the response element itself
        ' is results(0).
        Dim results() As Object = Me.Invoke("dummy", New Object(-1) {})
        ' Invoke throws SoapException when the service answers with a SOAP fault, so this cast
        ' sees only a deserialized response. If results(0) holds another type, CType throws
        ' InvalidCastException.
        Return CType(results(0),DummyResponseType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub dummyAsync()
        ' This passes Nothing as the user state, so UserState cannot tell this call's
        ' completion apart from other calls made the same way.
        Me.dummyAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub dummyAsync(ByVal userState As Object)
        ' The callback delegate is created on the first async call of this operation and
        ' reused by every later one.
        If (Me.dummyOperationCompleted Is Nothing) Then
            ' AddressOf binds the delegate to this instance, so the completion runs
            ' OndummyOperationCompleted on the proxy that started the call. The base class's
            ' event-based async machinery posts it through the synchronization context captured
            ' when InvokeAsync was called. In a Windows Forms app, for example, the handler
            ' therefore runs on the thread that called dummyAsync.
            Me.dummyOperationCompleted = AddressOf Me.OndummyOperationCompleted
        End If
        ' This returns at once. The outcome, including a fault, arrives only through
        ' dummyCompleted and never as an exception from this method.
        Me.InvokeAsync("dummy", New Object(-1) {}, Me.dummyOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This receives the completion of each dummyAsync call made on this instance. arg arrives
    ''' typed as Object because SendOrPostCallback takes a single Object parameter.
    ''' </summary>
    Private Sub OndummyOperationCompleted(ByVal arg As Object)
        ' The completion is raised only when at least one handler is attached. With none, the
        ' result and any error of the async call are dropped without notice.
        If (Not (Me.dummyCompletedEvent) Is Nothing) Then
            ' The cast gives typed access to the four values passed on below. A value of any other
            ' type would make CType throw InvalidCastException inside the callback.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed on unchanged. A failed call
            ' is reported here, not to the code that started it.
            RaiseEvent dummyCompleted(Me, New dummyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarComprobantes", RequestElementName:="consultarComprobantesRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarComprobantes(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal rolCUITRepresentada As RolSimpleType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal CUITContraparte As Long, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal CUITContraparteSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codTipoCmp As Short, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal codTipoCmpSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal estadoCmp As EstadoCmpSimpleType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal estadoCmpSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal fecha As FiltroFechaType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codCtaCte As Long, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal codCtaCteSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal estadoCtaCte As EstadoCtaCteSimpleType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal estadoCtaCteSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nroPagina As Short, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal nroPaginaSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("consultarCmpReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarCmpReturnType
        ' Invoke finds the operation by this name string, so the string must match the method
        ' name. The array must list every parameter, the Specified flags included, in
        ' signature order. Each xxxSpecified flag is never sent itself, but it decides whether
        ' its partner value is. With nroPaginaSpecified False, no page element is sent
        ' whatever nroPagina holds. With it True, a nroPagina of 0 is sent as 0. fecha has no
        ' flag: Nothing leaves it out, and any other value is always sent.
        Dim results() As Object = Me.Invoke("consultarComprobantes", New Object() {authRequest, rolCUITRepresentada, CUITContraparte, CUITContraparteSpecified, codTipoCmp, codTipoCmpSpecified, estadoCmp, estadoCmpSpecified, fecha, codCtaCte, codCtaCteSpecified, estadoCtaCte, estadoCtaCteSpecified, nroPagina, nroPaginaSpecified})
        ' With the wrapped style, the response wrapper is stripped and the consultarCmpReturn
        ' child lands at index 0. The method has no ByRef parameters, so nothing follows it in
        ' results.
        Return CType(results(0),ConsultarCmpReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarComprobantesAsync(ByVal authRequest As AuthRequestType, ByVal rolCUITRepresentada As RolSimpleType, ByVal CUITContraparte As Long, ByVal CUITContraparteSpecified As Boolean, ByVal codTipoCmp As Short, ByVal codTipoCmpSpecified As Boolean, ByVal estadoCmp As EstadoCmpSimpleType, ByVal estadoCmpSpecified As Boolean, ByVal fecha As FiltroFechaType, ByVal codCtaCte As Long, ByVal codCtaCteSpecified As Boolean, ByVal estadoCtaCte As EstadoCtaCteSimpleType, ByVal estadoCtaCteSpecified As Boolean, ByVal nroPagina As Short, ByVal nroPaginaSpecified As Boolean)
        ' This forwards with Nothing as userState. The parameter list must stay in step with
        ' the overload below.
        Me.consultarComprobantesAsync(authRequest, rolCUITRepresentada, CUITContraparte, CUITContraparteSpecified, codTipoCmp, codTipoCmpSpecified, estadoCmp, estadoCmpSpecified, fecha, codCtaCte, codCtaCteSpecified, estadoCtaCte, estadoCtaCteSpecified, nroPagina, nroPaginaSpecified, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarComprobantesAsync(ByVal authRequest As AuthRequestType, ByVal rolCUITRepresentada As RolSimpleType, ByVal CUITContraparte As Long, ByVal CUITContraparteSpecified As Boolean, ByVal codTipoCmp As Short, ByVal codTipoCmpSpecified As Boolean, ByVal estadoCmp As EstadoCmpSimpleType, ByVal estadoCmpSpecified As Boolean, ByVal fecha As FiltroFechaType, ByVal codCtaCte As Long, ByVal codCtaCteSpecified As Boolean, ByVal estadoCtaCte As EstadoCtaCteSimpleType, ByVal estadoCtaCteSpecified As Boolean, ByVal nroPagina As Short, ByVal nroPaginaSpecified As Boolean, ByVal userState As Object)
        ' The shorter overload always arrives here too, so both overloads share one cached
        ' delegate for this operation.
        If (Me.consultarComprobantesOperationCompleted Is Nothing) Then
            ' Binding to OnconsultarComprobantesOperationCompleted ties every async completion of
            ' this operation to consultarComprobantesCompleted and to no other event.
            Me.consultarComprobantesOperationCompleted = AddressOf Me.OnconsultarComprobantesOperationCompleted
        End If
        ' This array must match the one in consultarComprobantes element for element. The two
        ' lists are kept separately, and a change to one alone makes the async and blocking
        ' calls send different requests.
        Me.InvokeAsync("consultarComprobantes", New Object() {authRequest, rolCUITRepresentada, CUITContraparte, CUITContraparteSpecified, codTipoCmp, codTipoCmpSpecified, estadoCmp, estadoCmpSpecified, fecha, codCtaCte, codCtaCteSpecified, estadoCtaCte, estadoCtaCteSpecified, nroPagina, nroPaginaSpecified}, Me.consultarComprobantesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is called with the outcome of each finished consultarComprobantesAsync call, whether
    ''' that call succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub OnconsultarComprobantesOperationCompleted(ByVal arg As Object)
        ' Like dummy, the completion is dropped when no handler is attached, including any
        ' error from the request.
        If (Not (Me.consultarComprobantesCompletedEvent) Is Nothing) Then
            ' Cancelled is True for a call stopped through CancelAsync with its userState. The
            ' raised event carries that flag, so handlers can ignore the result of such a call.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' UserState is the object given to the long overload, or Nothing from the short one.
            ' Comparing it is how a handler pairs this event with its request when several
            ' consultarComprobantes calls are in flight.
            RaiseEvent consultarComprobantesCompleted(Me, New consultarComprobantesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/rechazarNotaDC", RequestElementName:="rechazarNotaDCRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function rechazarNotaDC(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idComprobante As IdComprobanteType, <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlArrayItemAttribute("motivoRechazo", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> ByVal arrayMotivosRechazo() As MotivoRechazoType) As <System.Xml.Serialization.XmlElementAttribute("rechazarNotaDCReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> RechazarNotaDCReturnType
        ' The motivoRechazo items are declared non-nullable, so Nothing entries in
        ' arrayMotivosRechazo are not written. A Nothing array sends no list element at all.
        Dim results() As Object = Me.Invoke("rechazarNotaDC", New Object() {authRequest, idComprobante, arrayMotivosRechazo})
        ' A successful reply deserializes as RechazarNotaDCReturnType. No other operation here
        ' uses that type, unlike the OperacionFECredReturnType shared by the account actions.
        Return CType(results(0),RechazarNotaDCReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub rechazarNotaDCAsync(ByVal authRequest As AuthRequestType, ByVal idComprobante As IdComprobanteType, ByVal arrayMotivosRechazo() As MotivoRechazoType)
        ' This short form suits a single call in flight. When several run at once, the overload
        ' with userState lets each rechazarNotaDCCompleted be matched to its request.
        Me.rechazarNotaDCAsync(authRequest, idComprobante, arrayMotivosRechazo, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub rechazarNotaDCAsync(ByVal authRequest As AuthRequestType, ByVal idComprobante As IdComprobanteType, ByVal arrayMotivosRechazo() As MotivoRechazoType, ByVal userState As Object)
        ' rechazarNotaDCOperationCompleted stays Nothing until this first async call. The blocking
        ' rechazarNotaDC never touches it.
        If (Me.rechazarNotaDCOperationCompleted Is Nothing) Then
            ' The delegate must target OnrechazarNotaDCOperationCompleted. Pointing it at another
            ' handler would report these results under another operation's event.
            Me.rechazarNotaDCOperationCompleted = AddressOf Me.OnrechazarNotaDCOperationCompleted
        End If
        ' The order authRequest, idComprobante, arrayMotivosRechazo must follow the parameters of
        ' rechazarNotaDC, because Invoke and InvokeAsync match array entries to that method's
        ' parameters by position. userState is not serialized; it only comes back on the
        ' completion event.
        Me.InvokeAsync("rechazarNotaDC", New Object() {authRequest, idComprobante, arrayMotivosRechazo}, Me.rechazarNotaDCOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This handles completion of rechazarNotaDCAsync. It is private and reached only through the
    ''' cached delegate.
    ''' </summary>
    Private Sub OnrechazarNotaDCOperationCompleted(ByVal arg As Object)
        ' rechazarNotaDCCompletedEvent is the backing delegate that Visual Basic generates for the
        ' rechazarNotaDCCompleted event. Nothing means no handler is attached.
        If (Not (Me.rechazarNotaDCCompletedEvent) Is Nothing) Then
            ' The base passes the completion data untyped through SendOrPostCallback, so it is
            ' cast back here.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Sender is Me, so a handler shared by several proxies can tell which one finished
            ' from the sender argument.
            RaiseEvent rechazarNotaDCCompleted(Me, New rechazarNotaDCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarCtasCtes", RequestElementName:="consultarCtasCtesRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarCtasCtes(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal rolCUITRepresentada As RolSimpleType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal CUITContraparte As Long, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal CUITContraparteSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal fecha As FiltroFechaType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal estadoCtaCte As EstadoCtaCteSimpleType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal estadoCtaCteSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nroPagina As Short, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal nroPaginaSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("consultarCtasCtesReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarCtasCtesReturnType
        ' Unlike consultarComprobantes, this takes no comprobante type, comprobante state or
        ' account code filter. fecha has no Specified flag, so Nothing leaves it out.
        Dim results() As Object = Me.Invoke("consultarCtasCtes", New Object() {authRequest, rolCUITRepresentada, CUITContraparte, CUITContraparteSpecified, fecha, estadoCtaCte, estadoCtaCteSpecified, nroPagina, nroPaginaSpecified})
        ' The consultarCtasCtesReturn element at index 0 becomes ConsultarCtasCtesReturnType. The
        ' paging pair nroPagina and nroPaginaSpecified follows the same Specified rule as in
        ' consultarComprobantes.
        Return CType(results(0),ConsultarCtasCtesReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarCtasCtesAsync(ByVal authRequest As AuthRequestType, ByVal rolCUITRepresentada As RolSimpleType, ByVal CUITContraparte As Long, ByVal CUITContraparteSpecified As Boolean, ByVal fecha As FiltroFechaType, ByVal estadoCtaCte As EstadoCtaCteSimpleType, ByVal estadoCtaCteSpecified As Boolean, ByVal nroPagina As Short, ByVal nroPaginaSpecified As Boolean)
        ' The nine request values pass through unchanged and in the same order; only the Nothing
        ' userState is added.
        Me.consultarCtasCtesAsync(authRequest, rolCUITRepresentada, CUITContraparte, CUITContraparteSpecified, fecha, estadoCtaCte, estadoCtaCteSpecified, nroPagina, nroPaginaSpecified, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarCtasCtesAsync(ByVal authRequest As AuthRequestType, ByVal rolCUITRepresentada As RolSimpleType, ByVal CUITContraparte As Long, ByVal CUITContraparteSpecified As Boolean, ByVal fecha As FiltroFechaType, ByVal estadoCtaCte As EstadoCtaCteSimpleType, ByVal estadoCtaCteSpecified As Boolean, ByVal nroPagina As Short, ByVal nroPaginaSpecified As Boolean, ByVal userState As Object)
        ' The first async call for consultarCtasCtes finds this field still Nothing and fills it.
        If (Me.consultarCtasCtesOperationCompleted Is Nothing) Then
            ' This is bound to OnconsultarCtasCtesOperationCompleted, not to the singular
            ' consultarCtaCte handler, whose name is easy to confuse with it.
            Me.consultarCtasCtesOperationCompleted = AddressOf Me.OnconsultarCtasCtesOperationCompleted
        End If
        ' The nine entries must follow the parameter order of consultarCtasCtes, because each is
        ' matched to the parameter in the same position. A flag moved to another index would be
        ' applied to the wrong parameter.
        Me.InvokeAsync("consultarCtasCtes", New Object() {authRequest, rolCUITRepresentada, CUITContraparte, CUITContraparteSpecified, fecha, estadoCtaCte, estadoCtaCteSpecified, nroPagina, nroPaginaSpecified}, Me.consultarCtasCtesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for consultarCtasCtesAsync.
    ''' </summary>
    Private Sub OnconsultarCtasCtesOperationCompleted(ByVal arg As Object)
        ' The backing field is read when the call completes, not when it starts. A handler
        ' attached after the call began but before it finished is therefore still raised.
        If (Not (Me.consultarCtasCtesCompletedEvent) Is Nothing) Then
            ' invokeArgs.Error is set when the request failed, and a SOAP fault returned by the
            ' service counts as such a failure. In the async path the exception is reported here
            ' instead of being thrown.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Like every operation on this proxy, the event is raised on whatever context the base
            ' class posted the callback to.
            RaiseEvent consultarCtasCtesCompleted(Me, New consultarCtasCtesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarCtaCte", RequestElementName:="consultarCtaCteRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarCtaCte(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idCtaCte As IdCtaCteType) As <System.Xml.Serialization.XmlElementAttribute("consultarCtaCteReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarCtaCteReturnType
        ' This looks up one account by idCtaCte. There are no optional parameters and no
        ' Specified flags.
        Dim results() As Object = Me.Invoke("consultarCtaCte", New Object() {authRequest, idCtaCte})
        ' The consultarCtaCteReturn element at index 0 is cast to ConsultarCtaCteReturnType. The
        ' method checks no arguments, so a Nothing idCtaCte is simply left out of the request
        ' rather than rejected here.
        Return CType(results(0),ConsultarCtaCteReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarCtaCteAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType)
        ' Both arguments pass through unchanged, with Nothing as userState.
        Me.consultarCtaCteAsync(authRequest, idCtaCte, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarCtaCteAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType, ByVal userState As Object)
        ' The lazy initialization here uses this operation's own field and no other.
        If (Me.consultarCtaCteOperationCompleted Is Nothing) Then
            ' This binds to the singular handler; the plural query has its own handler.
            Me.consultarCtaCteOperationCompleted = AddressOf Me.OnconsultarCtaCteOperationCompleted
        End If
        ' Only authRequest and idCtaCte are serialized into the SOAP request. userState stays on
        ' the client side.
        Me.InvokeAsync("consultarCtaCte", New Object() {authRequest, idCtaCte}, Me.consultarCtaCteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for consultarCtaCteAsync.
    ''' </summary>
    Private Sub OnconsultarCtaCteOperationCompleted(ByVal arg As Object)
        ' consultarCtaCteCompletedEvent is Nothing when no handler has been added, whether through
        ' AddHandler or a Handles clause.
        If (Not (Me.consultarCtaCteCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' RaiseEvent runs every handler synchronously inside this callback, so a slow handler
            ' holds up the posting context, such as a UI thread, until it returns.
            RaiseEvent consultarCtaCteCompleted(Me, New consultarCtaCteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/informarCancelacionTotalFECred", RequestElementName:="informarCancelacionTotalFECredRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function informarCancelacionTotalFECred(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idCtaCte As IdCtaCteType, <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlArrayItemAttribute("codigoDescripcion", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> ByVal arrayFormasCancelacion() As CodigoDescripcionType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal importeCancelacion As Decimal) As <System.Xml.Serialization.XmlElementAttribute("operacionFECredReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> OperacionFECredReturnType
        ' importeCancelacion has no Specified flag, so it is always sent: a 0 goes out as 0
        ' rather than being omitted. The items of arrayFormasCancelacion are declared
        ' non-nullable, so Nothing entries are not written as elements.
        Dim results() As Object = Me.Invoke("informarCancelacionTotalFECred", New Object() {authRequest, idCtaCte, arrayFormasCancelacion, importeCancelacion})
        ' The reply element is operacionFECredReturn. aceptarFECred, rechazarFECred and
        ' informarFacturaAgtDptoCltv use the same element name and type.
        Return CType(results(0),OperacionFECredReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub informarCancelacionTotalFECredAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType, ByVal arrayFormasCancelacion() As CodigoDescripcionType, ByVal importeCancelacion As Decimal)
        ' importeCancelacion is a Decimal passed by value, so the amount is fixed at the moment of
        ' this call.
        Me.informarCancelacionTotalFECredAsync(authRequest, idCtaCte, arrayFormasCancelacion, importeCancelacion, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub informarCancelacionTotalFECredAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType, ByVal arrayFormasCancelacion() As CodigoDescripcionType, ByVal importeCancelacion As Decimal, ByVal userState As Object)
        ' This is the lazy setup of this operation's callback field.
        If (Me.informarCancelacionTotalFECredOperationCompleted Is Nothing) Then
            ' This binds to the handler that raises informarCancelacionTotalFECredCompleted.
            Me.informarCancelacionTotalFECredOperationCompleted = AddressOf Me.OninformarCancelacionTotalFECredOperationCompleted
        End If
        ' The four entries match informarCancelacionTotalFECred in order. The Decimal is boxed
        ' into the Object array.
        Me.InvokeAsync("informarCancelacionTotalFECred", New Object() {authRequest, idCtaCte, arrayFormasCancelacion, importeCancelacion}, Me.informarCancelacionTotalFECredOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for informarCancelacionTotalFECredAsync.
    ''' </summary>
    Private Sub OninformarCancelacionTotalFECredOperationCompleted(ByVal arg As Object)
        ' The handler checks the backing delegate of informarCancelacionTotalFECredCompleted
        ' before doing any work.
        If (Not (Me.informarCancelacionTotalFECredCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' When the call succeeded, the Results array passed on holds at index 0 the same kind
            ' of OperacionFECredReturnType object that the blocking call returns.
            RaiseEvent informarCancelacionTotalFECredCompleted(Me, New informarCancelacionTotalFECredCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/aceptarFECred", RequestElementName:="aceptarFECredRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function aceptarFECred(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idCtaCte As IdCtaCteType, <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlArrayItemAttribute("confirmarNota", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> ByVal arrayConfirmarNotasDC() As ConfirmarNotaDCType, <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlArrayItemAttribute("codigoDescripcion", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> ByVal arrayFormasCancelacion() As CodigoDescripcionType, <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlArrayItemAttribute("retencion", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> ByVal arrayRetenciones() As RetencionType, <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlArrayItemAttribute("ajuste", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> ByVal arrayAjustesOperacion() As AjusteOperacionType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal tipoCancelacion As TipoCancelacionSimpleType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal tipoCancelacionSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal importeCancelado As Decimal, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal importeCanceladoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal importeTotalRetPesos As Decimal, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal importeTotalRetPesosSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal importeEmbargoPesos As Decimal, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal importeEmbargoPesosSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal saldoAceptado As Decimal, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codMoneda As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cotizacionMonedaUlt As Decimal) As <System.Xml.Serialization.XmlElementAttribute("operacionFECredReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> OperacionFECredReturnType
        ' tipoCancelacion, importeCancelado, importeTotalRetPesos and importeEmbargoPesos are
        ' sent only when their Specified flag is True. For example, importeEmbargoPesos 1500
        ' with importeEmbargoPesosSpecified False sends no embargo amount at all.
        ' saldoAceptado and cotizacionMonedaUlt have no flag, so they are always sent, 0
        ' included. codMoneda is left out when Nothing.
        Dim results() As Object = Me.Invoke("aceptarFECred", New Object() {authRequest, idCtaCte, arrayConfirmarNotasDC, arrayFormasCancelacion, arrayRetenciones, arrayAjustesOperacion, tipoCancelacion, tipoCancelacionSpecified, importeCancelado, importeCanceladoSpecified, importeTotalRetPesos, importeTotalRetPesosSpecified, importeEmbargoPesos, importeEmbargoPesosSpecified, saldoAceptado, codMoneda, cotizacionMonedaUlt})
        ' This is the largest request in the class: seventeen values, four of them lists and four
        ' of them paired with Specified flags. The reply arrives as operacionFECredReturn at index
        ' 0.
        Return CType(results(0),OperacionFECredReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub aceptarFECredAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType, ByVal arrayConfirmarNotasDC() As ConfirmarNotaDCType, ByVal arrayFormasCancelacion() As CodigoDescripcionType, ByVal arrayRetenciones() As RetencionType, ByVal arrayAjustesOperacion() As AjusteOperacionType, ByVal tipoCancelacion As TipoCancelacionSimpleType, ByVal tipoCancelacionSpecified As Boolean, ByVal importeCancelado As Decimal, ByVal importeCanceladoSpecified As Boolean, ByVal importeTotalRetPesos As Decimal, ByVal importeTotalRetPesosSpecified As Boolean, ByVal importeEmbargoPesos As Decimal, ByVal importeEmbargoPesosSpecified As Boolean, ByVal saldoAceptado As Decimal, ByVal codMoneda As String, ByVal cotizacionMonedaUlt As Decimal)
        ' All seventeen values pass through in order before the Nothing userState. Swapping two
        ' parameters of the same type, such as saldoAceptado and cotizacionMonedaUlt, would still
        ' compile and would silently exchange the amounts.
        Me.aceptarFECredAsync(authRequest, idCtaCte, arrayConfirmarNotasDC, arrayFormasCancelacion, arrayRetenciones, arrayAjustesOperacion, tipoCancelacion, tipoCancelacionSpecified, importeCancelado, importeCanceladoSpecified, importeTotalRetPesos, importeTotalRetPesosSpecified, importeEmbargoPesos, importeEmbargoPesosSpecified, saldoAceptado, codMoneda, cotizacionMonedaUlt, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub aceptarFECredAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType, ByVal arrayConfirmarNotasDC() As ConfirmarNotaDCType, ByVal arrayFormasCancelacion() As CodigoDescripcionType, ByVal arrayRetenciones() As RetencionType, ByVal arrayAjustesOperacion() As AjusteOperacionType, ByVal tipoCancelacion As TipoCancelacionSimpleType, ByVal tipoCancelacionSpecified As Boolean, ByVal importeCancelado As Decimal, ByVal importeCanceladoSpecified As Boolean, ByVal importeTotalRetPesos As Decimal, ByVal importeTotalRetPesosSpecified As Boolean, ByVal importeEmbargoPesos As Decimal, ByVal importeEmbargoPesosSpecified As Boolean, ByVal saldoAceptado As Decimal, ByVal codMoneda As String, ByVal cotizacionMonedaUlt As Decimal, ByVal userState As Object)
        ' This is the lazy setup of the aceptarFECred callback.
        If (Me.aceptarFECredOperationCompleted Is Nothing) Then
            ' The delegate must target OnaceptarFECredOperationCompleted so that results surface
            ' as aceptarFECredCompleted.
            Me.aceptarFECredOperationCompleted = AddressOf Me.OnaceptarFECredOperationCompleted
        End If
        ' The array must list the same seventeen values in the same order as aceptarFECred, or the
        ' async call and the blocking call send different requests.
        Me.InvokeAsync("aceptarFECred", New Object() {authRequest, idCtaCte, arrayConfirmarNotasDC, arrayFormasCancelacion, arrayRetenciones, arrayAjustesOperacion, tipoCancelacion, tipoCancelacionSpecified, importeCancelado, importeCanceladoSpecified, importeTotalRetPesos, importeTotalRetPesosSpecified, importeEmbargoPesos, importeEmbargoPesosSpecified, saldoAceptado, codMoneda, cotizacionMonedaUlt}, Me.aceptarFECredOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for aceptarFECredAsync.
    ''' </summary>
    Private Sub OnaceptarFECredOperationCompleted(ByVal arg As Object)
        ' Nothing happens here unless aceptarFECredCompleted has at least one handler.
        If (Not (Me.aceptarFECredCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Cancelled flag is passed on as given, so a handler can tell a call ended through
            ' CancelAsync from one that completed.
            RaiseEvent aceptarFECredCompleted(Me, New aceptarFECredCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/rechazarFECred", RequestElementName:="rechazarFECredRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function rechazarFECred(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idCtaCte As IdCtaCteType, <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlArrayItemAttribute("motivoRechazo", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> ByVal arrayMotivosRechazo() As MotivoRechazoType) As <System.Xml.Serialization.XmlElementAttribute("operacionFECredReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> OperacionFECredReturnType
        ' The same list rule as rechazarNotaDC applies. The difference is that the target here
        ' is a current account (idCtaCte), not a single comprobante, and the result is the
        ' shared OperacionFECredReturnType.
        Dim results() As Object = Me.Invoke("rechazarFECred", New Object() {authRequest, idCtaCte, arrayMotivosRechazo})
        ' The reply is cast from index 0 to OperacionFECredReturnType, the shared result of the
        ' account actions.
        Return CType(results(0),OperacionFECredReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub rechazarFECredAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType, ByVal arrayMotivosRechazo() As MotivoRechazoType)
        ' This forwards with Nothing as userState.
        Me.rechazarFECredAsync(authRequest, idCtaCte, arrayMotivosRechazo, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub rechazarFECredAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType, ByVal arrayMotivosRechazo() As MotivoRechazoType, ByVal userState As Object)
        ' The first rechazarFECredAsync call fills this operation's field.
        If (Me.rechazarFECredOperationCompleted Is Nothing) Then
            ' This binds to OnrechazarFECredOperationCompleted, not to the similarly named
            ' rechazarNotaDC handler.
            Me.rechazarFECredOperationCompleted = AddressOf Me.OnrechazarFECredOperationCompleted
        End If
        ' The three values keep the order of rechazarFECred, with the rejection list third.
        Me.InvokeAsync("rechazarFECred", New Object() {authRequest, idCtaCte, arrayMotivosRechazo}, Me.rechazarFECredOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for rechazarFECredAsync.
    ''' </summary>
    Private Sub OnrechazarFECredOperationCompleted(ByVal arg As Object)
        ' The handler checks the backing delegate of rechazarFECredCompleted first.
        If (Not (Me.rechazarFECredCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState reach the handler exactly as the base reported them.
            RaiseEvent rechazarFECredCompleted(Me, New rechazarFECredCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/informarFacturaAgtDptoCltv", RequestElementName:="informarFacturaAgtDptoCltvRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function informarFacturaAgtDptoCltv(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idCtaCte As IdCtaCteType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal ctaComitente As CuentaComitenteType) As <System.Xml.Serialization.XmlElementAttribute("operacionFECredReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> OperacionFECredReturnType
        ' ctaComitente has no Specified flag. Nothing leaves it out of the request, and any
        ' other value is always sent with the account.
        Dim results() As Object = Me.Invoke("informarFacturaAgtDptoCltv", New Object() {authRequest, idCtaCte, ctaComitente})
        ' The result is cast to OperacionFECredReturnType, read from the operacionFECredReturn
        ' element at index 0.
        Return CType(results(0),OperacionFECredReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub informarFacturaAgtDptoCltvAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType, ByVal ctaComitente As CuentaComitenteType)
        ' This forwards the three values with Nothing as userState.
        Me.informarFacturaAgtDptoCltvAsync(authRequest, idCtaCte, ctaComitente, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub informarFacturaAgtDptoCltvAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType, ByVal ctaComitente As CuentaComitenteType, ByVal userState As Object)
        ' This is lazy setup, keyed to this operation's own field.
        If (Me.informarFacturaAgtDptoCltvOperationCompleted Is Nothing) Then
            ' This binds to the handler that raises informarFacturaAgtDptoCltvCompleted.
            Me.informarFacturaAgtDptoCltvOperationCompleted = AddressOf Me.OninformarFacturaAgtDptoCltvOperationCompleted
        End If
        ' The order authRequest, idCtaCte, ctaComitente must match informarFacturaAgtDptoCltv.
        Me.InvokeAsync("informarFacturaAgtDptoCltv", New Object() {authRequest, idCtaCte, ctaComitente}, Me.informarFacturaAgtDptoCltvOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for informarFacturaAgtDptoCltvAsync.
    ''' </summary>
    Private Sub OninformarFacturaAgtDptoCltvOperationCompleted(ByVal arg As Object)
        ' The handler checks for subscribers to informarFacturaAgtDptoCltvCompleted.
        If (Not (Me.informarFacturaAgtDptoCltvCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event's sender is this proxy instance.
            RaiseEvent informarFacturaAgtDptoCltvCompleted(Me, New informarFacturaAgtDptoCltvCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarFacturasAgtDptoCltv", RequestElementName:="consultarFacturasAgtDptoCltvRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarFacturasAgtDptoCltv(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idCtaCte As IdCtaCteType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal filtroFecha As FiltroFechaType) As <System.Xml.Serialization.XmlElementAttribute("consultarFacturasAgtDptoCltvReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarFacturasAgtDptoCltvReturnType
        ' filtroFecha is a reference type with no flag. Nothing leaves the date filter out of
        ' the request.
        Dim results() As Object = Me.Invoke("consultarFacturasAgtDptoCltv", New Object() {authRequest, idCtaCte, filtroFecha})
        ' The consultarFacturasAgtDptoCltvReturn element at index 0 is cast to its own result
        ' type, which no other operation returns.
        Return CType(results(0),ConsultarFacturasAgtDptoCltvReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarFacturasAgtDptoCltvAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType, ByVal filtroFecha As FiltroFechaType)
        ' This forwards idCtaCte and filtroFecha unchanged, with Nothing as userState.
        Me.consultarFacturasAgtDptoCltvAsync(authRequest, idCtaCte, filtroFecha, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarFacturasAgtDptoCltvAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType, ByVal filtroFecha As FiltroFechaType, ByVal userState As Object)
        ' The first async call for this operation fills the field.
        If (Me.consultarFacturasAgtDptoCltvOperationCompleted Is Nothing) Then
            ' This binds to OnconsultarFacturasAgtDptoCltvOperationCompleted. Its neighbour
            ' informarFacturaAgtDptoCltv has a separate handler.
            Me.consultarFacturasAgtDptoCltvOperationCompleted = AddressOf Me.OnconsultarFacturasAgtDptoCltvOperationCompleted
        End If
        ' The three entries keep the order of consultarFacturasAgtDptoCltv. A Nothing filtroFecha
        ' still takes its slot, so the positions stay aligned.
        Me.InvokeAsync("consultarFacturasAgtDptoCltv", New Object() {authRequest, idCtaCte, filtroFecha}, Me.consultarFacturasAgtDptoCltvOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for consultarFacturasAgtDptoCltvAsync.
    ''' </summary>
    Private Sub OnconsultarFacturasAgtDptoCltvOperationCompleted(ByVal arg As Object)
        ' The handler checks for subscribers to consultarFacturasAgtDptoCltvCompleted.
        If (Not (Me.consultarFacturasAgtDptoCltvCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised with this proxy as sender and the base's four values passed on.
            RaiseEvent consultarFacturasAgtDptoCltvCompleted(Me, New consultarFacturasAgtDptoCltvCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarCuentasComitente", RequestElementName:="consultarCuentasComitenteRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarCuentasComitente(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType) As <System.Xml.Serialization.XmlElementAttribute("consultarCuentasComitenteReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarCuentasComitenteReturnType
        ' Only credentials are sent. The accounts returned are those the service ties to the
        ' authenticated requester.
        Dim results() As Object = Me.Invoke("consultarCuentasComitente", New Object() {authRequest})
        ' The result is read from consultarCuentasComitenteReturn at index 0 and cast to its own
        ' type.
        Return CType(results(0),ConsultarCuentasComitenteReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarCuentasComitenteAsync(ByVal authRequest As AuthRequestType)
        ' This forwards authRequest alone, with Nothing as userState.
        Me.consultarCuentasComitenteAsync(authRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarCuentasComitenteAsync(ByVal authRequest As AuthRequestType, ByVal userState As Object)
        ' This is lazy setup of the consultarCuentasComitente callback.
        If (Me.consultarCuentasComitenteOperationCompleted Is Nothing) Then
            ' This binds to the handler that raises consultarCuentasComitenteCompleted.
            Me.consultarCuentasComitenteOperationCompleted = AddressOf Me.OnconsultarCuentasComitenteOperationCompleted
        End If
        ' The single-entry array matches the single parameter of consultarCuentasComitente.
        Me.InvokeAsync("consultarCuentasComitente", New Object() {authRequest}, Me.consultarCuentasComitenteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for consultarCuentasComitenteAsync.
    ''' </summary>
    Private Sub OnconsultarCuentasComitenteOperationCompleted(ByVal arg As Object)
        ' The handler checks for subscribers to consultarCuentasComitenteCompleted.
        If (Not (Me.consultarCuentasComitenteCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised with the base's results, error, cancel flag and userState.
            RaiseEvent consultarCuentasComitenteCompleted(Me, New consultarCuentasComitenteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarObligadoRecepcion", RequestElementName:="consultarObligadoRecepcionRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarObligadoRecepcion(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cuitConsultada As Long) As <System.Xml.Serialization.XmlElementAttribute("consultarObligadoRecepcionReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> consultarObligadoRecepcionReturnType
        ' cuitConsultada is a Long with no Specified flag, so it is always sent; 0 goes out as
        ' 0.
        Dim results() As Object = Me.Invoke("consultarObligadoRecepcion", New Object() {authRequest, cuitConsultada})
        ' The result is cast to consultarObligadoRecepcionReturnType, a type name that starts in
        ' lower case as declared. A different casing would not compile under this name.
        Return CType(results(0),consultarObligadoRecepcionReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarObligadoRecepcionAsync(ByVal authRequest As AuthRequestType, ByVal cuitConsultada As Long)
        ' The Long cuitConsultada is passed by value, with Nothing as userState.
        Me.consultarObligadoRecepcionAsync(authRequest, cuitConsultada, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarObligadoRecepcionAsync(ByVal authRequest As AuthRequestType, ByVal cuitConsultada As Long, ByVal userState As Object)
        ' This is lazy setup of this operation's callback field.
        If (Me.consultarObligadoRecepcionOperationCompleted Is Nothing) Then
            ' This binds to OnconsultarObligadoRecepcionOperationCompleted, not to the handler for
            ' consultarMontoObligadoRecepcion.
            Me.consultarObligadoRecepcionOperationCompleted = AddressOf Me.OnconsultarObligadoRecepcionOperationCompleted
        End If
        ' The order authRequest, cuitConsultada must match consultarObligadoRecepcion. The Long is
        ' boxed into the array.
        Me.InvokeAsync("consultarObligadoRecepcion", New Object() {authRequest, cuitConsultada}, Me.consultarObligadoRecepcionOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for consultarObligadoRecepcionAsync.
    ''' </summary>
    Private Sub OnconsultarObligadoRecepcionOperationCompleted(ByVal arg As Object)
        ' The handler checks for subscribers to consultarObligadoRecepcionCompleted.
        If (Not (Me.consultarObligadoRecepcionCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised with this proxy as sender.
            RaiseEvent consultarObligadoRecepcionCompleted(Me, New consultarObligadoRecepcionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarTiposRetenciones", RequestElementName:="consultarTiposRetencionesRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarTiposRetenciones(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType) As <System.Xml.Serialization.XmlElementAttribute("consultarTiposRetencionesReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarTiposRetencionesReturnType
        ' This lookup sends only authRequest. Its result type is specific to it, unlike the
        ' three code-description lookups.
        Dim results() As Object = Me.Invoke("consultarTiposRetenciones", New Object() {authRequest})
        ' The consultarTiposRetencionesReturn element at index 0 becomes
        ' ConsultarTiposRetencionesReturnType.
        Return CType(results(0),ConsultarTiposRetencionesReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarTiposRetencionesAsync(ByVal authRequest As AuthRequestType)
        ' This forwards authRequest with Nothing as userState.
        Me.consultarTiposRetencionesAsync(authRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarTiposRetencionesAsync(ByVal authRequest As AuthRequestType, ByVal userState As Object)
        ' This is lazy setup of the consultarTiposRetenciones callback.
        If (Me.consultarTiposRetencionesOperationCompleted Is Nothing) Then
            ' This binds to the handler that raises consultarTiposRetencionesCompleted.
            Me.consultarTiposRetencionesOperationCompleted = AddressOf Me.OnconsultarTiposRetencionesOperationCompleted
        End If
        ' The request carries authRequest and nothing else.
        Me.InvokeAsync("consultarTiposRetenciones", New Object() {authRequest}, Me.consultarTiposRetencionesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for consultarTiposRetencionesAsync.
    ''' </summary>
    Private Sub OnconsultarTiposRetencionesOperationCompleted(ByVal arg As Object)
        ' The handler checks for subscribers to consultarTiposRetencionesCompleted.
        If (Not (Me.consultarTiposRetencionesCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised with the base's four values unchanged.
            RaiseEvent consultarTiposRetencionesCompleted(Me, New consultarTiposRetencionesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarTiposMotivosRechazo", RequestElementName:="consultarTiposMotivosRechazoRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarTiposMotivosRechazo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType) As <System.Xml.Serialization.XmlElementAttribute("codigoDescripcionReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarCodigoDescripcionReturnType
        ' consultarTiposMotivosRechazo, consultarTiposFormasCancelacion and
        ' consultarTiposAjustesOperacion all return ConsultarCodigoDescripcionReturnType. A
        ' handler cannot tell which lookup a result came from by its type alone.
        Dim results() As Object = Me.Invoke("consultarTiposMotivosRechazo", New Object() {authRequest})
        ' The codigoDescripcionReturn element at index 0 is cast to the shared
        ' ConsultarCodigoDescripcionReturnType.
        Return CType(results(0),ConsultarCodigoDescripcionReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarTiposMotivosRechazoAsync(ByVal authRequest As AuthRequestType)
        ' This forwards authRequest with Nothing as userState.
        Me.consultarTiposMotivosRechazoAsync(authRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarTiposMotivosRechazoAsync(ByVal authRequest As AuthRequestType, ByVal userState As Object)
        ' This is lazy setup of this lookup's own callback field.
        If (Me.consultarTiposMotivosRechazoOperationCompleted Is Nothing) Then
            ' This must stay bound to OnconsultarTiposMotivosRechazoOperationCompleted. The three
            ' code-description lookups return the same type, so only their separate events tell
            ' them apart.
            Me.consultarTiposMotivosRechazoOperationCompleted = AddressOf Me.OnconsultarTiposMotivosRechazoOperationCompleted
        End If
        ' The operation name string selects which of the three lookups is sent, since their
        ' single-entry arrays are identical.
        Me.InvokeAsync("consultarTiposMotivosRechazo", New Object() {authRequest}, Me.consultarTiposMotivosRechazoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for consultarTiposMotivosRechazoAsync.
    ''' </summary>
    Private Sub OnconsultarTiposMotivosRechazoOperationCompleted(ByVal arg As Object)
        ' The handler checks for subscribers to consultarTiposMotivosRechazoCompleted.
        If (Not (Me.consultarTiposMotivosRechazoCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event name, not the result type, identifies this lookup to a subscriber.
            RaiseEvent consultarTiposMotivosRechazoCompleted(Me, New consultarTiposMotivosRechazoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarTiposFormasCancelacion", RequestElementName:="consultarTiposFormasCancelacionRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarTiposFormasCancelacion(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType) As <System.Xml.Serialization.XmlElementAttribute("codigoDescripcionReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarCodigoDescripcionReturnType
        ' This shares its return type and response element name with
        ' consultarTiposMotivosRechazo and consultarTiposAjustesOperacion.
        Dim results() As Object = Me.Invoke("consultarTiposFormasCancelacion", New Object() {authRequest})
        ' The result is cast from index 0 to ConsultarCodigoDescripcionReturnType.
        Return CType(results(0),ConsultarCodigoDescripcionReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarTiposFormasCancelacionAsync(ByVal authRequest As AuthRequestType)
        ' This forwards authRequest with Nothing as userState.
        Me.consultarTiposFormasCancelacionAsync(authRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarTiposFormasCancelacionAsync(ByVal authRequest As AuthRequestType, ByVal userState As Object)
        ' This is lazy setup of the consultarTiposFormasCancelacion callback.
        If (Me.consultarTiposFormasCancelacionOperationCompleted Is Nothing) Then
            ' This binds to this lookup's own handler, so that its results raise
            ' consultarTiposFormasCancelacionCompleted.
            Me.consultarTiposFormasCancelacionOperationCompleted = AddressOf Me.OnconsultarTiposFormasCancelacionOperationCompleted
        End If
        ' This differs from the other two code-description lookups only in the operation name.
        Me.InvokeAsync("consultarTiposFormasCancelacion", New Object() {authRequest}, Me.consultarTiposFormasCancelacionOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for consultarTiposFormasCancelacionAsync.
    ''' </summary>
    Private Sub OnconsultarTiposFormasCancelacionOperationCompleted(ByVal arg As Object)
        ' The handler checks for subscribers to consultarTiposFormasCancelacionCompleted.
        If (Not (Me.consultarTiposFormasCancelacionCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised with this proxy as sender.
            RaiseEvent consultarTiposFormasCancelacionCompleted(Me, New consultarTiposFormasCancelacionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/obtenerRemitos", RequestElementName:="obtenerRemitosRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function obtenerRemitos(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idComprobante As IdComprobanteType) As <System.Xml.Serialization.XmlElementAttribute("obtenerRemitosReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ObtenerRemitosReturnType
        ' The target is identified by idComprobante. Nothing leaves the identifier out of the
        ' request.
        Dim results() As Object = Me.Invoke("obtenerRemitos", New Object() {authRequest, idComprobante})
        ' The obtenerRemitosReturn element at index 0 becomes ObtenerRemitosReturnType.
        Return CType(results(0),ObtenerRemitosReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub obtenerRemitosAsync(ByVal authRequest As AuthRequestType, ByVal idComprobante As IdComprobanteType)
        ' This forwards idComprobante with Nothing as userState.
        Me.obtenerRemitosAsync(authRequest, idComprobante, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub obtenerRemitosAsync(ByVal authRequest As AuthRequestType, ByVal idComprobante As IdComprobanteType, ByVal userState As Object)
        ' This is lazy setup of the obtenerRemitos callback.
        If (Me.obtenerRemitosOperationCompleted Is Nothing) Then
            ' This binds to the handler that raises obtenerRemitosCompleted.
            Me.obtenerRemitosOperationCompleted = AddressOf Me.OnobtenerRemitosOperationCompleted
        End If
        ' The order authRequest, idComprobante must match obtenerRemitos.
        Me.InvokeAsync("obtenerRemitos", New Object() {authRequest, idComprobante}, Me.obtenerRemitosOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for obtenerRemitosAsync.
    ''' </summary>
    Private Sub OnobtenerRemitosOperationCompleted(ByVal arg As Object)
        ' The handler checks for subscribers to obtenerRemitosCompleted.
        If (Not (Me.obtenerRemitosCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised with the base's four values unchanged.
            RaiseEvent obtenerRemitosCompleted(Me, New obtenerRemitosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarHistorialEstadosComprobante", RequestElementName:="consultarHistorialEstadosComprobanteRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarHistorialEstadosComprobante(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idComprobante As IdComprobanteType) As <System.Xml.Serialization.XmlElementAttribute("consultarHistorialEstadosComprobanteReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarHistorialEstadosComprobanteReturnType
        ' This takes the same idComprobante identifier as obtenerRemitos but returns the
        ' comprobante's state history.
        Dim results() As Object = Me.Invoke("consultarHistorialEstadosComprobante", New Object() {authRequest, idComprobante})
        ' The result is cast to ConsultarHistorialEstadosComprobanteReturnType from index 0.
        Return CType(results(0),ConsultarHistorialEstadosComprobanteReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarHistorialEstadosComprobanteAsync(ByVal authRequest As AuthRequestType, ByVal idComprobante As IdComprobanteType)
        ' This forwards idComprobante with Nothing as userState.
        Me.consultarHistorialEstadosComprobanteAsync(authRequest, idComprobante, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarHistorialEstadosComprobanteAsync(ByVal authRequest As AuthRequestType, ByVal idComprobante As IdComprobanteType, ByVal userState As Object)
        ' This is lazy setup, using the comprobante-history field rather than the account-history
        ' one.
        If (Me.consultarHistorialEstadosComprobanteOperationCompleted Is Nothing) Then
            ' This binds to the comprobante-history handler.
            Me.consultarHistorialEstadosComprobanteOperationCompleted = AddressOf Me.OnconsultarHistorialEstadosComprobanteOperationCompleted
        End If
        ' The request holds authRequest and idComprobante in that order.
        Me.InvokeAsync("consultarHistorialEstadosComprobante", New Object() {authRequest, idComprobante}, Me.consultarHistorialEstadosComprobanteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for consultarHistorialEstadosComprobanteAsync.
    ''' </summary>
    Private Sub OnconsultarHistorialEstadosComprobanteOperationCompleted(ByVal arg As Object)
        ' The handler checks for subscribers to consultarHistorialEstadosComprobanteCompleted.
        If (Not (Me.consultarHistorialEstadosComprobanteCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised with this proxy as sender.
            RaiseEvent consultarHistorialEstadosComprobanteCompleted(Me, New consultarHistorialEstadosComprobanteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarHistorialEstadosCtaCte", RequestElementName:="consultarHistorialEstadosCtaCteRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarHistorialEstadosCtaCte(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idCtaCte As IdCtaCteType) As <System.Xml.Serialization.XmlElementAttribute("consultarHistorialEstadosCtaCteReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> consultarHistorialEstadosCtaCteReturnType
        ' This takes the account identifier idCtaCte, not a comprobante identifier. The return
        ' type name starts in lower case, as declared.
        Dim results() As Object = Me.Invoke("consultarHistorialEstadosCtaCte", New Object() {authRequest, idCtaCte})
        ' The result is cast to consultarHistorialEstadosCtaCteReturnType from index 0.
        Return CType(results(0),consultarHistorialEstadosCtaCteReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarHistorialEstadosCtaCteAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType)
        ' This forwards idCtaCte with Nothing as userState.
        Me.consultarHistorialEstadosCtaCteAsync(authRequest, idCtaCte, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarHistorialEstadosCtaCteAsync(ByVal authRequest As AuthRequestType, ByVal idCtaCte As IdCtaCteType, ByVal userState As Object)
        ' This is lazy setup, using the account-history field.
        If (Me.consultarHistorialEstadosCtaCteOperationCompleted Is Nothing) Then
            ' This binds to the account-history handler, not to the comprobante-history one.
            Me.consultarHistorialEstadosCtaCteOperationCompleted = AddressOf Me.OnconsultarHistorialEstadosCtaCteOperationCompleted
        End If
        ' The request holds authRequest and idCtaCte in that order.
        Me.InvokeAsync("consultarHistorialEstadosCtaCte", New Object() {authRequest, idCtaCte}, Me.consultarHistorialEstadosCtaCteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for consultarHistorialEstadosCtaCteAsync.
    ''' </summary>
    Private Sub OnconsultarHistorialEstadosCtaCteOperationCompleted(ByVal arg As Object)
        ' The handler checks for subscribers to consultarHistorialEstadosCtaCteCompleted.
        If (Not (Me.consultarHistorialEstadosCtaCteCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised with the base's four values unchanged.
            RaiseEvent consultarHistorialEstadosCtaCteCompleted(Me, New consultarHistorialEstadosCtaCteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarTiposAjustesOperacion", RequestElementName:="consultarTiposAjustesOperacionRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarTiposAjustesOperacion(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType) As <System.Xml.Serialization.XmlElementAttribute("codigoDescripcionReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarCodigoDescripcionReturnType
        ' This is the third operation returning ConsultarCodigoDescripcionReturnType under the
        ' element name codigoDescripcionReturn.
        Dim results() As Object = Me.Invoke("consultarTiposAjustesOperacion", New Object() {authRequest})
        ' The result is cast from index 0 to the shared ConsultarCodigoDescripcionReturnType.
        Return CType(results(0),ConsultarCodigoDescripcionReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarTiposAjustesOperacionAsync(ByVal authRequest As AuthRequestType)
        ' This forwards authRequest with Nothing as userState.
        Me.consultarTiposAjustesOperacionAsync(authRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarTiposAjustesOperacionAsync(ByVal authRequest As AuthRequestType, ByVal userState As Object)
        ' This is lazy setup of the consultarTiposAjustesOperacion callback.
        If (Me.consultarTiposAjustesOperacionOperationCompleted Is Nothing) Then
            ' This binds to this lookup's own handler, keeping its results apart from the other
            ' two code-description lookups.
            Me.consultarTiposAjustesOperacionOperationCompleted = AddressOf Me.OnconsultarTiposAjustesOperacionOperationCompleted
        End If
        ' The single-entry request is told apart from its two siblings only by the operation name.
        Me.InvokeAsync("consultarTiposAjustesOperacion", New Object() {authRequest}, Me.consultarTiposAjustesOperacionOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for consultarTiposAjustesOperacionAsync.
    ''' </summary>
    Private Sub OnconsultarTiposAjustesOperacionOperationCompleted(ByVal arg As Object)
        ' The handler checks for subscribers to consultarTiposAjustesOperacionCompleted.
        If (Not (Me.consultarTiposAjustesOperacionCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event name identifies which lookup finished.
            RaiseEvent consultarTiposAjustesOperacionCompleted(Me, New consultarTiposAjustesOperacionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gob.afip.wsfecred/FECredService/consultarMontoObligadoRecepcion", RequestElementName:="consultarMontoObligadoRecepcionRequest", RequestNamespace:="http://ar.gob.afip.wsfecred/FECredService/", ResponseNamespace:="http://ar.gob.afip.wsfecred/FECredService/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function consultarMontoObligadoRecepcion(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal authRequest As AuthRequestType, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cuitConsultada As Long, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")> ByVal fechaEmision As Date) As <System.Xml.Serialization.XmlElementAttribute("consultarMontoObligadoRecepcionReturn", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarMontoObligadoRecepcionReturnType
        ' DataType "date" writes only the calendar date of fechaEmision; the time of day is
        ' dropped. Two values on the same day with different times produce the same request.
        Dim results() As Object = Me.Invoke("consultarMontoObligadoRecepcion", New Object() {authRequest, cuitConsultada, fechaEmision})
        ' The consultarMontoObligadoRecepcionReturn element at index 0 becomes
        ' ConsultarMontoObligadoRecepcionReturnType. cuitConsultada and fechaEmision have no
        ' Specified flags, so both are written every time.
        Return CType(results(0),ConsultarMontoObligadoRecepcionReturnType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub consultarMontoObligadoRecepcionAsync(ByVal authRequest As AuthRequestType, ByVal cuitConsultada As Long, ByVal fechaEmision As Date)
        ' This forwards the three values with Nothing as userState. fechaEmision keeps its time of
        ' day here, but that part is dropped at serialization.
        Me.consultarMontoObligadoRecepcionAsync(authRequest, cuitConsultada, fechaEmision, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub consultarMontoObligadoRecepcionAsync(ByVal authRequest As AuthRequestType, ByVal cuitConsultada As Long, ByVal fechaEmision As Date, ByVal userState As Object)
        ' This is lazy setup of the consultarMontoObligadoRecepcion callback.
        If (Me.consultarMontoObligadoRecepcionOperationCompleted Is Nothing) Then
            ' This binds to the handler for this operation, not to the one for
            ' consultarObligadoRecepcion.
            Me.consultarMontoObligadoRecepcionOperationCompleted = AddressOf Me.OnconsultarMontoObligadoRecepcionOperationCompleted
        End If
        ' The order authRequest, cuitConsultada, fechaEmision must match
        ' consultarMontoObligadoRecepcion. The date-only formatting comes from that method's
        ' parameter attribute.
        Me.InvokeAsync("consultarMontoObligadoRecepcion", New Object() {authRequest, cuitConsultada, fechaEmision}, Me.consultarMontoObligadoRecepcionOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the completion handler for consultarMontoObligadoRecepcionAsync.
    ''' </summary>
    Private Sub OnconsultarMontoObligadoRecepcionOperationCompleted(ByVal arg As Object)
        ' The handler checks for subscribers to consultarMontoObligadoRecepcionCompleted.
        If (Not (Me.consultarMontoObligadoRecepcionCompletedEvent) Is Nothing) Then
            ' This gives typed access to the completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised with this proxy as sender and the base's four values unchanged.
            RaiseEvent consultarMontoObligadoRecepcionCompleted(Me, New consultarMontoObligadoRecepcionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' This forwards to the base class, which cancels the pending async call started with
        ' this userState. Like Url, it is Shadows, so calls through a base-typed reference
        ' reach the base method directly.
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' This decides whether a URL counts as local for the credential rule. The constructor calls it
    ''' once, and the Url setter calls it up to twice, because AndAlso skips the new-URL test when
    ''' an earlier condition is already False.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' A Nothing URL returns False here without reaching the Uri parse below.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            ' For a Nothing URL, False sends the constructor to its Else branch, which marks the
            ' credential choice explicit.
            Return false
        End If
        ' System.Uri throws UriFormatException for a relative or malformed URL. The
        ' constructor and the Url setter both call this function, so a bad URL fails when the
        ' proxy is created or when Url is assigned. It does not wait until the first service
        ' call.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            ' Only this combination of name and port is treated as local by the constructor and
            ' the Url setter.
            Return true
        End If
        ' Every other well-formed absolute URL ends here as not local, including remote hosts on
        ' high ports.
        Return false
    End Function
End Class
