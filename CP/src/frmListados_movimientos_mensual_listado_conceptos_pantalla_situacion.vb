' Shows, for one payroll year, month and concept code, which receipt lines carry that concept,
' split by the employee situation chosen in the list view. The caller sets the three PARAMETRO_
' fields before the user picks a row in lv. Each selection clears the grid and totals, then
' queries SQL Server with those fields, the shared REGISTRO_CUIT and the picked situation code.
' The matching rows are bound to dg and their importe, cantidad and monto columns are summed into
' the total boxes.
Imports System.Data.SqlClient
Imports Sylania_Facturacion_Electronica.Sylania_Comprobantes_Electronicos
Imports GalteMex
Imports Sylania_Mensajes_Pantalla
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports Melrilia_CP_SJ_Codigo_estatico_para_reporte
Imports Melrilia_Encripta_Lib
Imports Melrilia_CP_SJ_Codigo_estatico_para_liquidacion
Imports Melrilia_CP_Seguridad_SQL_Server

''' <summary>
''' The three public fields are read only when a list row is selected, so they must be set before
''' the form is used.
''' </summary>
Public Class frmListados_movimientos_mensual_listado_conceptos_pantalla_situacion

    'PARAMETROS
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16
    Public PARAMETRO_CODIGO As Integer
    'PARAMETROS


    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        ' Clearing happens before the selection check, so deselecting leaves an empty grid and
        ' blank totals instead of the previous results.
        txtTotal_importe.Text = ""
        txtTotal_cantidad.Text = ""
        txtTotal_monto.Text = ""
        RegistrosToolStripStatusLabel.Text = "REGISTROS: "
        ' With automatic columns off, dg shows only the columns already defined on it, bound by
        ' their property names.
        dg.AutoGenerateColumns = False
        dg.DataSource = Nothing

        If lv.SelectedItems.Count = 0 Then
        Else
            Dim row As ListViewItem = lv.SelectedItems(0)

            Dim SQL_Sentencia_Local As String

            ' The join on company, year, month, liquidation and employee number ties each concept
            ' line to its own receipt. The situation filter can only be checked on the receipt
            ' table, because the concept table is not filtered on it here. Results are sorted by
            ' employee name.
            SQL_Sentencia_Local = "SELECT SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " &
                                                                                        "SJ_LIQUIDACIONES_RECIBOS.NOMBRE, SJ_LIQUIDACIONES_RECIBOS.CUIL, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " &
                                                                                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, " &
                                                                                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, " &
                                                                                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " &
                                                                                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                                                        "INNER JOIN SJ_LIQUIDACIONES_RECIBOS " &
                                                                                        "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " &
                                                                                            "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
                                                                                            "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " &
                                                                                            "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " &
                                                                                            "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                                                                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT" &
                                                                                        " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO" &
                                                                                        " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES" &
                                                                                        " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @CODIGO_SITUACION" &
                                                                                        " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO" &
                                                                                        " ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"

            Dim DT_Local As New DataTable
            Dim Error_Local As Boolean = False
            Cursor = Cursors.WaitCursor
            Using DA_Local As New SqlDataAdapter(SQL_Sentencia_Local, CADENA_CONEXION_SQLSERVER)
                DA_Local.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The Int16 fields are widened to Integer before being passed as parameters.
                DA_Local.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
                DA_Local.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))
                ' The situation code is taken as text from the second column of the selected list
                ' item.
                DA_Local.SelectCommand.Parameters.AddWithValue("@CODIGO_SITUACION", row.SubItems(1).Text)
                DA_Local.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
                ' Fill opens and closes the connection itself, and the Using block disposes the
                ' adapter afterwards.
                DA_Local.Fill(DT_Local)
            End Using
            Cursor = Cursors.Default

            If Error_Local = True Then

            Else
                dg.DataSource = DT_Local

                Dim importe_Local As Decimal = 0
                Dim monto_local As Decimal = 0
                Dim cantidad_local As Decimal = 0

                For Each DW_Local As DataRow In DT_Local.Rows
                    ' DataRow lookup by column name ignores case, so "importe" matches the IMPORTE
                    ' column from the query.
                    importe_Local += CDec(DW_Local("importe"))
                    cantidad_local += CDec(DW_Local("cantidad"))
                    monto_local += CDec(DW_Local("monto"))
                Next

                ' The format groups thousands and always shows two decimals. For example, 1234.5
                ' appears as 1,234.50 under a culture with comma grouping, and a zero total
                ' appears as 0.00.
                txtTotal_importe.Text = Format(importe_Local, "#,###,#0.00")
                txtTotal_cantidad.Text = Format(cantidad_local, "#,###,#0.00")
                txtTotal_monto.Text = Format(monto_local, "#,###,#0.00")
                ' The status bar count equals the number of grid rows, so a selection with no
                ' matches shows REGISTROS: 0.
                RegistrosToolStripStatusLabel.Text = "REGISTROS: " & DT_Local.Rows.Count.ToString
            End If

        End If

    End Sub

    ''' <summary>
    ''' Closing the form discards the grid data. Nothing is written back to the database.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
