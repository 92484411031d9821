' Shows, for one pay period and run, the pay slips of the sheet picked in the list view lv. The
' caller sets the three public period fields; after that, each selection change in lv runs one
' query and binds the result to the grid dg. The query also builds search and key text columns,
' returns lookup descriptions and adds up the slip's concept amounts by type. The sheet's area,
' partition and number come from the selected list item's subitems.
Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Lists the pay slips of one period and run for the sheet (area, partition and sheet number)
''' selected in lv, rebuilding the grid on every selection change.
''' </summary>
Public Class frmSJ_Listados_movimientos_periodo_planilla_liquidacion_haberes_pantalla

    ''' <summary>
    ''' Year of the period. It is written straight into the query text, so the caller must set it,
    ''' together with the month and run fields, before lv can fire a selection; an unset field stays
    ''' 0 and matches that value.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short
    ''' <summary>
    ''' Run number within the month. It is filtered on together with year and month.
    ''' </summary>
    Public PARAMETRO_LIQUIDACION As Short

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs on both selection and deselection, because SelectedIndexChanged also fires when the
    ''' selection is cleared.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' The grid is unbound first, so it stays empty when no item is selected; the record count
        ' label keeps whatever text it had.
        dg.DataSource = Nothing
        ' The Integer count is used as a Boolean, so any nonzero count counts as a selection.
        If Me.lv.SelectedItems.Count Then
            ' Only the first selected item is used, even if lv allows more than one selection.
            Dim li As ListViewItem = Me.lv.SelectedItems(0)
            Dim dt As DataTable = New DataTable
            Dim SQL As String

            ' TEXTO_BUSCAR joins the identifying fields into one string with + concatenation.
            ' KEY_RECIBO pads the month and run to two digits: month 3, run 12 and file number 57
            ' give the year digits followed by "031257". TOTAL_REMUNERATIVO adds TIPO 1 amounts
            ' and subtracts TIPO 2 amounts. Each other total sums only its own TIPO values (4 and
            ' 5 together). Every subquery matches the concept rows on the five key columns, and
            ' SUM gives NULL when a slip has no concept rows. The LEFT JOINs keep slips whose
            ' codes have no lookup row, with NULL descriptions. Results are ordered by employee
            ' name.
            SQL = "SELECT SJ_LIQUIDACIONES_RECIBOS.*, " & _
            "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) + SJ_LIQUIDACIONES_RECIBOS.NOMBRE + SJ_LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO + SJ_LIQUIDACIONES_RECIBOS.CUIL + SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA)) + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA AS TEXTO_BUSCAR, " & _
            "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION)), 2) + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) AS KEY_RECIBO, " & _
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
            "(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) " & _
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
            "WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " & _
            "AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " & _
            "AND MES = SJ_LIQUIDACIONES_RECIBOS.MES " & _
            "AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
            "AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " & _
            "(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) " & _
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
            "WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " & _
            "AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " & _
            "AND MES = SJ_LIQUIDACIONES_RECIBOS.MES " & _
            "AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
            "AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " & _
            "(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) " & _
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
            "WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " & _
            "AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " & _
            "AND MES = SJ_LIQUIDACIONES_RECIBOS.MES " & _
            "AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
            "AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " & _
            "(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) " & _
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
            "WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " & _
            "AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " & _
            "AND MES = SJ_LIQUIDACIONES_RECIBOS.MES " & _
            "AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
            "AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " & _
            "(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) " & _
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
            "WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " & _
            "AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " & _
            "AND MES = SJ_LIQUIDACIONES_RECIBOS.MES " & _
            "AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
            "AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, " & _
            "(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) " & _
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
            "WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " & _
            "AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " & _
            "AND MES = SJ_LIQUIDACIONES_RECIBOS.MES " & _
            "AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
            "AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, " & _
            "(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) " & _
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
            "WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " & _
            "AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " & _
            "AND MES = SJ_LIQUIDACIONES_RECIBOS.MES " & _
            "AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
            "AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC " & _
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
            "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
            "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & PARAMETRO_ANIO & " " & _
            "AND SJ_LIQUIDACIONES_RECIBOS.MES = " & PARAMETRO_MES & " " & _
            "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = " & PARAMETRO_LIQUIDACION & " " & _
            "AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA " & _
            "AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION = @CODIGO_PARTICION " & _
            "AND SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA = @NUMERO_PLANILLA " & _
            "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
            ' The adapter is built from the connection string, and Fill opens and closes its own
            ' connection. Using disposes the adapter once the table is filled.
            Using da As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                ' REGISTRO_CUIT limits every receipt and every concept subquery to the current
                ' employer registration.
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' Subitems 1, 3 and 5 of the selected item carry area code, partition code and
                ' sheet number. They are passed as text, and the server converts them to the
                ' column types when it compares.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", li.SubItems(1).Text)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_PARTICION", li.SubItems(3).Text)
                da.SelectCommand.Parameters.AddWithValue("@NUMERO_PLANILLA", li.SubItems(5).Text)
                ' Fill adds the query's columns and rows to the new, empty table, so no earlier
                ' results carry over.
                da.Fill(dt)
            End Using

            ' With auto generation off, only the columns already defined on dg appear. A new query
            ' column has to be added to the grid as well before it will show.
            dg.AutoGenerateColumns = False
            dg.DataSource = dt

            ' Shows how many slips the sheet holds; this count is the number of rows returned for
            ' the selected item.
            RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dt.Rows.Count.ToString
        End If
    End Sub
End Class
