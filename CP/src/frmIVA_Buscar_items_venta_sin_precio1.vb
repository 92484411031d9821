''' <summary>
''' Criteria of a sale-item search (LI_TABLA_CONCEPTOS): part of the code and of the description. The
''' caller reads Where (CONST_WHERE_NULO when no criterion is given) when Cancelado is False.
''' </summary>
Public Class frmIVA_Buscar_items_venta_sin_precio1

    Public Cancelado As Boolean = True
    Public Where As String = ""

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Where = ""
        If txtCodigo.Text <> "" Then Where &= " AND LI_TABLA_CONCEPTOS.CODIGO LIKE '%" & txtCodigo.Text.Replace("'", "''") & "%'"
        If txtDescripcion.Text <> "" Then Where &= " AND LI_TABLA_CONCEPTOS.DESCRIPCION LIKE '%" & txtDescripcion.Text.Replace("'", "''") & "%'"
        If Where <> "" Then
            Where = Where.Substring(5)
        Else
            Where = GalteMex.mLI_CONS.CONST_WHERE_NULO
        End If
        Cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub

End Class
