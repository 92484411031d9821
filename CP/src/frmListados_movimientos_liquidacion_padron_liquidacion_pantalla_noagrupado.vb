' Shows on screen a grid of every pay receipt for one settlement period of the current employer,
' with per-receipt totals by concept type. The caller sets the three public period fields, then
' shows the form. Its Load handler reads those fields, runs a single parameterized query into a
' DataTable, and binds that table to the grid. The connection string and REGISTRO_CUIT come from
' the imported module, and the query is filtered by REGISTRO_CUIT. The only other handler closes
' the form.
Imports GalteMex.Module1
Public Class frmListados_movimientos_liquidacion_padron_liquidacion_pantalla_noagrupado

    ''' <summary>
    ''' Year, month and settlement number of the period to list; they must be assigned before the
    ''' form loads, or the query runs with 0 for each.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16
    Public PARAMETRO_LIQUIDACION As Int16

    ''' <summary>
    ''' Builds the query, fills the table inside nested Using blocks so the adapter and connection
    ''' are disposed before binding, then binds the disconnected table to the grid and shows its row
    ''' count.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionPadronLiquidacion_todo_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Declared outside the Using blocks so the filled rows outlive the connection and can back
        ' the grid.
        Dim tbl As New DataTable
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' TEXTO_BUSCAR joins several fields into one string with +, so under SQL Server's
            ' default null handling a missing value in any part, such as an unmatched marital
            ' status, makes the whole column NULL. KEY_RECIBO pads month and settlement to two
            ' digits: STR gives a space-padded number, LTRIM strips it, '00' is prepended and
            ' RIGHT keeps two characters, so month 5 becomes '05' and settlement 12 stays '12';
            ' the employee number at the end is not padded. Each TOTAL_ column is a correlated
            ' subquery over the receipt's concepts matched on all five key columns.
            ' TOTAL_REMUNERATIVO adds type 1 and subtracts type 2, so amounts 1000 (type 1), 150
            ' (type 2) and 300 (type 3) give 850. A receipt with no concept rows gets NULL rather
            ' than 0. The LEFT JOINs keep receipts whose lookup codes have no match, with NULL
            ' descriptions. Rows are sorted by name.
            Dim _instruccion As String
            _instruccion = "SELECT SJ_LIQUIDACIONES_RECIBOS.*, " & _
                        "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) + SJ_LIQUIDACIONES_RECIBOS.NOMBRE + SJ_LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO + " & _
                        "SJ_LIQUIDACIONES_RECIBOS.CUIL + SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION + " & _
                        "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA)) + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA + " & _
                        "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA AS TEXTO_BUSCAR, " & _
                        "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) + " & _
                        "RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION)), 2) + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) " & _
                        "AS KEY_RECIBO, LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) AS YYYYMM, " & _
                        "RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) + '/' + LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) AS PERIODO, " & _
                        "SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, " & _
                        "SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, " & _
                        "SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, " & _
                        "SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, " & _
                        "SJ_TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, " & _
                        "SJ_TIPOS_PORCENTAJE_DEJOS.DESCRIPCION AS DESCRIPCION_TIPO_PORCENTAJE_DEJOS, " & _
                        "SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.DESCRIPCION AS DESCRIPCION_TIPO_TABLA_DEDUCCION_GANANCIAS, " & _
                        "SJ_TIPOS_SICOSS_FORMA_PAGO.DESCRIPCION AS DESCRIPCION_TIPO_SICOSS_FORMA_PAGO, " & _
                        "(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE " & _
                        "REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                        "ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                        "MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                        "LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                        "LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " & _
                        "(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE " & _
                        "REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                        "ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                        "MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                        "LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                        "LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " & _
                        "(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE " & _
                        "REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                        "ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                        "MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                        "LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                        "LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " & _
                        "(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE " & _
                        "REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                        "ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                        "MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                        "LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                        "LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " & _
                        "(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE " & _
                        "REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                        "ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                        "MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                        "LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                        "LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, " & _
                        "(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE " & _
                        "REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                        "ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                        "MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                        "LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                        "LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, " & _
                        "(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE " & _
                        "REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                        "ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                        "MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                        "LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                        "LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC " & _
                        "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                        "LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_DOCUMENTO " & _
                        "LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_SEXO " & _
                        "LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_ESTADO_CIVIL " & _
                        "LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_CONDICION " & _
                        "LEFT JOIN SJ_TIPOS_PORCENTAJE_DEJOS ON SJ_TIPOS_PORCENTAJE_DEJOS.TIPO = SJ_LIQUIDACIONES_RECIBOS.DEJOS_TIPO_PORCENTAJE " & _
                        "LEFT JOIN SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS ON SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIAS " & _
                        "LEFT JOIN SJ_TIPOS_SICOSS_FORMA_PAGO ON SJ_TIPOS_SICOSS_FORMA_PAGO.TIPO = SJ_LIQUIDACIONES_RECIBOS.SICOSS_FORMA_PAGO " & _
                        "LEFT JOIN SJ_LIQUIDACIONES ON " & _
                        "SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                        "SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                        "SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                        "SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
                        "LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                        "SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                        "LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                        "SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " & _
                        "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION " & _
                        "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"


            ' The adapter opens no connection of its own here because cn is already open; Fill
            ' reuses it.
            Using da As New SqlClient.SqlDataAdapter(_instruccion, cn)
                ' AddWithValue infers the SQL type from the .NET value, so the employer key is
                ' sent with whatever type REGISTRO_CUIT has in the module.
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The Int16 fields are widened with CInt, so these parameters are sent as int
                ' rather than smallint.
                da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
                da.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(PARAMETRO_LIQUIDACION))
                ' Fill appends rows and creates the columns named in the SELECT list, including
                ' the computed totals and descriptions; an empty period leaves a table with
                ' columns but no rows.
                da.Fill(tbl)
            End Using
        End Using

        ' Must be set before DataSource; otherwise the grid would add a column for every field
        ' returned, including all of SJ_LIQUIDACIONES_RECIBOS.*, beside the designer-defined ones.
        dg.AutoGenerateColumns = False
        dg.DataSource = tbl
        ' The count reflects all rows loaded, because the grid applies no filter of its own here.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & tbl.Rows.Count.ToString
    End Sub



    ''' <summary>
    ''' Closes only this form; the data table is not kept anywhere else and is released with it.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub


End Class
