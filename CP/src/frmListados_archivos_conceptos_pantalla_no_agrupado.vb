' When the form loads, fills the grid with the concept rows sorted by code and shows their count
' in the status bar.
Imports GalteMex

Public Class frmListados_archivos_conceptos_pantalla_no_agrupado

    Private Sub frmListadosArchivosConceptos_pantalla_no_agrupado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim myDataTable As New DataTable

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The ORDER BY is appended to the shared query text, so that text must not already end
            ' in an ORDER BY.
            Using da As New SqlClient.SqlDataAdapter(oSJ_TABLA_CONCEPTOS.SQL & " ORDER BY SJ_TABLA_CONCEPTOS.CODIGO", cn)
                da.Fill(myDataTable)
            End Using
        End Using

        Dim moBindingSource As New BindingSource
        moBindingSource.DataSource = myDataTable

        ' Only the grid's designed columns appear, matched to table fields by their
        ' DataPropertyName.
        dg.AutoGenerateColumns = False
        dg.DataSource = moBindingSource

        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & myDataTable.Rows.Count
    End Sub
End Class
