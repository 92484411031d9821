''' <summary>
''' Search of the company's concepts (LI_TABLA_CONCEPTOS). Buscar returns the chosen code, or "" when the
''' search is abandoned.
''' </summary>
Public Class oLI_Buscar_conceptos

    Public Shared CODIGO As String

    Public Shared Function Buscar() As String

        Dim form As frmLI_Buscar_codigo = New frmLI_Buscar_codigo
        form.Text = "Buscar concepto"
        form.PARAMETRO_SQL = "SELECT CODIGO, DESCRIPCION FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY DESCRIPCION"
        form.ShowDialog()

        If Not form.CANCELADO Then
            CODIGO = form.CODIGO
        Else
            CODIGO = ""
        End If

        form.Dispose()
        Return CODIGO

    End Function

End Class
