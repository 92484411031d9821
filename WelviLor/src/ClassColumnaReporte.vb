''' <summary>
''' Base de las clases Columna1, Columna2... que oCompiladorReportes genera con la fórmula de cada
''' columna del reporte. bref_valor marca el cálculo en curso (referencia circular).
''' </summary>
Public MustInherit Class ClassColumnaReporte

    Public bref_valor As Boolean = False

    Public MustOverride Function Valor() As Object

End Class
