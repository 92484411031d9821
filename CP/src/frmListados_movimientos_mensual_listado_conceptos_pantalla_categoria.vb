' Shows, for the category picked in the list, every receipt line of one concept code in one year
' and month, binding them to the grid and summing amount, quantity and total. The caller sets the
' three public fields, and each change of selection in the list reruns the query with them.
' Clearing the selection, or a failed query, leaves the grid unbound and the totals blank.
Imports galteMex.Module1
Imports SylaniaMensajesPantalla.Mensajes
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmListados_movimientos_mensual_listado_conceptos_pantalla_categoria
    ''' <summary>
    ''' Read only when a list row is selected, so these must be set before the user picks a
    ''' category.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short
    Public PARAMETRO_CODIGO As Integer

    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        ' Reset first so a cleared selection or a failed query never leaves the previous
        ' category's totals or rows on screen.
        txtTotal_importe.Text = ""
        txtTotal_cantidad.Text = ""
        txtTotal_monto.Text = ""

        RegistrosToolStripStatusLabel.Text = "REGISTROS: "
        dg.AutoGenerateColumns = False

        dg.DataSource = Nothing
        If lv.SelectedItems.Count <> 0 Then
            Dim eLv As ListViewItem = lv.SelectedItems(0)
            ' Joins each concept line to its receipt on all five shared key columns, then filters
            ' by year, month, the category code taken from the selected item's second column and
            ' the concept code, sorted by employee name.
            Dim strSQL As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_LIQUIDACIONES_RECIBOS.NOMBRE, SJ_LIQUIDACIONES_RECIBOS.CUIL, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO" &
                            " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" &
                            " INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO" &
                            " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CODIGO_CATEGORIA AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
            Dim dt As New DataTable
            Dim ERROR_ As Boolean = False

            Me.Cursor = Cursors.WaitCursor
            Try
            Using da As New SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The Short fields are widened to Integer before being passed as parameters.
                da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
                da.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_CATEGORIA", eLv.SubItems(1).Text)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
                da.Fill(dt)
            End Using
            Catch ex As Exception
                ' Flags the failure so the grid and totals stay cleared; the cursor is restored
                ' below whether or not the query failed.
                ERROR_ = True
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Me.Cursor = Cursors.Default

            If ERROR_ = False Then
                dg.DataSource = dt

                Dim TOTAL_IMPORTE As Decimal = 0
                Dim TOTAL_MONTO As Decimal = 0
                Dim TOTAL_CANTIDAD As Decimal = 0
                ' Sums across all returned rows, for example amounts 100.50 and 200 give 300.50.
                For Each drD As DataRow In dt.Rows
                    TOTAL_IMPORTE += CDec(drD.Item("importe"))
                    TOTAL_CANTIDAD += CDec(drD.Item("cantidad"))
                    TOTAL_MONTO += CDec(drD.Item("monto"))
                Next

                ' With this pattern 1234.5 is shown as "1,234.50" and zero as "0.00".
                txtTotal_importe.Text = Format(TOTAL_IMPORTE, "#,###,#0.00")
                txtTotal_cantidad.Text = Format(TOTAL_CANTIDAD, "#,###,#0.00")
                txtTotal_monto.Text = Format(TOTAL_MONTO, "#,###,#0.00")
                RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dt.Rows.Count.ToString()

            End If
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Only closes this form; nothing is returned to the caller.
        Me.Close()
    End Sub
End Class
