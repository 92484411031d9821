Imports System.Web.Services.Description
Imports System.Xml.Schema

''' <summary>
''' SOAP proxy of AFIP's Padrón A5 (ws_sr_constancia_inscripcion, PersonaServiceA5, namespace
''' http://a5.soap.ws.server.puc.sr/) for getPersona, with the parts of its answer the program reads.
''' </summary>
Namespace WSPadronA5

    ''' <summary>
    ''' Only getPersona is declared, so the service's dummy and getPersonaList operations cannot be
    ''' called through this proxy.
    ''' </summary>
    <WebServiceBinding(Name:="PersonaServiceA5SoapBinding", [Namespace]:="http://a5.soap.ws.server.puc.sr/")>
    Public Class PersonaServiceA5
        Inherits SoapHttpClientProtocol

        Public Sub New()
            Proxy = Module1.Proxy()
        End Sub

        <SoapDocumentMethod("", RequestNamespace:="http://a5.soap.ws.server.puc.sr/", ResponseNamespace:="http://a5.soap.ws.server.puc.sr/",
                            Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function getPersona(<XmlElement(Form:=XmlSchemaForm.Unqualified)> ByVal token As String,
                                   <XmlElement(Form:=XmlSchemaForm.Unqualified)> ByVal sign As String,
                                   <XmlElement(Form:=XmlSchemaForm.Unqualified)> ByVal cuitRepresentada As Long,
                                   <XmlElement(Form:=XmlSchemaForm.Unqualified)> ByVal idPersona As Long) As <XmlElement("personaReturn", Form:=XmlSchemaForm.Unqualified)> personaReturn
            Return CType(Invoke("getPersona", New Object() {token, sign, cuitRepresentada, idPersona})(0), personaReturn)
        End Function
    End Class

    ''' <summary>
    ''' Elements of the service's answer that have no field here, such as errorConstancia,
    ''' errorMonotributo and metadata, are skipped when the answer is read, so their text is lost.
    ''' </summary>
    <XmlType([Namespace]:="http://a5.soap.ws.server.puc.sr/")>
    Public Class personaReturn
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public datosGenerales As datosGenerales
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public datosMonotributo As datosMonotributo
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public datosRegimenGeneral As datosRegimenGeneral
    End Class

    <XmlType([Namespace]:="http://a5.soap.ws.server.puc.sr/")>
    Public Class datosGenerales
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public apellido As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public domicilioFiscal As domicilio
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public estadoClave As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public idPersona As Long
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public nombre As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public razonSocial As String
    End Class

    <XmlType([Namespace]:="http://a5.soap.ws.server.puc.sr/")>
    Public Class domicilio
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public codPostal As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public direccion As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public idProvincia As Integer
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public localidad As String
    End Class

    <XmlType([Namespace]:="http://a5.soap.ws.server.puc.sr/")>
    Public Class datosMonotributo
        <XmlElement("impuesto", Form:=XmlSchemaForm.Unqualified)> Public impuesto() As impuesto
    End Class

    <XmlType([Namespace]:="http://a5.soap.ws.server.puc.sr/")>
    Public Class datosRegimenGeneral
        <XmlElement("impuesto", Form:=XmlSchemaForm.Unqualified)> Public impuesto() As impuesto
    End Class

    <XmlType([Namespace]:="http://a5.soap.ws.server.puc.sr/")>
    Public Class impuesto
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public descripcionImpuesto As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public idImpuesto As Integer
    End Class

End Namespace
