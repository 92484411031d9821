' Loads the concept rows whose REGISTRO_CUIT matches the current value when the form opens, binds
' them to the grid sorted by DESCRIPCION, and shows their count in the status bar.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports GalteMex

Public Class frmListados_archivos_conceptos_pantalla

    Private Sub frmListados_archivos_items_ventaI_sin_agrupar_pantalla_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Using cn_Sql_Server As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn_Sql_Server.Open()

            Dim SentenciaSQL As String = oLI_TABLA_CONCEPTOS.SQL & " WHERE LI_TABLA_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT"

            Using DaRegistros As New SqlDataAdapter(SentenciaSQL, cn_Sql_Server)
                ' The CUIT is passed as a parameter rather than concatenated into the SQL text.
                DaRegistros.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Dim Registros As New DataTable
                DaRegistros.Fill(Registros)

                Dim bs As New BindingSource

                bs.DataSource = Registros
                bs.Sort = "DESCRIPCION"

                ' Only the grid's predefined columns are shown, not one per table field.
                dg.AutoGenerateColumns = False
                dg.DataSource = bs
            End Using
        End Using

        RegistrosToolStripStatusLabel2.Text = "REGISTROS: " & dg.Rows.Count.ToString
    End Sub

End Class
