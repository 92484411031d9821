' Shows the payroll receipts of one settlement whose situation code matches the row picked in the
' list view. The caller must set the three public PARAMETRO fields before the user picks a row,
' because every selection reads them again. REGISTRO_CUIT and CADENA_CONEXION_SQLSERVER come from
' outside this class. Each selection opens its own connection, runs a single query, replaces the
' grid's data source and updates the record count in the status bar.
Imports GalteMex

Public Class frmListados_movimientos_liquidacion_padron_liquidacion_pantalla_situacion
    ''' <summary>
    ''' The year, month and settlement number are Int16 values that are concatenated straight into
    ''' the SQL text as numbers. If the caller never sets them, they stay 0 and the query filters on
    ''' 0.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16
    Public PARAMETRO_LIQUIDACION As Int16

    ''' <summary>
    ''' This event also fires when the selection is cleared. In that case the grid is emptied and no
    ''' query runs.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        dg.DataSource = Nothing

        ' Only the first selected item is used, even if several are selected.
        If lv.SelectedItems.Count <> 0 Then
            ' The situation code is read from the item's second column (SubItems(1)) and bound
            ' below as @CODIGO_SITUACION.
            Dim lvi As ListViewItem = lv.SelectedItems(0)
            Dim dt As New DataTable
            ' The Using block closes the connection even if Fill throws, so no connection is left
            ' open on a failed query.
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Dim sStrSQL As String
                ' TEXTO_BUSCAR joins several receipt fields into one string with the + operator.
                ' Under SQL Server's default null handling it becomes NULL if any part is NULL,
                ' for example when the civil-status LEFT JOIN finds no match. KEY_RECIBO pads MES
                ' and LIQUIDACION to two digits: a month of 3 gives '003', and RIGHT(...,2) keeps
                ' '03'; a month of 12 gives '0012', and it keeps '12'. Each correlated subquery
                ' sums the receipt's concept rows by TIPO. TOTAL_REMUNERATIVO adds TIPO 1 and
                ' subtracts TIPO 2, so 1000 and 150 give 850. TOTAL_NO_REMUNERATIVO adds TIPO 4
                ' and TIPO 5 together. A receipt with no concept rows gets NULL totals, not 0.
                ' Only the situation code is a SQL parameter.
                sStrSQL = "SELECT SJ_LIQUIDACIONES_RECIBOS.*," & _
                                 "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) + " & _
                                 "SJ_LIQUIDACIONES_RECIBOS.NOMBRE + " & _
                                 "SJ_LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO + " & _
                                 "SJ_LIQUIDACIONES_RECIBOS.CUIL + " & _
                                 "SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION + " & _
                                 "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA)) + " & _
                                 "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA + " & _
                                 "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA AS TEXTO_BUSCAR, " & _
                                 "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + " & _
                                 "RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) + " & _
                                 "RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION)), 2) + " & _
                                 "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) " & _
                                 "AS KEY_RECIBO, " & _
                                 "LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) AS YYYYMM, " & _
                                 "RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) + '/' + LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) AS PERIODO, " & _
                                 "SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, " & _
                                 "SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, " & _
                                 "SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, " & _
                                 "SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, " & _
                                 "SJ_TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, " & _
                                 "SJ_TIPOS_PORCENTAJE_DEJOS.DESCRIPCION AS DESCRIPCION_TIPO_PORCENTAJE_DEJOS, " & _
                                 "SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.DESCRIPCION AS DESCRIPCION_TIPO_TABLA_DEDUCCION_GANANCIAS, " & _
                                 "SJ_TIPOS_SICOSS_FORMA_PAGO.DESCRIPCION AS DESCRIPCION_TIPO_SICOSS_FORMA_PAGO, " & _
                                "(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " & _
                                "(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " & _
                                "(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " & _
                                "(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " & _
                                "(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, " & _
                                "(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, " & _
                                "(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC " & _
                                "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                                "LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_DOCUMENTO " & _
                                "LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_SEXO " & _
                                "LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_ESTADO_CIVIL " & _
                                "LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_CONDICION " & _
                                "LEFT JOIN SJ_TIPOS_PORCENTAJE_DEJOS ON SJ_TIPOS_PORCENTAJE_DEJOS.TIPO = SJ_LIQUIDACIONES_RECIBOS.DEJOS_TIPO_PORCENTAJE " & _
                                "LEFT JOIN SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS ON SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIAS " & _
                                "LEFT JOIN SJ_TIPOS_SICOSS_FORMA_PAGO ON SJ_TIPOS_SICOSS_FORMA_PAGO.TIPO = SJ_LIQUIDACIONES_RECIBOS.SICOSS_FORMA_PAGO " & _
                                "LEFT JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
                                "LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                                "LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " & _
                                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & _
                                " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & PARAMETRO_ANIO & _
                                " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & PARAMETRO_MES & _
                                " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = " & PARAMETRO_LIQUIDACION & _
                                " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @CODIGO_SITUACION" & _
                                " ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
                ' The adapter builds its select command on the connection that is already open, so
                ' Fill uses that connection and the outer Using closes it.
                Using sdA As New SqlClient.SqlDataAdapter(sStrSQL, cn)
                    ' AddWithValue sends the list view text as a string, and SQL Server converts
                    ' it to the type of CODIGO_SITUACION for the comparison.
                    sdA.SelectCommand.Parameters.AddWithValue("@CODIGO_SITUACION", lvi.SubItems(1).Text)
                    sdA.Fill(dt)
                End Using
            End Using
            ' With auto-generation off, the grid shows only the columns already defined on it. The
            ' query's other columns stay in the DataTable without being shown.
            dg.AutoGenerateColumns = False
            dg.DataSource = dt
            ' The count is the number of rows the query returned for the chosen situation, so it
            ' matches the rows bound to the grid.
            Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dt.Rows.Count.ToString
        End If

    End Sub

    ''' <summary>
    ''' Closes the form. The bound DataTable stays with the grid until the form is disposed.
    ''' </summary>
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
