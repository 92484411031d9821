''' <summary>
''' Holds one report column's settings (width, three title lines, alignment, format, formula, totals
''' flag) plus running values; the constructor defaults alignment to Derecha, while AcumuladorGrupo
''' starts unallocated.
''' </summary>
Public Class cColumnaInformeXML
    Public Longitud As Int16 = 0
    Public Titulo1 As String = ""
    Public Titulo2 As String = ""
    Public Titulo3 As String = ""
    Public Alin As mInformesXML.TipoAlineado
    Public Totaliza As Boolean = False
    Public Formato As String = ""
    Public Formula As String = ""
    Public Valor As Object = Nothing
    Public totalrenglon As Decimal = Nothing

    Public x As Single

    Public AcumuladorGrupo() As Decimal


    Sub New()
        Alin = mInformesXML.TipoAlineado.Derecha
        totalrenglon = 0
    End Sub
End Class
