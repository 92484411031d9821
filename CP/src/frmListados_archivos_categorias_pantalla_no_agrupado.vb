Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class frmListados_archivos_categorias_pantalla_no_agrupado

    Dim dt As New DataTable
    Dim bs As New BindingSource

    Private Sub frmListados_archivos_categorias_pantalla_no_agrupado_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' The star returns two DESCRIPCION columns, and the grid's DESCRIPCION binds to the
            ' first one, the category's, so the agreement's description gets its own alias. The
            ' left join keeps categories with no matching agreement.
            Dim sql As String = "" & _
                    "SELECT *, SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO " & _
                    "FROM SJ_TABLA_CATEGORIAS " & _
                    "LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO " & _
                    "ORDER BY SJ_TABLA_CATEGORIAS.CODIGO"

            Using da As New SqlDataAdapter(sql, cn)
                da.Fill(dt)
            End Using

        End Using

        bs.DataSource = dt

        dg.AutoGenerateColumns = False
        dg.DataSource = bs

    End Sub

End Class
