''' <summary>
''' Holds one report parameter's settings, set through the constructor, with Valor and
''' ValorExtendido left for callers to fill.
''' </summary>
Public Class cParametroInformeXML
    Public Operador As String
    Public Leyenda As String
    Public Nombre_campo As String
    Public Tiutlo_campo As String
    Public Valor As String
    Public ValorExtendido As String
    Public Tipo As String
    Public Obligatorio As Boolean
    ''' <summary>
    ''' pComparacion is stored as Operador; Valor and ValorExtendido are not set here, so they stay
    ''' Nothing until assigned.
    ''' </summary>
    Public Sub New(ByVal pComparacion As String, ByVal pNombre_campo As String, ByVal pTitulo_campo As String, ByVal pTipo As String, ByVal pLeyenda As String, ByVal pObligatorio As Boolean)
        Operador = pComparacion
        Nombre_campo = pNombre_campo
        Tiutlo_campo = pTitulo_campo
        Tipo = pTipo
        Leyenda = pLeyenda
        Obligatorio = pObligatorio
    End Sub
End Class
