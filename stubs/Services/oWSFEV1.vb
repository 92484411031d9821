''' <summary>
''' Stand-in for AFIP's electronic-invoicing service WSFEv1. It keeps its own vouchers per point of sale and type
''' (those of wsfev1.xml and those it authorises while running), gives the last authorised number, authorises the
''' next one with a CAE, looks vouchers up and serves the parameter tables of wsfev1.xml. Every operation but FEDummy
''' needs a current WSAA ticket for "wsfe".
''' </summary>
Public Class oWSFEV1
    Private Shared ReadOnly FEV1 As XNamespace = "http://ar.gov.afip.dif.FEV1/"
    Private Shared DATOS As XElement
    Private Shared ReadOnly CERROJO As New Object
    Private Shared ReadOnly AZAR As New Random()

    ''' <summary>
    ''' Operation that serves a table, and the element name of its items.
    ''' </summary>
    Private Shared ReadOnly TABLAS As New Dictionary(Of String, String) From {
        {"FEParamGetTiposCbte", "CbteTipo"}, {"FEParamGetTiposConcepto", "ConceptoTipo"}, {"FEParamGetTiposDoc", "DocTipo"},
        {"FEParamGetTiposIva", "IvaTipo"}, {"FEParamGetTiposMonedas", "Moneda"}, {"FEParamGetTiposOpcional", "OpcionalTipo"},
        {"FEParamGetTiposTributos", "TributoTipo"}, {"FEParamGetPtosVenta", "PtoVenta"}}

    Public Shared Sub Iniciar(ByVal archivo As String)
        DATOS = XElement.Load(archivo)
    End Sub

    Private Shared Function E(ByVal nombre As String, ParamArray contenido As Object()) As XElement
        Return New XElement(FEV1 + nombre, contenido)
    End Function

    Private Shared Function Mensajes(ByVal lista As String, ByVal item As String, ByVal codigo As Integer, ByVal texto As String) As XElement
        Return E(lista, E(item, E("Code", codigo), E("Msg", texto)))
    End Function

    Public Shared Function Atender(ByVal pedido As XElement) As XElement
        Dim operacion As String = pedido.Name.LocalName
        Dim resultado As XElement
        SyncLock CERROJO
            If operacion = "FEDummy" Then
                resultado = E("FEDummyResult", E("AppServer", "OK"), E("DbServer", "OK"), E("AuthServer", "OK"))
            Else
                Dim rechazo As String = oWSAA.Valida(Valor(pedido, "Token"), Valor(pedido, "Sign"), "wsfe")
                If rechazo <> "" Then
                    resultado = E(operacion & "Result", Mensajes("Errors", "Err", 600, "ValidacionDeToken: " & rechazo))
                ElseIf TABLAS.ContainsKey(operacion) Then
                    Dim item As String = TABLAS(operacion)
                    resultado = E(operacion & "Result", E("ResultGet", DATOS.Elements(item).Select(
                        Function(fila) E(item, fila.Attributes().Select(Function(a) E(a.Name.LocalName, a.Value))))))
                Else
                    Select Case operacion
                        Case "FECompUltimoAutorizado"
                            Dim ptoVta As Integer = CInt(Valor(pedido, "PtoVta")), cbteTipo As Integer = CInt(Valor(pedido, "CbteTipo"))
                            resultado = E("FECompUltimoAutorizadoResult", E("PtoVta", ptoVta), E("CbteTipo", cbteTipo), E("CbteNro", Ultimo(ptoVta, cbteTipo)))
                        Case "FECAESolicitar"
                            resultado = Solicitar(pedido)
                        Case "FECompConsultar"
                            resultado = Consultar(pedido)
                        Case "FEParamGetCotizacion"
                            Dim cotizacion As XElement = DATOS.Elements("Cotizacion").FirstOrDefault(Function(c) c.@MonId = Valor(pedido, "MonId"))
                            If cotizacion Is Nothing Then
                                resultado = E("FEParamGetCotizacionResult", Mensajes("Errors", "Err", 602, "Sin Resultados: - en Metodo FEParamGetCotizacion"))
                            Else
                                resultado = E("FEParamGetCotizacionResult", E("ResultGet", E("MonId", cotizacion.@MonId), E("MonCotiz", cotizacion.@MonCotiz), E("FchCotiz", cotizacion.@FchCotiz)))
                            End If
                        Case Else
                            ' Operations of the real WSFEv1 that are not served here, such as
                            ' FECAEASolicitar, end in a client SOAP fault instead of a result.
                            Throw New FallaSOAP("soap:Client", "Operación no disponible: " & operacion)
                    End Select
                End If
            End If
        End SyncLock
        Return E(operacion & "Response", resultado)
    End Function

    Private Shared Function Comprobantes(ByVal ptoVta As Integer, ByVal cbteTipo As Integer) As IEnumerable(Of XElement)
        Return DATOS.Elements("Comprobante").Where(Function(c) CInt(c.@PtoVta) = ptoVta AndAlso CInt(c.@CbteTipo) = cbteTipo)
    End Function

    Private Shared Function Ultimo(ByVal ptoVta As Integer, ByVal cbteTipo As Integer) As Long
        Return Comprobantes(ptoVta, cbteTipo).Select(Function(c) CLng(c.<CbteHasta>.Value)).DefaultIfEmpty(0).Max()
    End Function

    ''' <summary>
    ''' Text of the direct child of e with that local name, "" when there is none.
    ''' </summary>
    Private Shared Function Campo(ByVal e As XElement, ByVal nombre As String) As String
        Dim hallado As XElement = e.Elements().FirstOrDefault(Function(x) x.Name.LocalName = nombre)
        Return If(hallado Is Nothing, "", hallado.Value)
    End Function

    Private Shared Function Importe(ByVal e As XElement, ByVal nombre As String) As Decimal
        Dim texto As String = Campo(e, nombre)
        Return If(texto = "", 0D, Decimal.Parse(texto, Globalization.CultureInfo.InvariantCulture))
    End Function

    ''' <summary>
    ''' FECAESolicitar: each voucher must carry the next number and a total equal to the sum of its parts; one that
    ''' does gets a CAE and is kept, one that does not is rejected with the observation AFIP gives.
    ''' </summary>
    Private Shared Function Solicitar(ByVal pedido As XElement) As XElement
        Dim ptoVta As Integer = CInt(Valor(pedido, "PtoVta")), cbteTipo As Integer = CInt(Valor(pedido, "CbteTipo"))
        Dim proceso As String = Format(Now, "yyyyMMddHHmmss")
        Dim detalles As New List(Of XElement)
        Dim aprobados As Integer = 0
        For Each detalle As XElement In pedido.Descendants(FEV1 + "FECAEDetRequest")
            Dim observaciones As New List(Of XElement)
            Dim desde As Long = CLng(Campo(detalle, "CbteDesde")), hasta As Long = CLng(Campo(detalle, "CbteHasta"))
            ' Only a single voucher with the next number is accepted: a range with CbteHasta above
            ' CbteDesde is always rejected with 10016, while AFIP accepts ranges for some voucher
            ' types. Apart from this and the total below, no field is checked, where AFIP
            ' validates many more.
            If desde <> Ultimo(ptoVta, cbteTipo) + 1 OrElse hasta <> desde Then
                observaciones.Add(E("Obs", E("Code", 10016), E("Msg", "El numero o fecha del comprobante no se corresponde con el proximo a autorizar. Consultar metodo FECompUltimoAutorizado.")))
            End If
            If Importe(detalle, "ImpTotal") <> Importe(detalle, "ImpTotConc") + Importe(detalle, "ImpNeto") + Importe(detalle, "ImpOpEx") + Importe(detalle, "ImpTrib") + Importe(detalle, "ImpIVA") Then
                observaciones.Add(E("Obs", E("Code", 10048), E("Msg", "El campo 'Importe Total' ImpTotal, debe ser igual a la suma de ImpTotConc + ImpNeto + ImpOpEx + ImpTrib + ImpIVA.")))
            End If
            Dim cae As String = "", vencimiento As String = ""
            If observaciones.Count = 0 Then
                aprobados += 1
                ' The CAE is random digits after a fixed "76", not one issued by AFIP.
                cae = "76" & AZAR.NextInt64(0, 1000000000000L).ToString("000000000000")
                Dim fecha As String = Campo(detalle, "CbteFch")
                vencimiento = Format(If(fecha = "", Today, Date.ParseExact(fecha, "yyyyMMdd", Nothing)).AddDays(10), "yyyyMMdd")
                DATOS.Add(New XElement("Comprobante", New XAttribute("PtoVta", ptoVta), New XAttribute("CbteTipo", cbteTipo), New XAttribute("CAE", cae),
                                       New XAttribute("CAEFchVto", vencimiento), New XAttribute("FchProceso", proceso), New XAttribute("Resultado", "A"),
                                       detalle.Elements().Select(AddressOf SinEspacio)))
            End If
            detalles.Add(E("FECAEDetResponse", E("Concepto", Campo(detalle, "Concepto")), E("DocTipo", Campo(detalle, "DocTipo")), E("DocNro", Campo(detalle, "DocNro")),
                           E("CbteDesde", desde), E("CbteHasta", hasta), E("CbteFch", Campo(detalle, "CbteFch")), E("Resultado", If(observaciones.Count = 0, "A", "R")),
                           If(observaciones.Count = 0, Nothing, E("Observaciones", observaciones)), E("CAE", cae), E("CAEFchVto", vencimiento)))
        Next
        Dim resultado As String = If(aprobados = detalles.Count, "A", If(aprobados = 0, "R", "P"))
        ' Reproceso is always N. A repeated request is handled as a new one and rejected by its
        ' number, where AFIP answers a repeat with Reproceso S.
        Return E("FECAESolicitarResult",
                 E("FeCabResp", E("Cuit", Valor(pedido, "Cuit")), E("PtoVta", ptoVta), E("CbteTipo", cbteTipo), E("FchProceso", proceso),
                   E("CantReg", detalles.Count), E("Resultado", resultado), E("Reproceso", "N")),
                 E("FeDetResp", detalles))
    End Function

    Private Shared Function Consultar(ByVal pedido As XElement) As XElement
        Dim ptoVta As Integer = CInt(Valor(pedido, "PtoVta")), cbteTipo As Integer = CInt(Valor(pedido, "CbteTipo"))
        Dim numero As Long = CLng(Valor(pedido, "CbteNro"))
        Dim comprobante As XElement = Comprobantes(ptoVta, cbteTipo).FirstOrDefault(
            Function(c) CLng(c.<CbteDesde>.Value) <= numero AndAlso numero <= CLng(c.<CbteHasta>.Value))
        If comprobante Is Nothing Then
            Return E("FECompConsultarResult", Mensajes("Errors", "Err", 602, "Sin Resultados: - en Metodo FECompConsultar"))
        End If
        Return E("FECompConsultarResult",
                 E("ResultGet", comprobante.Elements().Select(AddressOf ConEspacio), E("Resultado", comprobante.@Resultado),
                   E("CodAutorizacion", comprobante.@CAE), E("EmisionTipo", "CAE"), E("FchVto", comprobante.@CAEFchVto),
                   E("FchProceso", comprobante.@FchProceso), E("PtoVta", ptoVta), E("CbteTipo", cbteTipo)))
    End Function

    Private Shared Function SinEspacio(ByVal e As XElement) As XElement
        Return New XElement(e.Name.LocalName, If(e.HasElements, CObj(e.Elements().Select(AddressOf SinEspacio)), e.Value))
    End Function

    Private Shared Function ConEspacio(ByVal e As XElement) As XElement
        Return New XElement(FEV1 + e.Name.LocalName, If(e.HasElements, CObj(e.Elements().Select(AddressOf ConEspacio)), e.Value))
    End Function

End Class
