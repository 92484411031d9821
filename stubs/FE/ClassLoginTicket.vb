Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Xml
Imports System.Xml.Linq

''' <summary>
''' WSAA login ticket of the FE stand-in. Built from the ticket the program keeps (TICKETS), it gets a new one with
''' ObtenerLoginTicketResponse: a loginTicketRequest for the service, signed as CMS with CERTIFICADO_X509, sent to
''' loginCms at URLWSAA. TicketRespuesta is the loginTicketResponse read, "" when there is none.
''' </summary>
Public Class ClassLoginTicket
    Public Token As String = ""
    Public Sign As String = ""
    Public ExpirationTime As DateTime = DateTime.MinValue
    Public TicketRespuesta As String = ""

    Public Sub New(ByVal ticketXml As String)
        If ticketXml <> "" Then
            Try
                LeerTicket(ticketXml)
            Catch ex As XmlException
                ' A stored ticket that cannot be read counts as none, so the next call asks for a new one.
                ClearTicket()
            End Try
        End If
    End Sub

    Public Sub ClearTicket()
        Token = ""
        Sign = ""
        ExpirationTime = DateTime.MinValue
        TicketRespuesta = ""
    End Sub

    Public Function ObtenerLoginTicketResponse(ByVal servicio As String) As String
        If CERTIFICADO_X509 Is Nothing Then Throw New Exception("No hay un certificado X509 para firmar el pedido de ticket.")

        Dim ahora As DateTimeOffset = DateTimeOffset.Now
        Dim pedido = <loginTicketRequest version="1.0">
                         <header>
                             <uniqueId><%= ahora.ToUnixTimeSeconds() %></uniqueId>
                             <generationTime><%= ahora.AddMinutes(-10).ToString("yyyy-MM-ddTHH:mm:sszzz") %></generationTime>
                             <expirationTime><%= ahora.AddMinutes(10).ToString("yyyy-MM-ddTHH:mm:sszzz") %></expirationTime>
                         </header>
                         <service><%= servicio %></service>
                     </loginTicketRequest>

        Dim cms As New SignedCms(New ContentInfo(Encoding.UTF8.GetBytes(pedido.ToString(SaveOptions.DisableFormatting))))
        Dim firmante As New CmsSigner(CERTIFICADO_X509)
        firmante.IncludeOption = X509IncludeOption.EndCertOnly
        cms.ComputeSignature(firmante)

        Dim ws As New LoginCMSService
        ws.Url = URLWSAA
        Dim respuesta As String = ws.loginCms(Convert.ToBase64String(cms.Encode()))
        LeerTicket(respuesta)
        Return respuesta
    End Function

    Private Sub LeerTicket(ByVal ticketXml As String)
        Dim ticket As XDocument = XDocument.Parse(ticketXml)
        Token = ticket.Root.<credentials>.<token>.Value
        Sign = ticket.Root.<credentials>.<sign>.Value
        ExpirationTime = DateTime.Parse(ticket.Root.<header>.<expirationTime>.Value)
        TicketRespuesta = ticketXml
    End Sub
End Class

''' <summary>
''' SOAP proxy of WSAA's LoginCms service (operation loginCms).
''' </summary>
<WebServiceBinding(Name:="LoginCmsSoapBinding", [Namespace]:="http://wsaa.view.sua.dvadac.desein.afip.gov")>
Friend Class LoginCMSService
    Inherits SoapHttpClientProtocol

    Public Sub New()
        Proxy = Module1.Proxy()
    End Sub

    <SoapDocumentMethod("", RequestNamespace:="http://wsaa.view.sua.dvadac.desein.afip.gov", ResponseNamespace:="http://wsaa.view.sua.dvadac.desein.afip.gov",
                        Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
    Public Function loginCms(ByVal in0 As String) As <XmlElement("loginCmsReturn")> String
        Return CStr(Invoke("loginCms", New Object() {in0})(0))
    End Function
End Class
