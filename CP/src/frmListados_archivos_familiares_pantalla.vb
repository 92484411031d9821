' Lists the family members of active personnel for the current REGISTRO_CUIT, sorted by name, in
' the grid when the form opens, and shows the row count in the status bar.
Imports System.Data.SqlClient

Imports GalteMex


Public Class frmListados_archivos_familiares_pantalla

    Dim dt As New DataTable


    Private Sub frmListadosPersonal_familiares_pantalla_no_agrupado_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns are not generated from the DataTable, so the grid displays only the columns
        ' already defined on it.
        dg.AutoGenerateColumns = False

        dg.DataSource = Nothing

        Using cnn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            ' The filter is appended directly to the base query, so that query must contain no
            ' WHERE or ORDER BY clause of its own and must reference SJ_TABLA_LEGAJOS.
            Dim strSql As String = oSJ_TABLA_LEGAJOS_FAMILIARES.SQL + " WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.ACTIVO = 1 ORDER BY SJ_TABLA_LEGAJOS_FAMILIARES.NOMBRE"
            Using cmd = New SqlDataAdapter(strSql, cnn)
                cmd.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                dt.Rows.Clear()
                cmd.Fill(dt)
                dg.DataSource = dt
            End Using
        End Using

        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Close()
    End Sub
End Class
