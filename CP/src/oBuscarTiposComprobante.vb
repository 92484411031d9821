''' <summary>
''' Search of the voucher types (LI_TIPOS_COMPROBANTE). Buscar returns the chosen TIPO, also left in TIPO,
''' or 0 when the search is abandoned.
''' </summary>
Public Class oBuscarTiposComprobante

    Public Shared TIPO As Short

    Public Shared Function Buscar() As Short

        Dim form As frmLI_Buscar_codigo = New frmLI_Buscar_codigo
        form.Text = "Buscar tipo de comprobante"
        form.PARAMETRO_SQL = "SELECT TIPO, DESCRIPCION FROM LI_TIPOS_COMPROBANTE ORDER BY TIPO"
        form.ShowDialog()

        If Not form.CANCELADO Then
            TIPO = Short.Parse(form.CODIGO)
        Else
            TIPO = 0
        End If

        form.Dispose()
        Return TIPO

    End Function

End Class
