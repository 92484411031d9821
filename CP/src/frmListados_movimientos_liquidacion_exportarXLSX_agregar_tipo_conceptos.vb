' Loads the concept types from SJ_TIPOS_CONCEPTO into a combo box and lets the user pick one. Both
' buttons only hide the dialog, so the caller reads cancelado and the selection afterwards.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmListados_movimientos_liquidacion_exportarXLSX_agregar_tipo_conceptos

    ''' <summary>
    ''' Starts True so that closing the form any way other than Aceptar counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmListadosMovimientosExportarXLSX_AgregarConjunto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using expcn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            expcn.Open()

            Using exdad As New SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SJ_TIPOS_CONCEPTO ORDER BY TIPO", expcn)
                Dim extdt As New DataTable

                exdad.Fill(extdt)

                txtTipo.DataSource = extdt
                txtTipo.DisplayMember = "DESCRIPCION"
                txtTipo.ValueMember = "TIPO"
            End Using
        End Using

        ' Preselects the lowest TIPO, since the rows are ordered by it.
        txtTipo.SelectedIndex = 0

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        cancelado = False
        ' Hiding rather than closing keeps the form alive, so the caller can still read
        ' txtTipo.SelectedValue.
        Me.Hide()
    End Sub

End Class
