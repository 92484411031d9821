''' <summary>
''' Base de las clases ClassFuncionLeyendaCorte... que oCompiladorReportes genera con la fórmula de
''' la leyenda de cada corte del reporte.
''' </summary>
Public Class ClassLeyendaCampoGrupo

    Public Overridable Function Leyenda() As Object
        Return Nothing
    End Function

End Class
