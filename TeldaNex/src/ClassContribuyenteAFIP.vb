' Types that DataContractJsonSerializer fills from AFIP registry JSON replies. A success reply
' maps onto ClassContribuyenteAFIP, whose data holds the taxpayer with its nested address and
' monotributo categories. A failure reply maps onto ClassContribuyenteAFIPErr with its error
' object.
Imports System.Runtime.Serialization

<DataContract()> _
Public Class ClassContribuyenteAFIP
    <DataMember()> Public success As Boolean
    <DataMember()> Public data As Data
End Class

<DataContract()> _
Public Class ClassContribuyenteAFIPErr
    <DataMember()> Public success As Boolean
    ''' <summary>
    ''' Maps the JSON key "error" onto the Err field.
    ''' </summary>
    <DataMember(Name:="error")> Public Err As Err
End Class

Public Class classDomicilioFiscal
    Public direccion As String
    Public localidad As String
    Public codPostal As String
    Public idProvincia As Integer
End Class

Public Class CategoriasMonotributo
    Public idImpuesto As Integer
    Public idCategoria As Integer
End Class

''' <summary>
''' This class has no DataContract attributes, so its public fields bind to JSON keys by exact,
''' case-sensitive name; renaming a field leaves it unfilled.
''' </summary>
Public Class Data
    Public idPersona As Long
    Public tipoPersona As String
    Public tipoClave As String
    Public estadoClave As String
    Public nombre As String
    Public domicilioFiscal As classDomicilioFiscal
    Public tipoDocumento As String
    Public numeroDocumento As String
    Public idDependencia As Integer
    Public mesCierre As Integer
    Public fechaInscripcion As String
    Public fechaContratosocial As String
    Public CategoriasMonotributo As List(Of CategoriasMonotributo)
    Public impuestos As List(Of Integer)
    Public actividades As List(Of Integer)
    Public caracterizaciones As List(Of Integer)
End Class

Public Class Err
    Public tipoError As String
    Public mensaje As String
End Class
