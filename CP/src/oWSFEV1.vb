' Wraps the WSFEV1 electronic invoicing service behind shared methods that use one URL and one
' cached login ticket. oDriverWSAfip.Init must have set URL and Init must have loaded the stored
' ticket; each authenticated call then builds a fresh FEAuthRequest, which renews and saves the
' ticket once it has expired. FECAESolicitar sends one voucher and, like FECompConsultar, rebuilds
' the shared FE.Module1.dtErroresFECAEResponse table from the reply's errors, events and
' observations, so callers read that table after the call. FECompUltimoAutorizado and FEDummy
' return the raw reply.
Imports FE
Imports FE.Wsfev1
Imports GalteMex

Public Class oWSFEV1
    ''' <summary>
    ''' Endpoint set by oDriverWSAfip.Init; every method assigns it to a new Service proxy, so a
    ''' change takes effect on the next call.
    ''' </summary>
    Public Shared URL As String
    ''' <summary>
    ''' Cached ticket shared by all calls; it is Nothing before Init and after Terminar, and
    ''' GetLoginTiket and FEAuthRequest fail while it is.
    ''' </summary>
    Public Shared oLoginTicket As FE.ClassLoginTicket

    Public Shared Sub Init()
        ' Starts from the ticket stored through oTICKETS, so one saved earlier by
        ' UPDATE_TICKET_WSFEV1 is reused instead of a new one being requested.
        oLoginTicket = New FE.ClassLoginTicket(oTICKETS.SELECT_TICKET_WSFEV1)
    End Sub

    Public Shared Sub Terminar()
        oLoginTicket = Nothing
    End Sub

    ''' <summary>
    ''' Connectivity check that sends no credentials, so it needs only URL and not the ticket.
    ''' </summary>
    Public Shared Function FEDummy() As FE.Wsfev1.DummyResponse

        Dim Service As New FE.Wsfev1.Service
        Service.Url = URL

        FEDummy = Service.FEDummy
    End Function

    Public Shared Sub ClearLoginTicket()
        oLoginTicket.ClearTicket()
    End Sub

    Public Shared Function GetLoginTiket() As FE.ClassLoginTicket

        ' Only an expired ticket triggers a request to the login service for WSFE; the reply is
        ' saved through oTICKETS, and the same shared object is returned either way.
        If oLoginTicket.ExpirationTime < Now Then
            oTICKETS.UPDATE_TICKET_WSFEV1(oLoginTicket.ObtenerLoginTicketResponse(FE.Module1.CONST_SERVICIO_WSFE))
        End If

        GetLoginTiket = oLoginTicket
    End Function

    Public Shared Function FEAuthRequest() As Wsfev1.FEAuthRequest

        ' Called for its renewal side effect; Token and Sign are then read from the shared field.
        GetLoginTiket()

        Dim oFEAuthRequest As New Wsfev1.FEAuthRequest
        oFEAuthRequest.Token = oLoginTicket.Token
        oFEAuthRequest.Sign = oLoginTicket.Sign

        ' The CUIT comes from oTABLA_CUIT for REGISTRO_CUIT, not from FE.Module1.CUIT set in
        ' oDriverWSAfip.Init; CLng throws if that value is not numeric.
        oFEAuthRequest.Cuit = CLng(oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        FEAuthRequest = oFEAuthRequest
    End Function

    Public Shared Function FECAESolicitar(ByVal PtoVta As Integer, _
                                          ByVal CbteTipo As Integer, _
                                          ByVal concepto As Integer, _
                                          ByVal DocTipo As Integer, _
                                          ByVal DocNro As Long, _
                                          ByVal CbteNumero As Long, _
                                          ByVal CbteFch As String, _
                                          ByVal impTotal As Decimal, _
                                          ByVal ImpTotConc As Decimal, _
                                          ByVal ImpNeto As Decimal, _
                                          ByVal ImpOpEx As Decimal, _
                                          ByVal ImpTrib As Decimal, _
                                          ByVal ImpIVA As Decimal, _
                                          ByVal FchServDesde As String, _
                                          ByVal FchServHasta As String, _
                                          ByVal FchVtoPago As String, _
                                          ByVal MonId As String, _
                                          ByVal MonCotiz As Double, _
                                          ByVal dtCbtesAsoc As DataSetLotes.CBTESASOCDataTable, _
                                          ByVal AlicIva() As Wsfev1.AlicIva, _
                                          ByVal Tributos() As Wsfev1.Tributo, _
                                          ByVal Opcionales() As Wsfev1.Opcional _
                                          ) As Wsfev1.FECAEResponse



        ' Header and detail describe exactly one voucher: CantReg is 1, the detail array has one
        ' element, and CbteDesde and CbteHasta carry the same number.
        Dim FeCabReq As New Wsfev1.FECAECabRequest
        FeCabReq.CantReg = 1
        FeCabReq.CbteTipo = CbteTipo
        FeCabReq.PtoVta = PtoVta

        Dim FeDetReq(0) As Wsfev1.FECAEDetRequest
        Dim FeDetReqIND As New Wsfev1.FECAEDetRequest


        With FeDetReqIND
            .Concepto = concepto
            .DocTipo = DocTipo
            .DocNro = DocNro
            .CbteDesde = CbteNumero
            .CbteHasta = CbteNumero
            .CbteFch = CbteFch
            .ImpTotal = impTotal
            .ImpTotConc = ImpTotConc
            .ImpNeto = ImpNeto
            .ImpOpEx = ImpOpEx
            .ImpTrib = ImpTrib
            .ImpIVA = ImpIVA
            .FchServDesde = FchServDesde
            .FchServHasta = FchServHasta
            .FchVtoPago = FchVtoPago
            .MonId = MonId
            .MonCotiz = MonCotiz

            ' dtCbtesAsoc must not be Nothing; with no rows CbtesAsoc is left unset rather than
            ' sent as an empty array, and each row's FECHA is sent formatted as yyyyMMdd.
            If dtCbtesAsoc.Rows.Count > 0 Then
                Dim dtCbteAsoc(dtCbtesAsoc.Rows.Count - 1) As Wsfev1.CbteAsoc
                For I As Integer = 0 To dtCbtesAsoc.Count - 1
                    Dim ReqCbteAsoc As New Wsfev1.CbteAsoc
                    ReqCbteAsoc.Tipo = CShort(dtCbtesAsoc(I)("Tipo"))
                    ReqCbteAsoc.PtoVta = dtCbtesAsoc(I)("PtoVta")
                    ReqCbteAsoc.Nro = dtCbtesAsoc(I)("Nro")
                    ReqCbteAsoc.Cuit = (dtCbtesAsoc(I)("CUIT").ToString)
                    ReqCbteAsoc.CbteFch = Format(dtCbtesAsoc(I)("FECHA"), "yyyyMMdd")
                    dtCbteAsoc(I) = ReqCbteAsoc
                Next
                .CbtesAsoc = dtCbteAsoc
            End If


            ' The IVA, tribute and optional arrays are passed on exactly as the caller built them,
            ' Nothing included.
            .Iva = AlicIva
            .Tributos = Tributos
            .Opcionales = Opcionales
        End With
        FeDetReq(0) = FeDetReqIND

        Dim FECAESolicitarRequest As New FECAERequest
        FECAESolicitarRequest.FeCabReq = FeCabReq
        FECAESolicitarRequest.FeDetReq = FeDetReq

        Dim Service As New FE.Wsfev1.Service
        Service.Url = URL

        ' FEAuthRequest is evaluated here, so the ticket may be renewed just before sending. If
        ' the call throws, the clearing below never runs and the error table still holds the
        ' previous call's rows.
        Dim FECAEResponse As FE.Wsfev1.FECAEResponse = Service.FECAESolicitar(FEAuthRequest, FECAESolicitarRequest)

        'CARGA LA TABLA DE ERRORES DE ARCHIVO FECAERESPONSE
        FE.Module1.dtErroresFECAEResponse.Rows.Clear()
        ' ResultadoFECAEResponse ends empty unless a reply with detail data came back, in which
        ' case it takes the header's Resultado.
        ResultadoFECAEResponse = ""
        If IsNothing(FECAEResponse) = False Then
            If IsNothing(FECAEResponse.FeDetResp) = False Then
                'CARGA EL RESULTADO
                ResultadoFECAEResponse = FECAEResponse.FeCabResp.Resultado

            Else
                ResultadoFECAEResponse = ""
            End If
        Else
            ResultadoFECAEResponse = ""
        End If

        ' Errors and events are added with TIPO ERRORES and EVENTOS after the table was emptied
        ' above, so only this call's messages remain.
        If IsNothing(FECAEResponse) = False Then
            '******************ERRORES******************
            'SI LA ESTRUCTURA ERRORES EXISTE
            If IsNothing(FECAEResponse.Errors) = False AndAlso _
               FECAEResponse.Errors.Count > 0 Then
                For I As Integer = 0 To FECAEResponse.Errors.Count - 1
                    Dim drFECAEResponse As DataSetFEErroresFECAEResponse.ERRORESRow = FE.Module1.dtErroresFECAEResponse.NewERRORESRow
                    drFECAEResponse.TIPO = "ERRORES"
                    drFECAEResponse.CODIGO = FECAEResponse.Errors(I).Code
                    drFECAEResponse.DESCRIPCION = FECAEResponse.Errors(I).Msg
                    FE.Module1.dtErroresFECAEResponse.Rows.Add(drFECAEResponse)
                Next
            End If

            '******************EVENTOS******************
            'SI LA ESTRUCTURA EVENTOS EXISTE
            If IsNothing(FECAEResponse.Events) = False AndAlso _
               FECAEResponse.Events.Count > 0 Then
                For I As Integer = 0 To FECAEResponse.Events.Count - 1
                    Dim drFECAEResponse As DataSetFEErroresFECAEResponse.ERRORESRow = FE.Module1.dtErroresFECAEResponse.NewERRORESRow
                    drFECAEResponse.TIPO = "EVENTOS"
                    drFECAEResponse.CODIGO = FECAEResponse.Events(I).Code
                    drFECAEResponse.DESCRIPCION = FECAEResponse.Events(I).Msg
                    FE.Module1.dtErroresFECAEResponse.Rows.Add(drFECAEResponse)
                Next
            End If

        End If

        '******************OBSERVACIONES******************
        'SI LA ESTRUCTURA OBSERVACIONES EXISTE
        If IsNothing(FECAEResponse) = False AndAlso _
            IsNothing(FECAEResponse.FeDetResp) = False AndAlso _
            FECAEResponse.FeDetResp.Count > 0 AndAlso _
            IsNothing(FECAEResponse.FeDetResp(0).Observaciones) = False AndAlso _
            FECAEResponse.FeDetResp(0).Observaciones.Count > 0 Then
            ' Observations are read only from the first detail, the single one sent; each message
            ' is suffixed with that detail's CbteDesde.
            For I As Integer = 0 To FECAEResponse.FeDetResp(0).Observaciones.Count - 1
                Dim drFECAEResponse As DataSetFEErroresFECAEResponse.ERRORESRow = FE.Module1.dtErroresFECAEResponse.NewERRORESRow
                drFECAEResponse.TIPO = "OBSERVACIONES"
                drFECAEResponse.CODIGO = FECAEResponse.FeDetResp(0).Observaciones(I).Code
                drFECAEResponse.DESCRIPCION = FECAEResponse.FeDetResp(0).Observaciones(I).Msg & " en el comprobante " & FECAEResponse.FeDetResp(0).CbteDesde
                FE.Module1.dtErroresFECAEResponse.Rows.Add(drFECAEResponse)
            Next
        End If

        FECAESolicitar = FECAEResponse

    End Function

    ''' <summary>
    ''' Looks up an authorised voucher and fills the same shared error table as FECAESolicitar,
    ''' taking observations from ResultGet; ResultadoFECAEResponse is left as it was.
    ''' </summary>
    Public Shared Function FECompConsultar(ByVal oFECompConsultaReq As Wsfev1.FECompConsultaReq) As Wsfev1.FECompConsultaResponse

        Dim Service As New FE.Wsfev1.Service
        Service.Url = URL



        Dim FECompConsultaResponse As FE.Wsfev1.FECompConsultaResponse = Service.FECompConsultar(FEAuthRequest, oFECompConsultaReq)

        FE.Module1.dtErroresFECAEResponse.Rows.Clear()

        If IsNothing(FECompConsultaResponse) = False Then
            '******************ERRORES******************
            'SI LA ESTRUCTURA ERRORES EXISTE
            If IsNothing(FECompConsultaResponse.Errors) = False AndAlso _
               FECompConsultaResponse.Errors.Count > 0 Then
                For I As Integer = 0 To FECompConsultaResponse.Errors.Count - 1
                    Dim drFECAEResponse As DataSetFEErroresFECAEResponse.ERRORESRow = FE.Module1.dtErroresFECAEResponse.NewERRORESRow
                    drFECAEResponse.TIPO = "ERRORES"
                    drFECAEResponse.CODIGO = FECompConsultaResponse.Errors(I).Code
                    drFECAEResponse.DESCRIPCION = FECompConsultaResponse.Errors(I).Msg
                    FE.Module1.dtErroresFECAEResponse.Rows.Add(drFECAEResponse)
                Next
            End If

            '******************EVENTOS******************
            'SI LA ESTRUCTURA EVENTOS EXISTE
            If IsNothing(FECompConsultaResponse.Events) = False AndAlso _
               FECompConsultaResponse.Events.Count > 0 Then
                For I As Integer = 0 To FECompConsultaResponse.Events.Count - 1
                    Dim drFECAEResponse As DataSetFEErroresFECAEResponse.ERRORESRow = FE.Module1.dtErroresFECAEResponse.NewERRORESRow
                    drFECAEResponse.TIPO = "EVENTOS"
                    drFECAEResponse.CODIGO = FECompConsultaResponse.Events(I).Code
                    drFECAEResponse.DESCRIPCION = FECompConsultaResponse.Events(I).Msg
                    FE.Module1.dtErroresFECAEResponse.Rows.Add(drFECAEResponse)
                Next
            End If

        End If

        '******************OBSERVACIONES******************
        'SI LA ESTRUCTURA OBSERVACIONES EXISTE
        If IsNothing(FECompConsultaResponse) = False AndAlso _
            IsNothing(FECompConsultaResponse.ResultGet) = False AndAlso _
            IsNothing(FECompConsultaResponse.ResultGet.Observaciones) = False AndAlso _
            FECompConsultaResponse.ResultGet.Observaciones.Count > 0 Then
            For I As Integer = 0 To FECompConsultaResponse.ResultGet.Observaciones.Count - 1
                Dim drFECAEResponse As DataSetFEErroresFECAEResponse.ERRORESRow = FE.Module1.dtErroresFECAEResponse.NewERRORESRow
                drFECAEResponse.TIPO = "OBSERVACIONES"
                drFECAEResponse.CODIGO = FECompConsultaResponse.ResultGet.Observaciones(I).Code
                drFECAEResponse.DESCRIPCION = FECompConsultaResponse.ResultGet.Observaciones(I).Msg & " en el comprobante " & FECompConsultaResponse.ResultGet.CbteDesde
                FE.Module1.dtErroresFECAEResponse.Rows.Add(drFECAEResponse)
            Next
        End If

        FECompConsultar = FECompConsultaResponse

    End Function

    ''' <summary>
    ''' Returns the reply without touching the shared error table, so callers must read any errors
    ''' from the returned object.
    ''' </summary>
    Public Shared Function FECompUltimoAutorizado(ByVal PtoVta As Integer, _
                                                  ByVal CbteTipo As Integer) As Wsfev1.FERecuperaLastCbteResponse

        Dim Service As New FE.Wsfev1.Service
        Service.Url = URL

        FECompUltimoAutorizado = Service.FECompUltimoAutorizado(FEAuthRequest, PtoVta, CbteTipo)

    End Function
End Class
