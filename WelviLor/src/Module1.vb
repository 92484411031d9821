''' <summary>
''' Holds report state shared across modules: an alignment enum, a calculation failure flag and
''' message, and a 1-based column Collection whose items COL casts to ClassColumnaReporte to read
''' Valor.
''' </summary>
Public Module Module1

    Public Enum TipoAlineado
        Izquierda = 1
        Derecha = 2
        Centrar = 3
    End Enum

    Public FALLA_CALCULO As Boolean = False
    Public FALLA_MENSAJE As String = ""

    Public ColeccionColumnas As Collection

    Public Function COL(i As Integer)
        Return CType(ColeccionColumnas(i), ClassColumnaReporte).Valor
    End Function

End Module
