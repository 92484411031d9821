''' <summary>
''' Search of the gross-income jurisdictions (LI_TIPOS_PROVINCIA) through frmIVA_BuscarJurisdicciones.
''' Buscar returns the chosen code, also left in TIPO, or 0 when the search is abandoned.
''' </summary>
Public Class oBuscar_tipos_jurisdiccion

    Public Shared TIPO As Short

    Public Shared Function Buscar() As Short

        Dim form As frmIVA_BuscarJurisdicciones = New frmIVA_BuscarJurisdicciones
        form.ShowDialog()

        If Not form.cancelado Then
            TIPO = CShort(form.codigo)
        Else
            TIPO = 0
        End If

        form.Dispose()
        Return TIPO

    End Function

End Class
