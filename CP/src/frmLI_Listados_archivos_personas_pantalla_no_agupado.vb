' On load, queries the persons with at least one sales invoice under the current registration,
' binds them to the grid and shows the row count in the status bar.
Imports System.Data.SqlClient
Imports GalteMex.Module1
Imports GalteMex

Public Class frmLI_Listados_archivos_personas_pantalla_no_agupado
    Public SQL_WHERE As String
    Private dtDATAGRID As DataTable = New DataTable

    Private Sub frmListadosArchivos_pantalla_no_agupado_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Using Conexion As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conexion.Open()

            ' The EXISTS subquery matches invoices by document type and number, so a person with
            ' several invoices is still listed only once.
            Dim SQL_FINAL As String = GalteMex.oLI_TABLA_PERSONAS.SQL & " WHERE EXISTS (SELECT * FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_DOCUMENTO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = LI_TABLA_PERSONAS.NUMERO_DOCUMENTO)"
            Using DA As SqlDataAdapter = New SqlDataAdapter(SQL_FINAL, Conexion)
                DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                DA.Fill(dtDATAGRID)

                '5. Ingresar los datos en la grilla
                Dim bs As BindingSource = New BindingSource()
                bs.DataSource = dtDATAGRID

                ' With column generation off, only the columns defined on the grid are shown.
                dg.AutoGenerateColumns = False
                dg.DataSource = bs

                RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
            End Using
        End Using
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
