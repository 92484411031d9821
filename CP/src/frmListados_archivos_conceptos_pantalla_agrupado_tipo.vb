' Lists in a grid the concept rows whose TIPO matches the second column of the selected list item,
' refilling one shared DataTable on each selection change and showing the row count.
Imports GalteMex
Imports System.Data.SqlClient

Public Class frmListados_archivos_conceptos_pantalla_agrupado_tipo
    Dim dt As New DataTable
    Dim bs As New BindingSource

    Private Sub frmListadosArchivosConceptos_pantalla_no_agrupado_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The grid reads dt through the BindingSource, so clearing or refilling dt updates it
        ' without rebinding.
        bs.DataSource = dt
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
    End Sub
    Private Sub lvTipos_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' Clearing comes before the empty-selection exit, so deselecting leaves the grid empty.
        dt.Rows.Clear()

        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim lvi As ListViewItem = lv.SelectedItems.Item(0)

        Using oCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCon.Open()
            Using da As New SqlClient.SqlDataAdapter(oSJ_TABLA_CONCEPTOS.SQL & " WHERE SJ_TABLA_CONCEPTOS.TIPO = @TIPO ORDER BY SJ_TABLA_CONCEPTOS.CODIGO", oCon)
                ' The type value comes from the item's second column.
                da.SelectCommand.Parameters.AddWithValue("@TIPO", lvi.SubItems(1).Text)
                da.Fill(dt)
            End Using
        End Using

        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dt.Rows.Count
    End Sub
End Class
