' Lists, in a grid, the categories of the agreement selected in a list view. The grid is bound
' once, through the binding source, to one table, and each selection change refills that table
' from SQL Server.
Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class frmListados_archivos_categorias_pantalla_convenio

    Dim dt As New DataTable
    Dim bs As New BindingSource

    Private Sub frmListados_archivos_categorias_pantalla_convenio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        dg.AutoGenerateColumns = False
        bs.DataSource = dt
        dg.DataSource = bs

    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

        ' Fill adds rows to the table, so clearing first stops the previous agreement's categories
        ' from staying in the grid. It also leaves the grid empty when nothing is selected.
        dt.Rows.Clear()

        If lv.SelectedItems.Count = 0 Then Exit Sub

        Dim r As ListViewItem = lv.SelectedItems(0)

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using da As New SqlDataAdapter("SELECT * FROM SJ_TABLA_CATEGORIAS WHERE CODIGO_CONVENIO = @CODIGO_CONVENIO ORDER BY CODIGO", cn)
                ' The agreement code comes from the selected item's second column, SubItems(1).
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_CONVENIO", r.SubItems(1).Text)
                da.Fill(dt)
            End Using
        End Using

    End Sub

End Class
