Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs

''' <summary>
''' Stand-in for AFIP's sign-in service WSAA (loginCms). It checks the form of the request, a CMS signed with the
''' caller's certificate holding a loginTicketRequest whose times are current, and issues a ticket (token, sign,
''' expiry) for the service asked. The certificate chain is not checked. The token names service and expiry; the
''' sign is a keyed hash of it, so WSFEv1 and Padrón A5 can tell their own tickets.
''' </summary>
Public Class oWSAA
    Private Shared CLAVE_TICKETS As Byte()
    Private Shared HORAS_TICKET As Integer

    Public Shared Sub Iniciar(ByVal clave As String, ByVal horas As Integer)
        CLAVE_TICKETS = Encoding.UTF8.GetBytes(clave)
        HORAS_TICKET = horas
    End Sub

    ''' <summary>
    ''' Each valid request gets a new ticket, even while an earlier one for the same service is
    ''' still current, whereas the real WSAA refuses such a repeat with an alreadyAuthenticated
    ''' error until that ticket expires.
    ''' </summary>
    Public Shared Function LoginCms(ByVal pedido As XElement) As XElement
        Dim cms As New SignedCms()
        Try
            cms.Decode(Convert.FromBase64String(Valor(pedido, "in0")))
            cms.CheckSignature(True)
        Catch ex As Exception
            Throw New FallaSOAP("soap:Client", "cms.bad: el CMS no es valido (" & ex.Message & ")")
        End Try

        Dim tra As XElement
        Try
            tra = XElement.Parse(Encoding.UTF8.GetString(cms.ContentInfo.Content))
        Catch ex As Exception
            Throw New FallaSOAP("soap:Client", "xml.bad: el contenido del CMS no es XML")
        End Try
        If tra.Name.LocalName <> "loginTicketRequest" Then Throw New FallaSOAP("soap:Client", "xml.bad: se esperaba loginTicketRequest")
        Dim servicio As String = Valor(tra, "service")
        If servicio = "" Then Throw New FallaSOAP("soap:Client", "wsn.unavailable: falta el servicio")
        Dim generado, vencido As DateTimeOffset
        If Not DateTimeOffset.TryParse(Valor(tra, "generationTime"), generado) OrElse generado > DateTimeOffset.Now Then
            Throw New FallaSOAP("soap:Client", "xml.generationTime.invalid: generationTime posee formato o valor invalido")
        End If
        If Not DateTimeOffset.TryParse(Valor(tra, "expirationTime"), vencido) OrElse vencido < DateTimeOffset.Now Then
            Throw New FallaSOAP("soap:Client", "xml.expirationTime.expired: expirationTime posee formato o valor invalido")
        End If

        Dim titular As String = cms.SignerInfos(0).Certificate.Subject
        Dim ahora As DateTimeOffset = DateTimeOffset.Now
        Dim vence As DateTimeOffset = ahora.AddHours(HORAS_TICKET)
        Dim sso = <sso version="2.0">
                      <id src="CN=wsaa, O=AFIP, C=AR, SERIALNUMBER=CUIT 33693450239" dst=<%= "CN=" & servicio %> unique_id=<%= Valor(tra, "uniqueId") %>
                          gen_time=<%= ahora.ToUnixTimeSeconds() %> exp_time=<%= vence.ToUnixTimeSeconds() %>/>
                      <operation type="login" value="granted">
                          <login entity="33693450239" service=<%= servicio %> uid=<%= titular %> authmethod="cms"/>
                      </operation>
                  </sso>
        Dim token As String = Convert.ToBase64String(Encoding.UTF8.GetBytes(sso.ToString(SaveOptions.DisableFormatting)))
        Dim ticket = <loginTicketResponse version="1.0">
                         <header>
                             <source>CN=wsaa, O=AFIP, C=AR, SERIALNUMBER=CUIT 33693450239</source>
                             <destination><%= titular %></destination>
                             <uniqueId><%= ahora.ToUnixTimeSeconds() %></uniqueId>
                             <generationTime><%= ahora.ToString("yyyy-MM-ddTHH:mm:ss.fffzzz") %></generationTime>
                             <expirationTime><%= vence.ToString("yyyy-MM-ddTHH:mm:ss.fffzzz") %></expirationTime>
                         </header>
                         <credentials>
                             <token><%= token %></token>
                             <sign><%= Firma(token) %></sign>
                         </credentials>
                     </loginTicketResponse>
        Return <loginCmsResponse xmlns="http://wsaa.view.sua.dvadac.desein.afip.gov">
                   <loginCmsReturn><%= "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?>" & vbLf & ticket.ToString() %></loginCmsReturn>
               </loginCmsResponse>
    End Function

    Private Shared Function Firma(ByVal token As String) As String
        Using hash As New HMACSHA256(CLAVE_TICKETS)
            Return Convert.ToBase64String(hash.ComputeHash(Encoding.UTF8.GetBytes(token)))
        End Using
    End Function

    ''' <summary>
    ''' "" when token and sign were issued here for servicio and have not expired; otherwise the reason.
    ''' </summary>
    Public Shared Function Valida(ByVal token As String, ByVal sign As String, ByVal servicio As String) As String
        If token = "" OrElse sign <> Firma(token) Then Return "No se corresponden token con firma"
        Dim sso As XElement = XElement.Parse(Encoding.UTF8.GetString(Convert.FromBase64String(token)))
        If sso.<operation>.<login>.@service <> servicio Then Return "El token no es para el servicio " & servicio
        If CLng(sso.<id>.@exp_time) < DateTimeOffset.Now.ToUnixTimeSeconds() Then Return "Token expirado"
        Return ""
    End Function

End Class
