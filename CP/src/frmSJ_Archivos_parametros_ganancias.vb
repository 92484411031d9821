Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Edits one on/off setting, SJ_GANANCIAS_CALCULAR in TABLA_CUITS, for the REGISTRO_CUIT record.
''' </summary>
Public Class frmSJ_Archivos_parametros_ganancias

    Private Sub frmSJ_Archivos_parametros_ganancias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reading goes through oTABLA_CUIT, while the save below writes the column with its own
        ' SQL command.
        chkCalcular.Checked = oTABLA_CUIT.SELECT_GANANCIAS_CALCULAR(REGISTRO_CUIT)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Both values go in as parameters. The row count from ExecuteNonQuery is not looked
            ' at, so the message below shows even when no row matched REGISTRO.
            Using cm As New SqlCommand("UPDATE TABLA_CUITS SET SJ_GANANCIAS_CALCULAR = @SJ_GANANCIAS_CALCULAR WHERE REGISTRO = @REGISTRO", cn)
                cm.Parameters.AddWithValue("@SJ_GANANCIAS_CALCULAR", chkCalcular.Checked)
                cm.Parameters.AddWithValue("@REGISTRO", REGISTRO_CUIT)
                cm.ExecuteNonQuery()
            End Using
        End Using

        MessageBox.Show("Los parámetros han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' A checkbox always has a value, so unlike the format forms there is nothing to validate
        ' first.
        Me.Hide()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmSJ_Archivos_parametros_ganancias_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
