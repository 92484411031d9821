Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsLLAVES
	
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Web.Services.WebServiceBindingAttribute(Name:="TABLA_LLAVESSoap", [Namespace]:="http://licencias.example/ws/")>  _
	Public Class TABLA_LLAVES
		Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
		
		Private INSERT_TABLA_LLAVESOperationCompleted As System.Threading.SendOrPostCallback
		
		Private UPDATE_TABLA_LLAVESOperationCompleted As System.Threading.SendOrPostCallback
		
		Private DELETE_TABLA_LLAVESOperationCompleted As System.Threading.SendOrPostCallback
		
		Private EXISTE_TABLA_LLAVESOperationCompleted As System.Threading.SendOrPostCallback
		
		Private UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOOperationCompleted As System.Threading.SendOrPostCallback
		
		Private UPDATE_TABLA_LLAVES_NUMERO_CLIENTEOperationCompleted As System.Threading.SendOrPostCallback
		
		Private UPDATE_TABLA_LLAVES_FINGERPRINTOperationCompleted As System.Threading.SendOrPostCallback
		
		Private SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOOperationCompleted As System.Threading.SendOrPostCallback
		
		Private SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTOperationCompleted As System.Threading.SendOrPostCallback
		
		Private SELECT_TABLA_LLAVES_NUMERO_CLIENTEOperationCompleted As System.Threading.SendOrPostCallback
		
		Private SELECT_TABLA_LLAVES_FINGERPRINTOperationCompleted As System.Threading.SendOrPostCallback
		
		Private SELECT_TABLA_LLAVES_OBSERVACIONESOperationCompleted As System.Threading.SendOrPostCallback
		
		Private SELECT_TABLA_LLAVES_DATAROWOperationCompleted As System.Threading.SendOrPostCallback
		
		Private SELECT_TABLA_LLAVES_DATATABLEOperationCompleted As System.Threading.SendOrPostCallback
		
		Private useDefaultCredentialsSetExplicitly As Boolean
		
		'''<remarks/>
		Public Sub New()
			MyBase.New
			Me.Url = My.MySettings.Default.CP_wsLLAVES_TABLA_LLAVES
			If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
				Me.UseDefaultCredentials = true
				Me.useDefaultCredentialsSetExplicitly = false
			Else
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
				MyBase.UseDefaultCredentials = value
				Me.useDefaultCredentialsSetExplicitly = true
			End Set
		End Property
		
		'''<remarks/>
		Public Event INSERT_TABLA_LLAVESCompleted As INSERT_TABLA_LLAVESCompletedEventHandler
		
		'''<remarks/>
		Public Event UPDATE_TABLA_LLAVESCompleted As UPDATE_TABLA_LLAVESCompletedEventHandler
		
		'''<remarks/>
		Public Event DELETE_TABLA_LLAVESCompleted As DELETE_TABLA_LLAVESCompletedEventHandler
		
		'''<remarks/>
		Public Event EXISTE_TABLA_LLAVESCompleted As EXISTE_TABLA_LLAVESCompletedEventHandler
		
		'''<remarks/>
		Public Event UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOCompleted As UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOCompletedEventHandler
		
		'''<remarks/>
		Public Event UPDATE_TABLA_LLAVES_NUMERO_CLIENTECompleted As UPDATE_TABLA_LLAVES_NUMERO_CLIENTECompletedEventHandler
		
		'''<remarks/>
		Public Event UPDATE_TABLA_LLAVES_FINGERPRINTCompleted As UPDATE_TABLA_LLAVES_FINGERPRINTCompletedEventHandler
		
		'''<remarks/>
		Public Event SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOCompleted As SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOCompletedEventHandler
		
		'''<remarks/>
		Public Event SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTCompleted As SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTCompletedEventHandler
		
		'''<remarks/>
		Public Event SELECT_TABLA_LLAVES_NUMERO_CLIENTECompleted As SELECT_TABLA_LLAVES_NUMERO_CLIENTECompletedEventHandler
		
		'''<remarks/>
		Public Event SELECT_TABLA_LLAVES_FINGERPRINTCompleted As SELECT_TABLA_LLAVES_FINGERPRINTCompletedEventHandler
		
		'''<remarks/>
		Public Event SELECT_TABLA_LLAVES_OBSERVACIONESCompleted As SELECT_TABLA_LLAVES_OBSERVACIONESCompletedEventHandler
		
		'''<remarks/>
		Public Event SELECT_TABLA_LLAVES_DATAROWCompleted As SELECT_TABLA_LLAVES_DATAROWCompletedEventHandler
		
		'''<remarks/>
		Public Event SELECT_TABLA_LLAVES_DATATABLECompleted As SELECT_TABLA_LLAVES_DATATABLECompletedEventHandler
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/INSERT_TABLA_LLAVES", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Sub INSERT_TABLA_LLAVES(ByVal numero_serie As String, ByVal fingerprint As String, ByVal numero_cliente As Integer, ByVal fecha_vence_licencia_uso As Date, ByVal observaciones As String, ByVal producto As TiposProductoENUM, ByVal pwd As String)
			Me.Invoke("INSERT_TABLA_LLAVES", New Object() {numero_serie, fingerprint, numero_cliente, fecha_vence_licencia_uso, observaciones, producto, pwd})
		End Sub
		
		'''<remarks/>
		Public Overloads Sub INSERT_TABLA_LLAVESAsync(ByVal numero_serie As String, ByVal fingerprint As String, ByVal numero_cliente As Integer, ByVal fecha_vence_licencia_uso As Date, ByVal observaciones As String, ByVal producto As TiposProductoENUM, ByVal pwd As String)
			Me.INSERT_TABLA_LLAVESAsync(numero_serie, fingerprint, numero_cliente, fecha_vence_licencia_uso, observaciones, producto, pwd, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub INSERT_TABLA_LLAVESAsync(ByVal numero_serie As String, ByVal fingerprint As String, ByVal numero_cliente As Integer, ByVal fecha_vence_licencia_uso As Date, ByVal observaciones As String, ByVal producto As TiposProductoENUM, ByVal pwd As String, ByVal userState As Object)
			If (Me.INSERT_TABLA_LLAVESOperationCompleted Is Nothing) Then
				Me.INSERT_TABLA_LLAVESOperationCompleted = AddressOf Me.OnINSERT_TABLA_LLAVESOperationCompleted
			End If
			Me.InvokeAsync("INSERT_TABLA_LLAVES", New Object() {numero_serie, fingerprint, numero_cliente, fecha_vence_licencia_uso, observaciones, producto, pwd}, Me.INSERT_TABLA_LLAVESOperationCompleted, userState)
		End Sub
		
		Private Sub OnINSERT_TABLA_LLAVESOperationCompleted(ByVal arg As Object)
			If (Not (Me.INSERT_TABLA_LLAVESCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent INSERT_TABLA_LLAVESCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/UPDATE_TABLA_LLAVES", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Sub UPDATE_TABLA_LLAVES(ByVal numero_serie As String, ByVal fingerprint As String, ByVal numero_cliente As Integer, ByVal fecha_vence_licencia_uso As Date, ByVal observaciones As String, ByVal producto As TiposProductoENUM, ByVal pwd As String)
			Me.Invoke("UPDATE_TABLA_LLAVES", New Object() {numero_serie, fingerprint, numero_cliente, fecha_vence_licencia_uso, observaciones, producto, pwd})
		End Sub
		
		'''<remarks/>
		Public Overloads Sub UPDATE_TABLA_LLAVESAsync(ByVal numero_serie As String, ByVal fingerprint As String, ByVal numero_cliente As Integer, ByVal fecha_vence_licencia_uso As Date, ByVal observaciones As String, ByVal producto As TiposProductoENUM, ByVal pwd As String)
			Me.UPDATE_TABLA_LLAVESAsync(numero_serie, fingerprint, numero_cliente, fecha_vence_licencia_uso, observaciones, producto, pwd, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub UPDATE_TABLA_LLAVESAsync(ByVal numero_serie As String, ByVal fingerprint As String, ByVal numero_cliente As Integer, ByVal fecha_vence_licencia_uso As Date, ByVal observaciones As String, ByVal producto As TiposProductoENUM, ByVal pwd As String, ByVal userState As Object)
			If (Me.UPDATE_TABLA_LLAVESOperationCompleted Is Nothing) Then
				Me.UPDATE_TABLA_LLAVESOperationCompleted = AddressOf Me.OnUPDATE_TABLA_LLAVESOperationCompleted
			End If
			Me.InvokeAsync("UPDATE_TABLA_LLAVES", New Object() {numero_serie, fingerprint, numero_cliente, fecha_vence_licencia_uso, observaciones, producto, pwd}, Me.UPDATE_TABLA_LLAVESOperationCompleted, userState)
		End Sub
		
		Private Sub OnUPDATE_TABLA_LLAVESOperationCompleted(ByVal arg As Object)
			If (Not (Me.UPDATE_TABLA_LLAVESCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent UPDATE_TABLA_LLAVESCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/DELETE_TABLA_LLAVES", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Sub DELETE_TABLA_LLAVES(ByVal numero_serie As String, ByVal pwd As String)
			Me.Invoke("DELETE_TABLA_LLAVES", New Object() {numero_serie, pwd})
		End Sub
		
		'''<remarks/>
		Public Overloads Sub DELETE_TABLA_LLAVESAsync(ByVal numero_serie As String, ByVal pwd As String)
			Me.DELETE_TABLA_LLAVESAsync(numero_serie, pwd, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub DELETE_TABLA_LLAVESAsync(ByVal numero_serie As String, ByVal pwd As String, ByVal userState As Object)
			If (Me.DELETE_TABLA_LLAVESOperationCompleted Is Nothing) Then
				Me.DELETE_TABLA_LLAVESOperationCompleted = AddressOf Me.OnDELETE_TABLA_LLAVESOperationCompleted
			End If
			Me.InvokeAsync("DELETE_TABLA_LLAVES", New Object() {numero_serie, pwd}, Me.DELETE_TABLA_LLAVESOperationCompleted, userState)
		End Sub
		
		Private Sub OnDELETE_TABLA_LLAVESOperationCompleted(ByVal arg As Object)
			If (Not (Me.DELETE_TABLA_LLAVESCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent DELETE_TABLA_LLAVESCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/EXISTE_TABLA_LLAVES", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function EXISTE_TABLA_LLAVES(ByVal numero_serie As String, ByVal pwd As String) As Boolean
			Dim results() As Object = Me.Invoke("EXISTE_TABLA_LLAVES", New Object() {numero_serie, pwd})
			Return CType(results(0),Boolean)
		End Function
		
		'''<remarks/>
		Public Overloads Sub EXISTE_TABLA_LLAVESAsync(ByVal numero_serie As String, ByVal pwd As String)
			Me.EXISTE_TABLA_LLAVESAsync(numero_serie, pwd, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub EXISTE_TABLA_LLAVESAsync(ByVal numero_serie As String, ByVal pwd As String, ByVal userState As Object)
			If (Me.EXISTE_TABLA_LLAVESOperationCompleted Is Nothing) Then
				Me.EXISTE_TABLA_LLAVESOperationCompleted = AddressOf Me.OnEXISTE_TABLA_LLAVESOperationCompleted
			End If
			Me.InvokeAsync("EXISTE_TABLA_LLAVES", New Object() {numero_serie, pwd}, Me.EXISTE_TABLA_LLAVESOperationCompleted, userState)
		End Sub
		
		Private Sub OnEXISTE_TABLA_LLAVESOperationCompleted(ByVal arg As Object)
			If (Not (Me.EXISTE_TABLA_LLAVESCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent EXISTE_TABLA_LLAVESCompleted(Me, New EXISTE_TABLA_LLAVESCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Sub UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO(ByVal numero_serie As String, ByVal fecha_vence_licencia_uso As Date, ByVal pwd As String)
			Me.Invoke("UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO", New Object() {numero_serie, fecha_vence_licencia_uso, pwd})
		End Sub
		
		'''<remarks/>
		Public Overloads Sub UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOAsync(ByVal numero_serie As String, ByVal fecha_vence_licencia_uso As Date, ByVal pwd As String)
			Me.UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOAsync(numero_serie, fecha_vence_licencia_uso, pwd, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOAsync(ByVal numero_serie As String, ByVal fecha_vence_licencia_uso As Date, ByVal pwd As String, ByVal userState As Object)
			If (Me.UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOOperationCompleted Is Nothing) Then
				Me.UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOOperationCompleted = AddressOf Me.OnUPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOOperationCompleted
			End If
			Me.InvokeAsync("UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO", New Object() {numero_serie, fecha_vence_licencia_uso, pwd}, Me.UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOOperationCompleted, userState)
		End Sub
		
		Private Sub OnUPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOOperationCompleted(ByVal arg As Object)
			If (Not (Me.UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent UPDATE_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/UPDATE_TABLA_LLAVES_NUMERO_CLIENTE", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Sub UPDATE_TABLA_LLAVES_NUMERO_CLIENTE(ByVal numero_serie As String, ByVal numero_cliente As Integer, ByVal pwd As String)
			Me.Invoke("UPDATE_TABLA_LLAVES_NUMERO_CLIENTE", New Object() {numero_serie, numero_cliente, pwd})
		End Sub
		
		'''<remarks/>
		Public Overloads Sub UPDATE_TABLA_LLAVES_NUMERO_CLIENTEAsync(ByVal numero_serie As String, ByVal numero_cliente As Integer, ByVal pwd As String)
			Me.UPDATE_TABLA_LLAVES_NUMERO_CLIENTEAsync(numero_serie, numero_cliente, pwd, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub UPDATE_TABLA_LLAVES_NUMERO_CLIENTEAsync(ByVal numero_serie As String, ByVal numero_cliente As Integer, ByVal pwd As String, ByVal userState As Object)
			If (Me.UPDATE_TABLA_LLAVES_NUMERO_CLIENTEOperationCompleted Is Nothing) Then
				Me.UPDATE_TABLA_LLAVES_NUMERO_CLIENTEOperationCompleted = AddressOf Me.OnUPDATE_TABLA_LLAVES_NUMERO_CLIENTEOperationCompleted
			End If
			Me.InvokeAsync("UPDATE_TABLA_LLAVES_NUMERO_CLIENTE", New Object() {numero_serie, numero_cliente, pwd}, Me.UPDATE_TABLA_LLAVES_NUMERO_CLIENTEOperationCompleted, userState)
		End Sub
		
		Private Sub OnUPDATE_TABLA_LLAVES_NUMERO_CLIENTEOperationCompleted(ByVal arg As Object)
			If (Not (Me.UPDATE_TABLA_LLAVES_NUMERO_CLIENTECompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent UPDATE_TABLA_LLAVES_NUMERO_CLIENTECompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/UPDATE_TABLA_LLAVES_FINGERPRINT", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Sub UPDATE_TABLA_LLAVES_FINGERPRINT(ByVal numero_serie As String, ByVal fingerprint As Integer, ByVal pwd As String)
			Me.Invoke("UPDATE_TABLA_LLAVES_FINGERPRINT", New Object() {numero_serie, fingerprint, pwd})
		End Sub
		
		'''<remarks/>
		Public Overloads Sub UPDATE_TABLA_LLAVES_FINGERPRINTAsync(ByVal numero_serie As String, ByVal fingerprint As Integer, ByVal pwd As String)
			Me.UPDATE_TABLA_LLAVES_FINGERPRINTAsync(numero_serie, fingerprint, pwd, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub UPDATE_TABLA_LLAVES_FINGERPRINTAsync(ByVal numero_serie As String, ByVal fingerprint As Integer, ByVal pwd As String, ByVal userState As Object)
			If (Me.UPDATE_TABLA_LLAVES_FINGERPRINTOperationCompleted Is Nothing) Then
				Me.UPDATE_TABLA_LLAVES_FINGERPRINTOperationCompleted = AddressOf Me.OnUPDATE_TABLA_LLAVES_FINGERPRINTOperationCompleted
			End If
			Me.InvokeAsync("UPDATE_TABLA_LLAVES_FINGERPRINT", New Object() {numero_serie, fingerprint, pwd}, Me.UPDATE_TABLA_LLAVES_FINGERPRINTOperationCompleted, userState)
		End Sub
		
		Private Sub OnUPDATE_TABLA_LLAVES_FINGERPRINTOperationCompleted(ByVal arg As Object)
			If (Not (Me.UPDATE_TABLA_LLAVES_FINGERPRINTCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent UPDATE_TABLA_LLAVES_FINGERPRINTCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO(ByVal numero As String) As Date
			Dim results() As Object = Me.Invoke("SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO", New Object() {numero})
			Return CType(results(0),Date)
		End Function
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOAsync(ByVal numero As String)
			Me.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOAsync(numero, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOAsync(ByVal numero As String, ByVal userState As Object)
			If (Me.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOOperationCompleted Is Nothing) Then
				Me.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOOperationCompleted = AddressOf Me.OnSELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOOperationCompleted
			End If
			Me.InvokeAsync("SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO", New Object() {numero}, Me.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOOperationCompleted, userState)
		End Sub
		
		Private Sub OnSELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOOperationCompleted(ByVal arg As Object)
			If (Not (Me.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOCompleted(Me, New SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USOCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINT", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINT(ByVal numero As String, ByVal fingerprint As String) As Date
			Dim results() As Object = Me.Invoke("SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINT", New Object() {numero, fingerprint})
			Return CType(results(0),Date)
		End Function
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTAsync(ByVal numero As String, ByVal fingerprint As String)
			Me.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTAsync(numero, fingerprint, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTAsync(ByVal numero As String, ByVal fingerprint As String, ByVal userState As Object)
			If (Me.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTOperationCompleted Is Nothing) Then
				Me.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTOperationCompleted = AddressOf Me.OnSELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTOperationCompleted
			End If
			Me.InvokeAsync("SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINT", New Object() {numero, fingerprint}, Me.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTOperationCompleted, userState)
		End Sub
		
		Private Sub OnSELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTOperationCompleted(ByVal arg As Object)
			If (Not (Me.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTCompleted(Me, New SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/SELECT_TABLA_LLAVES_NUMERO_CLIENTE", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function SELECT_TABLA_LLAVES_NUMERO_CLIENTE(ByVal numero As String) As Integer
			Dim results() As Object = Me.Invoke("SELECT_TABLA_LLAVES_NUMERO_CLIENTE", New Object() {numero})
			Return CType(results(0),Integer)
		End Function
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_NUMERO_CLIENTEAsync(ByVal numero As String)
			Me.SELECT_TABLA_LLAVES_NUMERO_CLIENTEAsync(numero, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_NUMERO_CLIENTEAsync(ByVal numero As String, ByVal userState As Object)
			If (Me.SELECT_TABLA_LLAVES_NUMERO_CLIENTEOperationCompleted Is Nothing) Then
				Me.SELECT_TABLA_LLAVES_NUMERO_CLIENTEOperationCompleted = AddressOf Me.OnSELECT_TABLA_LLAVES_NUMERO_CLIENTEOperationCompleted
			End If
			Me.InvokeAsync("SELECT_TABLA_LLAVES_NUMERO_CLIENTE", New Object() {numero}, Me.SELECT_TABLA_LLAVES_NUMERO_CLIENTEOperationCompleted, userState)
		End Sub
		
		Private Sub OnSELECT_TABLA_LLAVES_NUMERO_CLIENTEOperationCompleted(ByVal arg As Object)
			If (Not (Me.SELECT_TABLA_LLAVES_NUMERO_CLIENTECompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent SELECT_TABLA_LLAVES_NUMERO_CLIENTECompleted(Me, New SELECT_TABLA_LLAVES_NUMERO_CLIENTECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/SELECT_TABLA_LLAVES_FINGERPRINT", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function SELECT_TABLA_LLAVES_FINGERPRINT(ByVal fingerprint As String) As Integer
			Dim results() As Object = Me.Invoke("SELECT_TABLA_LLAVES_FINGERPRINT", New Object() {fingerprint})
			Return CType(results(0),Integer)
		End Function
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_FINGERPRINTAsync(ByVal fingerprint As String)
			Me.SELECT_TABLA_LLAVES_FINGERPRINTAsync(fingerprint, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_FINGERPRINTAsync(ByVal fingerprint As String, ByVal userState As Object)
			If (Me.SELECT_TABLA_LLAVES_FINGERPRINTOperationCompleted Is Nothing) Then
				Me.SELECT_TABLA_LLAVES_FINGERPRINTOperationCompleted = AddressOf Me.OnSELECT_TABLA_LLAVES_FINGERPRINTOperationCompleted
			End If
			Me.InvokeAsync("SELECT_TABLA_LLAVES_FINGERPRINT", New Object() {fingerprint}, Me.SELECT_TABLA_LLAVES_FINGERPRINTOperationCompleted, userState)
		End Sub
		
		Private Sub OnSELECT_TABLA_LLAVES_FINGERPRINTOperationCompleted(ByVal arg As Object)
			If (Not (Me.SELECT_TABLA_LLAVES_FINGERPRINTCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent SELECT_TABLA_LLAVES_FINGERPRINTCompleted(Me, New SELECT_TABLA_LLAVES_FINGERPRINTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/SELECT_TABLA_LLAVES_OBSERVACIONES", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function SELECT_TABLA_LLAVES_OBSERVACIONES(ByVal numero As String) As String
			Dim results() As Object = Me.Invoke("SELECT_TABLA_LLAVES_OBSERVACIONES", New Object() {numero})
			Return CType(results(0),String)
		End Function
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_OBSERVACIONESAsync(ByVal numero As String)
			Me.SELECT_TABLA_LLAVES_OBSERVACIONESAsync(numero, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_OBSERVACIONESAsync(ByVal numero As String, ByVal userState As Object)
			If (Me.SELECT_TABLA_LLAVES_OBSERVACIONESOperationCompleted Is Nothing) Then
				Me.SELECT_TABLA_LLAVES_OBSERVACIONESOperationCompleted = AddressOf Me.OnSELECT_TABLA_LLAVES_OBSERVACIONESOperationCompleted
			End If
			Me.InvokeAsync("SELECT_TABLA_LLAVES_OBSERVACIONES", New Object() {numero}, Me.SELECT_TABLA_LLAVES_OBSERVACIONESOperationCompleted, userState)
		End Sub
		
		Private Sub OnSELECT_TABLA_LLAVES_OBSERVACIONESOperationCompleted(ByVal arg As Object)
			If (Not (Me.SELECT_TABLA_LLAVES_OBSERVACIONESCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent SELECT_TABLA_LLAVES_OBSERVACIONESCompleted(Me, New SELECT_TABLA_LLAVES_OBSERVACIONESCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/SELECT_TABLA_LLAVES_DATAROW", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function SELECT_TABLA_LLAVES_DATAROW(ByVal numero_serie As String) As System.Data.DataTable
			Dim results() As Object = Me.Invoke("SELECT_TABLA_LLAVES_DATAROW", New Object() {numero_serie})
			Return CType(results(0),System.Data.DataTable)
		End Function
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_DATAROWAsync(ByVal numero_serie As String)
			Me.SELECT_TABLA_LLAVES_DATAROWAsync(numero_serie, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_DATAROWAsync(ByVal numero_serie As String, ByVal userState As Object)
			If (Me.SELECT_TABLA_LLAVES_DATAROWOperationCompleted Is Nothing) Then
				Me.SELECT_TABLA_LLAVES_DATAROWOperationCompleted = AddressOf Me.OnSELECT_TABLA_LLAVES_DATAROWOperationCompleted
			End If
			Me.InvokeAsync("SELECT_TABLA_LLAVES_DATAROW", New Object() {numero_serie}, Me.SELECT_TABLA_LLAVES_DATAROWOperationCompleted, userState)
		End Sub
		
		Private Sub OnSELECT_TABLA_LLAVES_DATAROWOperationCompleted(ByVal arg As Object)
			If (Not (Me.SELECT_TABLA_LLAVES_DATAROWCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent SELECT_TABLA_LLAVES_DATAROWCompleted(Me, New SELECT_TABLA_LLAVES_DATAROWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/ws/SELECT_TABLA_LLAVES_DATATABLE", RequestNamespace:="http://licencias.example/ws/", ResponseNamespace:="http://licencias.example/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function SELECT_TABLA_LLAVES_DATATABLE(ByVal Producto As TiposProductoENUM) As System.Data.DataTable
			Dim results() As Object = Me.Invoke("SELECT_TABLA_LLAVES_DATATABLE", New Object() {Producto})
			Return CType(results(0),System.Data.DataTable)
		End Function
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_DATATABLEAsync(ByVal Producto As TiposProductoENUM)
			Me.SELECT_TABLA_LLAVES_DATATABLEAsync(Producto, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub SELECT_TABLA_LLAVES_DATATABLEAsync(ByVal Producto As TiposProductoENUM, ByVal userState As Object)
			If (Me.SELECT_TABLA_LLAVES_DATATABLEOperationCompleted Is Nothing) Then
				Me.SELECT_TABLA_LLAVES_DATATABLEOperationCompleted = AddressOf Me.OnSELECT_TABLA_LLAVES_DATATABLEOperationCompleted
			End If
			Me.InvokeAsync("SELECT_TABLA_LLAVES_DATATABLE", New Object() {Producto}, Me.SELECT_TABLA_LLAVES_DATATABLEOperationCompleted, userState)
		End Sub
		
		Private Sub OnSELECT_TABLA_LLAVES_DATATABLEOperationCompleted(ByVal arg As Object)
			If (Not (Me.SELECT_TABLA_LLAVES_DATATABLECompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent SELECT_TABLA_LLAVES_DATATABLECompleted(Me, New SELECT_TABLA_LLAVES_DATATABLECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		Public Shadows Sub CancelAsync(ByVal userState As Object)
			MyBase.CancelAsync(userState)
		End Sub
		
		Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
			If ((url Is Nothing)  _
						OrElse (url Is String.Empty)) Then
				Return false
			End If
			Dim wsUri As System.Uri = New System.Uri(url)
			If ((wsUri.Port >= 1024)  _
						AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
				Return true
			End If
			Return false
		End Function
	End Class
	
End Namespace
