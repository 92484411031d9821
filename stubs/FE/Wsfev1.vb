Imports System.Web.Services.Description

''' <summary>
''' SOAP proxy of AFIP's WSFEv1 (namespace http://ar.gov.afip.dif.FEV1/) for the operations the program calls, with
''' the data types they carry, named as in the service's WSDL.
''' </summary>
Namespace Wsfev1

    ''' <summary>
    ''' Only these operations are declared, so the service's FECAEA ones (FECAEASolicitar,
    ''' FECAEAConsultar, FECAEARegInformativo), FECompTotXRequest and FEParamGetTiposPaises, among
    ''' others, cannot be called through this proxy.
    ''' </summary>
    <WebServiceBinding(Name:="ServiceSoap", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class Service
        Inherits SoapHttpClientProtocol
        Private Const NS As String = "http://ar.gov.afip.dif.FEV1/"

        Public Sub New()
            Url = CONST_URL_WSFEV1
            Proxy = Module1.Proxy()
        End Sub

        <SoapDocumentMethod(NS & "FECAESolicitar", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FECAESolicitar(ByVal Auth As FEAuthRequest, ByVal FeCAEReq As FECAERequest) As FECAEResponse
            Return CType(Invoke("FECAESolicitar", New Object() {Auth, FeCAEReq})(0), FECAEResponse)
        End Function

        <SoapDocumentMethod(NS & "FECompUltimoAutorizado", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FECompUltimoAutorizado(ByVal Auth As FEAuthRequest, ByVal PtoVta As Integer, ByVal CbteTipo As Integer) As FERecuperaLastCbteResponse
            Return CType(Invoke("FECompUltimoAutorizado", New Object() {Auth, PtoVta, CbteTipo})(0), FERecuperaLastCbteResponse)
        End Function

        <SoapDocumentMethod(NS & "FECompConsultar", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FECompConsultar(ByVal Auth As FEAuthRequest, ByVal FeCompConsReq As FECompConsultaReq) As FECompConsultaResponse
            Return CType(Invoke("FECompConsultar", New Object() {Auth, FeCompConsReq})(0), FECompConsultaResponse)
        End Function

        <SoapDocumentMethod(NS & "FEDummy", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FEDummy() As DummyResponse
            Return CType(Invoke("FEDummy", New Object() {})(0), DummyResponse)
        End Function

        <SoapDocumentMethod(NS & "FEParamGetCotizacion", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FEParamGetCotizacion(ByVal Auth As FEAuthRequest, ByVal MonId As String) As FECotizacionResponse
            Return CType(Invoke("FEParamGetCotizacion", New Object() {Auth, MonId})(0), FECotizacionResponse)
        End Function

        <SoapDocumentMethod(NS & "FEParamGetPtosVenta", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FEParamGetPtosVenta(ByVal Auth As FEAuthRequest) As FEPtoVentaResponse
            Return CType(Invoke("FEParamGetPtosVenta", New Object() {Auth})(0), FEPtoVentaResponse)
        End Function

        <SoapDocumentMethod(NS & "FEParamGetTiposCbte", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FEParamGetTiposCbte(ByVal Auth As FEAuthRequest) As CbteTipoResponse
            Return CType(Invoke("FEParamGetTiposCbte", New Object() {Auth})(0), CbteTipoResponse)
        End Function

        <SoapDocumentMethod(NS & "FEParamGetTiposConcepto", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FEParamGetTiposConcepto(ByVal Auth As FEAuthRequest) As ConceptoTipoResponse
            Return CType(Invoke("FEParamGetTiposConcepto", New Object() {Auth})(0), ConceptoTipoResponse)
        End Function

        <SoapDocumentMethod(NS & "FEParamGetTiposDoc", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FEParamGetTiposDoc(ByVal Auth As FEAuthRequest) As DocTipoResponse
            Return CType(Invoke("FEParamGetTiposDoc", New Object() {Auth})(0), DocTipoResponse)
        End Function

        <SoapDocumentMethod(NS & "FEParamGetTiposIva", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FEParamGetTiposIva(ByVal Auth As FEAuthRequest) As IvaTipoResponse
            Return CType(Invoke("FEParamGetTiposIva", New Object() {Auth})(0), IvaTipoResponse)
        End Function

        <SoapDocumentMethod(NS & "FEParamGetTiposMonedas", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FEParamGetTiposMonedas(ByVal Auth As FEAuthRequest) As MonedaResponse
            Return CType(Invoke("FEParamGetTiposMonedas", New Object() {Auth})(0), MonedaResponse)
        End Function

        <SoapDocumentMethod(NS & "FEParamGetTiposOpcional", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FEParamGetTiposOpcional(ByVal Auth As FEAuthRequest) As OpcionalTipoResponse
            Return CType(Invoke("FEParamGetTiposOpcional", New Object() {Auth})(0), OpcionalTipoResponse)
        End Function

        <SoapDocumentMethod(NS & "FEParamGetTiposTributos", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function FEParamGetTiposTributos(ByVal Auth As FEAuthRequest) As FETributoResponse
            Return CType(Invoke("FEParamGetTiposTributos", New Object() {Auth})(0), FETributoResponse)
        End Function
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FEAuthRequest
        Public Token As String
        Public Sign As String
        Public Cuit As Long
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FECAERequest
        Public FeCabReq As FECAECabRequest
        Public FeDetReq() As FECAEDetRequest
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FECAECabRequest
        Public CantReg As Integer
        Public PtoVta As Integer
        Public CbteTipo As Integer
    End Class

    ''' <summary>
    ''' The service's FECAEDetRequest also has optional Compradores and PeriodoAsoc elements. This
    ''' class has no fields for them, so a request built from it never carries them.
    ''' </summary>
    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FECAEDetRequest
        Public Concepto As Integer
        Public DocTipo As Integer
        Public DocNro As Long
        Public CbteDesde As Long
        Public CbteHasta As Long
        Public CbteFch As String
        Public ImpTotal As Double
        Public ImpTotConc As Double
        Public ImpNeto As Double
        Public ImpOpEx As Double
        Public ImpTrib As Double
        Public ImpIVA As Double
        Public FchServDesde As String
        Public FchServHasta As String
        Public FchVtoPago As String
        Public MonId As String
        Public MonCotiz As Double
        Public CbtesAsoc() As CbteAsoc
        Public Tributos() As Tributo
        Public Iva() As AlicIva
        Public Opcionales() As Opcional
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class CbteAsoc
        Public Tipo As Integer
        Public PtoVta As Integer
        Public Nro As Long
        Public Cuit As String
        Public CbteFch As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class Tributo
        Public Id As Short
        Public Desc As String
        Public BaseImp As Double
        Public Alic As Double
        Public Importe As Double
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class AlicIva
        Public Id As Integer
        Public BaseImp As Double
        Public Importe As Double
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class Opcional
        Public Id As String
        Public Valor As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class Err
        Public Code As Integer
        Public Msg As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class Evt
        Public Code As Integer
        Public Msg As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class Obs
        Public Code As Integer
        Public Msg As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FECAEResponse
        Public FeCabResp As FECAECabResponse
        Public FeDetResp() As FECAEDetResponse
        Public Events() As Evt
        Public Errors() As Err
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FECAECabResponse
        Public Cuit As Long
        Public PtoVta As Integer
        Public CbteTipo As Integer
        Public FchProceso As String
        Public CantReg As Integer
        Public Resultado As String
        Public Reproceso As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FECAEDetResponse
        Public Concepto As Integer
        Public DocTipo As Integer
        Public DocNro As Long
        Public CbteDesde As Long
        Public CbteHasta As Long
        Public CbteFch As String
        Public Resultado As String
        Public Observaciones() As Obs
        Public CAE As String
        Public CAEFchVto As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FECompConsultaReq
        Public CbteTipo As Integer
        Public CbteNro As Long
        Public PtoVta As Integer
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FECompConsultaResponse
        Public ResultGet As FECompConsResponse
        Public Errors() As Err
        Public Events() As Evt
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FECompConsResponse
        Inherits FECAEDetRequest
        Public Resultado As String
        Public CodAutorizacion As String
        Public EmisionTipo As String
        Public FchVto As String
        Public FchProceso As String
        Public Observaciones() As Obs
        Public PtoVta As Integer
        Public CbteTipo As Integer
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FERecuperaLastCbteResponse
        Public PtoVta As Integer
        Public CbteTipo As Integer
        Public CbteNro As Integer
        Public Errors() As Err
        Public Events() As Evt
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class DummyResponse
        Public AppServer As String
        Public DbServer As String
        Public AuthServer As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FECotizacionResponse
        Public ResultGet As Cotizacion
        Public Errors() As Err
        Public Events() As Evt
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class Cotizacion
        Public MonId As String
        Public MonCotiz As Double
        Public FchCotiz As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class CbteTipoResponse
        Public ResultGet() As CbteTipo
        Public Errors() As Err
        Public Events() As Evt
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class CbteTipo
        Public Id As Integer
        Public Desc As String
        Public FchDesde As String
        Public FchHasta As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class ConceptoTipoResponse
        Public ResultGet() As ConceptoTipo
        Public Errors() As Err
        Public Events() As Evt
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class ConceptoTipo
        Public Id As Integer
        Public Desc As String
        Public FchDesde As String
        Public FchHasta As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class DocTipoResponse
        Public ResultGet() As DocTipo
        Public Errors() As Err
        Public Events() As Evt
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class DocTipo
        Public Id As Integer
        Public Desc As String
        Public FchDesde As String
        Public FchHasta As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class IvaTipoResponse
        Public ResultGet() As IvaTipo
        Public Errors() As Err
        Public Events() As Evt
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class IvaTipo
        Public Id As String
        Public Desc As String
        Public FchDesde As String
        Public FchHasta As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class MonedaResponse
        Public ResultGet() As Moneda
        Public Errors() As Err
        Public Events() As Evt
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class Moneda
        Public Id As String
        Public Desc As String
        Public FchDesde As String
        Public FchHasta As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class OpcionalTipoResponse
        Public ResultGet() As OpcionalTipo
        Public Errors() As Err
        Public Events() As Evt
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class OpcionalTipo
        Public Id As String
        Public Desc As String
        Public FchDesde As String
        Public FchHasta As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FETributoResponse
        Public ResultGet() As TributoTipo
        Public Errors() As Err
        Public Events() As Evt
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class TributoTipo
        Public Id As Short
        Public Desc As String
        Public FchDesde As String
        Public FchHasta As String
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class FEPtoVentaResponse
        Public ResultGet() As PtoVenta
        Public Errors() As Err
        Public Events() As Evt
    End Class

    <XmlType([Namespace]:="http://ar.gov.afip.dif.FEV1/")>
    Public Class PtoVenta
        Public Nro As Integer
        Public EmisionTipo As String
        Public Bloqueado As String
        Public FchBaja As String
    End Class

End Namespace
