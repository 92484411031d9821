' Loads the concept types from SQL Server into a combo box and reports whether the user accepted
' or cancelled. The form hides instead of closing, so the caller can still read cancelado and the
' chosen value.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmListados_movimientos_periodo_exportar_xlsx_agregar_tipos_conceptos

    ''' <summary>
    ''' Starts as True, so the dialog counts as cancelled unless Accept is pressed.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmListadosMovimientosExportarXLSX_AgregarConjunto_Load(
                sender As Object, e As EventArgs) Handles MyBase.Load

        ' LTRIM strips the left padding that STR adds, so type 3 shows as "3 - " followed by its
        ' description.
        Using adpt As New SqlDataAdapter(
                "SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SJ_TIPOS_CONCEPTO ORDER BY TIPO",
                CADENA_CONEXION_SQLSERVER)

            Dim dts As New DataTable
            adpt.Fill(dts)

            txtTipo.DataSource = dts
            txtTipo.DisplayMember = "DESCRIPCION"
            txtTipo.ValueMember = "TIPO"

        End Using

        ' Preselects the first type. If the query returns no rows, setting index 0 raises an
        ' ArgumentOutOfRangeException.
        txtTipo.SelectedIndex = 0

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click

        cancelado = True
        Me.Hide()

    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click

        cancelado = False
        Me.Hide()

    End Sub

End Class
