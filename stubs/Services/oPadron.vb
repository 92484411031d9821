Imports System.Text.Json.Nodes

''' <summary>
''' Stand-in for AFIP's taxpayer registers: the SOAP service Padrón A5 (ws_sr_constancia_inscripcion, getPersona,
''' which needs a current WSAA ticket) and the public JSON service sr-padron v2 (GET .../persona/{cuit}). Both answer
''' from the taxpayers of contribuyentes.xml; any other CUIT gets AFIP's not-found error.
''' </summary>
Public Class oPadron
    Private Shared PERSONAS As XElement
    Private Const NO_EXISTE As String = "No existe persona con ese Id"

    Public Shared Sub Iniciar(ByVal archivo As String)
        PERSONAS = XElement.Load(archivo)
    End Sub

    Private Shared Function Buscar(ByVal cuit As String) As XElement
        Return PERSONAS.Elements("persona").FirstOrDefault(Function(p) p.@idPersona = cuit.Trim())
    End Function

    Public Shared Function GetPersona(ByVal pedido As XElement) As XElement
        If pedido.Name.LocalName <> "getPersona" Then Throw New FallaSOAP("soap:Client", "Operación no disponible: " & pedido.Name.LocalName)
        ' Only token and sign are checked here; a cuitRepresentada in the request, which the real
        ' getPersona takes as an argument, is never read, so its value has no effect.
        Dim rechazo As String = oWSAA.Valida(Valor(pedido, "token"), Valor(pedido, "sign"), "ws_sr_constancia_inscripcion")
        If rechazo <> "" Then Throw New FallaSOAP("soap:Server", rechazo)
        Dim persona As XElement = Buscar(Valor(pedido, "idPersona"))
        If persona Is Nothing Then Throw New FallaSOAP("soap:Server", NO_EXISTE)

        Dim generales As New XElement("datosGenerales",
            From nombre In {"apellido", "estadoClave", "fechaContratoSocial", "idPersona", "mesCierre", "nombre", "razonSocial", "tipoClave", "tipoPersona"}
            Where persona.Attribute(nombre) IsNot Nothing
            Select New XElement(nombre, persona.Attribute(nombre).Value))
        generales.Add(New XElement("domicilioFiscal", persona.<domicilioFiscal>.Attributes().Select(Function(a) New XElement(a.Name.LocalName, a.Value)),
                                   New XElement("tipoDomicilio", "FISCAL")))
        Dim respuesta As New XElement("personaReturn", generales)
        For Each regimen In {"monotributo", "general"}
            ' Every tax comes out as active with one fixed period, whatever contribuyentes.xml
            ' holds, unlike the real register, which gives each tax its own state and period.
            Dim impuestos = persona.<impuesto>.Where(Function(i) i.@regimen = regimen).Select(
                Function(i) <impuesto><descripcionImpuesto><%= i.@descripcionImpuesto %></descripcionImpuesto><estadoImpuesto>AC</estadoImpuesto>
                                <idImpuesto><%= i.@idImpuesto %></idImpuesto><periodo>202601</periodo></impuesto>).ToList()
            If impuestos.Count > 0 Then
                respuesta.Add(New XElement(If(regimen = "general", "datosRegimenGeneral", "datosMonotributo"), impuestos))
            End If
        Next
        respuesta.Add(<metadata><fechaHora><%= DateTimeOffset.Now.ToString("yyyy-MM-ddTHH:mm:ss.fffzzz") %></fechaHora><servidor>127.0.0.1</servidor></metadata>)
        Return New XElement(XNamespace.Get("http://a5.soap.ws.server.puc.sr/") + "getPersonaResponse",
                            New XAttribute(XNamespace.Xmlns + "ns2", "http://a5.soap.ws.server.puc.sr/"), respuesta)
    End Function

    ''' <summary>
    ''' sr-padron v2: {"success":true,"data":{...}} for a known CUIT, {"success":false,"error":{...}} otherwise.
    ''' </summary>
    Public Shared Function PersonaV2(ByVal cuit As String) As String
        Dim persona As XElement = Buscar(cuit)
        Dim respuesta As New JsonObject()
        If persona Is Nothing Then
            respuesta("success") = False
            respuesta("error") = New JsonObject From {{"tipoError", "client"}, {"mensaje", NO_EXISTE}}
            Return respuesta.ToJsonString()
        End If
        Dim datos As New JsonObject()
        datos("idPersona") = CLng(persona.@idPersona)
        For Each nombre In {"tipoPersona", "tipoClave", "estadoClave", "tipoDocumento", "numeroDocumento", "fechaInscripcion"}
            If persona.Attribute(nombre) IsNot Nothing Then datos(nombre) = persona.Attribute(nombre).Value
        Next
        If persona.@fechaContratoSocial IsNot Nothing Then datos("fechaContratosocial") = persona.@fechaContratoSocial
        datos("nombre") = If(persona.@razonSocial, persona.@apellido & " " & persona.@nombre)
        datos("idDependencia") = CInt(persona.@idDependencia)
        datos("mesCierre") = CInt(persona.@mesCierre)
        Dim domicilio As XElement = persona.<domicilioFiscal>.First()
        datos("domicilioFiscal") = New JsonObject From {{"direccion", domicilio.@direccion}, {"localidad", domicilio.@localidad},
                                                        {"codPostal", domicilio.@codPostal}, {"idProvincia", CInt(domicilio.@idProvincia)}}
        datos("impuestos") = New JsonArray(persona.<impuesto>.Select(Function(i) CType(CInt(i.@idImpuesto), JsonNode)).ToArray())
        datos("actividades") = New JsonArray(persona.<actividad>.Select(Function(a) CType(CInt(a.@idActividad), JsonNode)).ToArray())
        If persona.<categoriaMonotributo>.Any() Then
            datos("CategoriasMonotributo") = New JsonArray(persona.<categoriaMonotributo>.Select(
                Function(c) CType(New JsonObject From {{"idImpuesto", CInt(c.@idImpuesto)}, {"idCategoria", CInt(c.@idCategoria)}}, JsonNode)).ToArray())
        End If
        respuesta("success") = True
        respuesta("data") = datos
        Return respuesta.ToJsonString()
    End Function

End Class
