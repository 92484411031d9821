''' <summary>
''' Declares an alignment enumeration numbered from one, and three string constants naming kinds of
''' data.
''' </summary>
Public Module mInformesXML
    Public Enum TipoAlineado
        Izquierda = 1
        Derecha = 2
        Centrado = 3
    End Enum

    Public Const TIPO_NUMERICO = "NUMERICO"
    Public Const TIPO_TEXTO = "TEXTO"
    Public Const TIPO_FECHA = "FECHA"

End Module
