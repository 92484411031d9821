Imports System.Security
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Stand-in for the maker's AFIP client library (FE): what the program sets before calling AFIP (oDriverWSAfip) and
''' what FECAESolicitar leaves for it to read.
''' </summary>
Public Module Module1
    ''' <summary>
    ''' WSAA service names of WSFEv1 and of Padrón A5 (constancia de inscripción).
    ''' </summary>
    Public Const CONST_SERVICIO_WSFE As String = "wsfe"
    Public Const CONST_SERVICIO_CONSTANCIA_INSCRIPCION As String = "ws_sr_constancia_inscripcion"

    Public URLWSAA As String = ""
    Public CERTIFICADO_X509 As X509Certificate2
    Public PASSWORD_CERTIFICADO_X509 As SecureString
    Public PROXY_URI As String = ""
    Public PROXY_USER As String = ""
    Public PROXY_PASSWORD As String = ""
    Public CUIT As String = ""

    ''' <summary>
    ''' Result ("A", "R", "P") and messages of the last FECAESolicitar, filled by the caller.
    ''' </summary>
    Public ResultadoFECAEResponse As String = ""
    Public dtErroresFECAEResponse As New DataSetFEErroresFECAEResponse.ERRORESDataTable

    ''' <summary>
    ''' WSFEv1 address of the calls that do not take it from the web-service table: the setting URL_WSFEV1 of this
    ''' library (section FE.My.MySettings of the program's configuration).
    ''' </summary>
    Public ReadOnly Property CONST_URL_WSFEV1 As String
        Get
            Return My.Settings.URL_WSFEV1
        End Get
    End Property

    ''' <summary>
    ''' The proxy set in PROXY_URI, with its user when there is one; Nothing for a direct connection.
    ''' </summary>
    Friend Function Proxy() As IWebProxy
        If PROXY_URI = "" Then Return Nothing
        Dim oProxy As New WebProxy(PROXY_URI)
        If PROXY_USER <> "" Then oProxy.Credentials = New NetworkCredential(PROXY_USER, PROXY_PASSWORD)
        Return oProxy
    End Function
End Module
