' HTTP side of the outside-server stand-in (stubs/Services): one listener on 127.0.0.1 whose path picks the service.
' SOAP requests are answered with a SOAP envelope, or a SOAP fault (HTTP 500) when the service refuses.
Public Class oServidorHTTP

    Public Shared Sub Iniciar(ByVal puerto As Integer)
        Dim escucha As New HttpListener
        escucha.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        escucha.Start()
        Dim hilo As New Thread(Sub()
                                   Do
                                       Dim contexto As HttpListenerContext = escucha.GetContext()
                                       ThreadPool.QueueUserWorkItem(Sub(estado) Atender(contexto))
                                   Loop
                               End Sub)
        hilo.Start()
    End Sub

    Private Shared Sub Atender(ByVal contexto As HttpListenerContext)
        Dim ruta As String = contexto.Request.Url.AbsolutePath
        Dim rutaMinusculas As String = ruta.ToLowerInvariant()
        Dim operacion As String = ""
        Dim estado As Integer = 200
        Dim tipo As String = "text/xml; charset=utf-8"
        Dim texto As String
        Try
            If rutaMinusculas.StartsWith("/sr-padron/v2/persona/") Then
                tipo = "application/json; charset=utf-8"
                texto = oPadron.PersonaV2(ruta.Substring("/sr-padron/v2/persona/".Length))
            Else
                Dim cuerpo As String
                Using lector As New StreamReader(contexto.Request.InputStream, Encoding.UTF8)
                    cuerpo = lector.ReadToEnd()
                End Using
                Dim pedido As XElement = XDocument.Parse(cuerpo).Descendants(mSOAP.SOAP + "Body").Elements().First()
                operacion = pedido.Name.LocalName
                Dim respuesta As XElement
                ' The service is picked by a case-insensitive substring of the path, so paths that
                ' differ from the real services' addresses still reach them, as long as they
                ' contain these words.
                If rutaMinusculas.Contains("logincms") Then
                    respuesta = oWSAA.LoginCms(pedido)
                ElseIf rutaMinusculas.Contains("wsfev1") Then
                    respuesta = oWSFEV1.Atender(pedido)
                ElseIf rutaMinusculas.Contains("personaservicea5") Then
                    respuesta = oPadron.GetPersona(pedido)
                ElseIf rutaMinusculas.Contains("tabla_llaves") Then
                    respuesta = oLicencias.Atender(pedido)
                ElseIf rutaMinusculas.Contains("versiones") Then
                    respuesta = oVersiones.Atender(pedido)
                Else
                    Throw New FallaSOAP("soap:Client", "No hay servicio en " & ruta)
                End If
                texto = mSOAP.Sobre(respuesta)
            End If
        Catch ex As FallaSOAP
            estado = 500
            texto = mSOAP.Sobre(mSOAP.Falla(ex.Codigo, ex.Message))
        Catch ex As Exception
            estado = 500
            texto = mSOAP.Sobre(mSOAP.Falla("soap:Server", ex.Message))
        End Try
        Registrar("HTTP " & ruta & " " & operacion & " " & estado)
        Dim bytes As Byte() = New UTF8Encoding(False).GetBytes(texto)
        contexto.Response.StatusCode = estado
        contexto.Response.ContentType = tipo
        contexto.Response.ContentLength64 = bytes.Length
        contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
        contexto.Response.Close()
    End Sub

End Class

''' <summary>
''' A refusal the service answers as a SOAP fault.
''' </summary>
Public Class FallaSOAP
    Inherits Exception
    Public ReadOnly Codigo As String

    Public Sub New(ByVal codigo As String, ByVal mensaje As String)
        MyBase.New(mensaje)
        Me.Codigo = codigo
    End Sub
End Class

Public Module mSOAP
    Public ReadOnly SOAP As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    Public Function Sobre(ByVal cuerpo As XElement) As String
        Dim raiz As New XElement(SOAP + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", SOAP.NamespaceName),
                                 New XElement(SOAP + "Body", cuerpo))
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & raiz.ToString(SaveOptions.DisableFormatting)
    End Function

    Public Function Falla(ByVal codigo As String, ByVal mensaje As String) As XElement
        Return New XElement(SOAP + "Fault", New XElement("faultcode", codigo), New XElement("faultstring", mensaje), New XElement("detail"))
    End Function

    ''' <summary>
    ''' Text of the first element under e with that local name (any namespace), "" when there is none.
    ''' </summary>
    Public Function Valor(ByVal e As XElement, ByVal nombre As String) As String
        Dim hallado As XElement = e.Descendants().FirstOrDefault(Function(x) x.Name.LocalName = nombre)
        Return If(hallado Is Nothing, "", hallado.Value)
    End Function
End Module
