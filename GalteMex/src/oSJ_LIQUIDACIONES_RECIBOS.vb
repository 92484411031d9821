' Reads and writes rows of SJ_LIQUIDACIONES_RECIBOS, one per employee per liquidation. Each row is
' keyed by REGISTRO_CUIT, ANIO, MES, LIQUIDACION and LEGAJO, and every query is scoped by the
' shared REGISTRO_CUIT value. Methods that change data take the caller's SqlTransaction and run
' all their commands on it, so a failed call can be rolled back as a whole. Lookups and totals
' instead open their own connection from CADENA_CONEXION_SQLSERVER. Inserting a slip also finds or
' creates the planilla number for its area and takes the next receipt number for the month.
' Deleting a slip removes its rows in the related child tables and, when it was the area's last
' slip, the area's planilla row.
Imports System.Data.SqlClient

Public Class oSJ_LIQUIDACIONES_RECIBOS

    ''' <summary>
    ''' Listing query for slips, with the lookup descriptions and per-slip totals attached. The
    ''' subqueries sum SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS rows that match the slip's full five-part
    ''' key. TOTAL_REMUNERATIVO adds TIPO 1 amounts and subtracts TIPO 2 amounts: concepts of 1000
    ''' (TIPO 1) and 150 (TIPO 2) give 850. KEY_RECIBO zero-pads MES and LIQUIDACION to two digits
    ''' with RIGHT('00' + ...), so MES 3, LIQUIDACION 1 and LEGAJO 457 give the year followed by
    ''' 0301457. The LEFT JOINs keep a slip with no matching lookup row, leaving its description
    ''' columns NULL. Inside CREATE and INSERT, the local SQL variables shadow this constant.
    ''' </summary>
    Public Const SQL = "SELECT
	            SJ_LIQUIDACIONES_RECIBOS.*, LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) + SJ_LIQUIDACIONES_RECIBOS.NOMBRE + 
	            SJ_LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO + SJ_LIQUIDACIONES_RECIBOS.CUIL + SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION + 
	            LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA)) + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA
		            AS TEXTO_BUSCAR, 
	            LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION)), 2) +
	            LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) AS KEY_RECIBO, 
                LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) AS YYYYMM, 
                RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) + '/' + LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) AS PERIODO,
                SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION,
                SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO,
                SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL,
                SJ_TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, SJ_TIPOS_PORCENTAJE_DEJOS.DESCRIPCION AS DESCRIPCION_TIPO_PORCENTAJE_DEJOS,
                SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.DESCRIPCION AS DESCRIPCION_TIPO_TABLA_DEDUCCION_GANANCIAS,
                SJ_TIPOS_SICOSS_FORMA_PAGO.DESCRIPCION AS DESCRIPCION_TIPO_SICOSS_FORMA_PAGO,
                (SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO,
                (SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC,
                (SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO,
                (SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR,
                (SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION,
                (SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION,
                (SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC
            FROM 
                SJ_LIQUIDACIONES_RECIBOS 
                LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_DOCUMENTO
                LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_SEXO
                LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_ESTADO_CIVIL
                LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_CONDICION
                LEFT JOIN SJ_TIPOS_PORCENTAJE_DEJOS ON SJ_TIPOS_PORCENTAJE_DEJOS.TIPO = SJ_LIQUIDACIONES_RECIBOS.DEJOS_TIPO_PORCENTAJE
                LEFT JOIN SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS ON SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIAS
                LEFT JOIN SJ_TIPOS_SICOSS_FORMA_PAGO ON SJ_TIPOS_SICOSS_FORMA_PAGO.TIPO = SJ_LIQUIDACIONES_RECIBOS.SICOSS_FORMA_PAGO
                LEFT JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT 
                    AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES 
                    AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION 
                LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT 
                    AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA 
                LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT 
                    AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA 
                    AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION"

    ''' <summary>
    ''' Creates the table inside the caller's transaction. Only the five key columns are NOT NULL,
    ''' so every other column can hold NULL, which the INSERT methods rely on when they write
    ''' DBNull.Value.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)
        ' The clustered primary key over REGISTRO_CUIT, ANIO, MES, LIQUIDACION and LEGAJO allows
        ' only one slip per employee in each liquidation. Inserting the same key a second time
        ' fails at the database.
        Dim SQL As String = "CREATE TABLE SJ_LIQUIDACIONES_RECIBOS (
                                REGISTRO_CUIT INT NOT NULL, 
                                ANIO SMALLINT NOT NULL, 
                                MES SMALLINT NOT NULL, 
                                LIQUIDACION SMALLINT NOT NULL, 
                                LEGAJO BIGINT NOT NULL, 
                                NOMBRE NVARCHAR(40), 
                                FECHA DATETIME, 
                                TIPO_DOCUMENTO TINYINT, 
                                NUMERO_DOCUMENTO NVARCHAR(8), 
                                CUIL NVARCHAR(11),
                                TIPO_SEXO TINYINT, 
                                TIPO_ESTADO_CIVIL TINYINT, 
                                TITULO NVARCHAR(40), 
                                FECHA_INGRESO DATETIME, 
                                FECHA_EGRESO DATETIME, 
                                ANTIGUEDAD_RECONOCIDA REAL, 
                                TIPO_CONDICION TINYINT,
                                CODIGO_SITUACION SMALLINT, 
                                DESCRIPCION_SITUACION NVARCHAR(50), 
                                ANTIGUEDAD SMALLINT, 
                                ADHERENTES_OS SMALLINT, 
                                ADHERENTES_SF SMALLINT, 
                                DEJOS_TIPO_PORCENTAJE TINYINT, 
                                CODIGO_CATEGORIA INT, 
                                DESCRIPCION_CATEGORIA NVARCHAR(40), 
                                FECHA_CATEGORIA DATETIME, 
                                CODIGO_CONVENIO INT, 
                                DESCRIPCION_CONVENIO NVARCHAR(50), 
                                FUNCION NVARCHAR(30), 
                                CODIGO_AREA SMALLINT, 
                                DESCRIPCION_AREA NVARCHAR(40), 
                                CODIGO_PARTICION SMALLINT, 
                                DESCRIPCION_PARTICION NVARCHAR(40), 
                                CORTE_CONTROL NVARCHAR(6), 
                                NUMERO_PLANILLA INT, 
                                NUMERO_RECIBO INT, 
                                BASICO MONEY, 
                                NETO MONEY, 
                                COMPROMISO MONEY, 
                                TIPO_TABLA_DEDUCCION_GANANCIAS SMALLINT, 
                                FECHA_PAGO DATETIME,
                                SICOSS_FORMA_PAGO TINYINT, 
                                F_ALTA DATETIME, 
                                F_MODI DATETIME, 
                                USUARIO NVARCHAR(30), 
                                CONSTRAINT PK_SJ_LIQUIDACIONES_RECIBOS PRIMARY KEY CLUSTERED (
                                    REGISTRO_CUIT, 
                                    ANIO, 
                                    MES, 
                                    LIQUIDACION, 
                                    LEGAJO
                                )
                            )"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Builds a slip from the employee's current rows in SJ_TABLA_LEGAJOS and SJ_TABLA_CATEGORIAS,
    ''' so the slip keeps a copy of those values as they were when it was created. The caller
    ''' supplies only the period, the liquidation, the dates and the amounts. Planilla and receipt
    ''' numbers are assigned here, inside trs.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction,
                             anio As Int16,
                             mes As Int16,
                             liquidacion As Int16,
                             legajo As Int64,
                             fecha As Date,
                             neto As Decimal,
                             compromiso As Decimal,
                             fecha_pago As Date
                             )

        ' Shared by the planilla count and lookup commands; it is the same connection that trs
        ' belongs to.
        Dim Conn = trs.Connection



        Dim dr As SqlDataReader
        ' Set to Nothing so the Finally block can tell whether the category reader was ever opened
        ' before it tries to close it.
        Dim dr2 As SqlDataReader = Nothing

        ' Looks up the employee row for this REGISTRO_CUIT and legajo. Many columns of this row
        ' are copied straight into the new slip further down.
        Dim cmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS WHERE " &
            "REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", trs.Connection, trs)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        ' This reader stays open while the category reader and several more commands run on the
        ' same connection. The connection therefore has to allow multiple active result sets.
        dr = cmd.ExecuteReader()
        Try
        ' The employee must exist: the return value of Read is not checked, so an unmatched legajo
        ' makes the first column access throw. The Finally block still closes the readers.
        dr.Read()


        ' The category row supplies the slip's category description, its convention code and
        ' BASICO, so the slip's basic pay comes from the category and not from the employee row.
        Dim cmd2 As New SqlCommand("SELECT * FROM SJ_TABLA_CATEGORIAS WHERE " &
                "CODIGO = @CODIGO", trs.Connection, trs)
        cmd2.Parameters.AddWithValue("@CODIGO", CInt(dr("codigo_categoria")))
        dr2 = cmd2.ExecuteReader
        dr2.Read()

        Dim nro_planilla As Integer
        Dim existe_planilla As Boolean

        ' Checks whether this liquidation already has a planilla for the employee's area. All
        ' slips of one area in one liquidation then share the same NUMERO_PLANILLA.
        Using cmd3 As New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_PLANILLAS WHERE 
	                    REGISTRO_CUIT = @REGISTRO_CUIT AND 
	                    ANIO = @ANIO AND 
	                    MES = @MES AND
	                    LIQUIDACION = @LIQUIDACION AND
	                    CODIGO_AREA = @CODIGO_AREA", Conn, trs)
            cmd3.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd3.Parameters.AddWithValue("@ANIO", anio)
            cmd3.Parameters.AddWithValue("@MES", mes)
            cmd3.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd3.Parameters.AddWithValue("@CODIGO_AREA", CShort(dr("codigo_area")))
            ' COUNT(*) comes back as a 32-bit integer and is widened here; the value only decides
            ' which branch below runs.
            Dim salida As Int64 = cmd3.ExecuteScalar()
            existe_planilla = salida > 0
        End Using

        ' An existing planilla is reused by reading its number. Otherwise a new number is taken
        ' and its row is created in SJ_LIQUIDACIONES_PLANILLAS before the slip that points to it
        ' is written.
        If existe_planilla Then
            Using cmd4 As New SqlCommand("SELECT NUMERO_PLANILLA FROM SJ_LIQUIDACIONES_PLANILLAS WHERE 
	                    REGISTRO_CUIT = @REGISTRO_CUIT AND 
	                    ANIO = @ANIO AND 
	                    MES = @MES AND
	                    LIQUIDACION = @LIQUIDACION AND
	                    CODIGO_AREA = @CODIGO_AREA", Conn, trs)
                cmd4.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd4.Parameters.AddWithValue("@ANIO", anio)
                cmd4.Parameters.AddWithValue("@MES", mes)
                cmd4.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd4.Parameters.AddWithValue("@CODIGO_AREA", CShort(dr("codigo_area")))
                nro_planilla = cmd4.ExecuteScalar()
            End Using
        Else
            ' The new number is one more than the value returned for the year. Only anio is
            ' passed, not mes or liquidacion, so the count runs across the whole year: a returned
            ' maximum of 12 gives planilla 13.
            nro_planilla = oSJ_LIQUIDACIONES_PLANILLAS.CALCULAR_MAX_NUMERO_PLANILLA(trs, anio) + 1

            oSJ_LIQUIDACIONES_PLANILLAS.INSERT(trs, anio, mes, liquidacion, CShort(dr("codigo_area")), nro_planilla)
        End If


        ' A NULL SICOSS_FORMA_PAGO in the employee row is carried as the Nulo enum value. The
        ' check at the end turns it back into DBNull, so a NULL there stays NULL in the slip.
        Dim forma_pago As Byte

        If Not dr("SICOSS_FORMA_PAGO") Is DBNull.Value Then
            forma_pago = dr("SICOSS_FORMA_PAGO")
        Else
            forma_pago = SJ_TiposSicossFormaPagoENUM.Nulo
        End If

        ' Column list and parameter list match one to one. F_MODI is left out, so a new slip
        ' starts with it NULL.
        Dim SQL As String = "INSERT INTO
	                SJ_LIQUIDACIONES_RECIBOS 
                        (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, NOMBRE, FECHA, 
                        TIPO_DOCUMENTO, NUMERO_DOCUMENTO, TIPO_SEXO, TIPO_ESTADO_CIVIL, TITULO, 
                        FECHA_INGRESO, 
                        FECHA_EGRESO, ANTIGUEDAD_RECONOCIDA, TIPO_CONDICION, CODIGO_SITUACION,
                        DESCRIPCION_SITUACION, ANTIGUEDAD, ADHERENTES_OS,
                        ADHERENTES_SF, CUIL, DEJOS_TIPO_PORCENTAJE, CODIGO_CATEGORIA,
                        DESCRIPCION_CATEGORIA, FECHA_CATEGORIA, CODIGO_CONVENIO,
                        DESCRIPCION_CONVENIO, FUNCION, CODIGO_AREA, DESCRIPCION_AREA,
                        CORTE_CONTROL, CODIGO_PARTICION, DESCRIPCION_PARTICION, NUMERO_PLANILLA,
                        NUMERO_RECIBO, BASICO, NETO, COMPROMISO,
                        TIPO_TABLA_DEDUCCION_GANANCIAS, FECHA_PAGO, SICOSS_FORMA_PAGO, F_ALTA, USUARIO)
		        VALUES 
                        (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @LEGAJO, @NOMBRE, @FECHA,
                        @TIPO_DOCUMENTO, @NUMERO_DOCUMENTO, @TIPO_SEXO, @TIPO_ESTADO_CIVIL, @TITULO, 
                        @FECHA_INGRESO, @FECHA_EGRESO, @ANTIGUEDAD_RECONOCIDA, @TIPO_CONDICION, @CODIGO_SITUACION, 
                        @DESCRIPCION_SITUACION, @ANTIGUEDAD, @ADHERENTES_OS, @ADHERENTES_SF, @CUIL,
                        @DEJOS_TIPO_PORCENTAJE, @CODIGO_CATEGORIA, @DESCRIPCION_CATEGORIA,
                        @FECHA_CATEGORIA, @CODIGO_CONVENIO, @DESCRIPCION_CONVENIO, @FUNCION,
                        @CODIGO_AREA, @DESCRIPCION_AREA, @CORTE_CONTROL, @CODIGO_PARTICION,
                        @DESCRIPCION_PARTICION, @NUMERO_PLANILLA, @NUMERO_RECIBO, @BASICO, @NETO, @COMPROMISO,
                        @TIPO_TABLA_DEDUCCION_GANANCIAS, @FECHA_PAGO, @SICOSS_FORMA_PAGO, @F_ALTA, @USUARIO
                       )"

        Using cmd4 As New SqlCommand(SQL, trs.Connection, trs)
            cmd4.Transaction = trs
            cmd4.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd4.Parameters.AddWithValue("@ANIO", anio)
            cmd4.Parameters.AddWithValue("@MES", mes)
            cmd4.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            ' Taken from the matched employee row rather than from the legajo argument; the two
            ' are equal because the lookup filtered on that argument.
            cmd4.Parameters.AddWithValue("@LEGAJO", dr("legajo"))
            cmd4.Parameters.AddWithValue("@NOMBRE", dr("nombre").ToString())
            cmd4.Parameters.AddWithValue("@FECHA", fecha)
            cmd4.Parameters.AddWithValue("@TIPO_DOCUMENTO", dr("tipo_documento"))
            cmd4.Parameters.AddWithValue("@NUMERO_DOCUMENTO", dr("numero_documento").ToString())

            cmd4.Parameters.AddWithValue("@TIPO_SEXO", dr("TIPO_SEXO"))
            cmd4.Parameters.AddWithValue("@TIPO_ESTADO_CIVIL", dr("TIPO_ESTADO_CIVIL"))

            cmd4.Parameters.AddWithValue("@TITULO", dr("titulo").ToString())
            ' FECHA_INGRESO must be non-NULL: it is converted through its text, and Date.Parse
            ' cannot parse the empty string that a NULL produces. The same value is parsed again
            ' for ANTIGUEDAD below.
            cmd4.Parameters.AddWithValue("@FECHA_INGRESO", Date.Parse(dr("FECHA_INGRESO").ToString()))

            ' Here the NULL check is on the database value itself; the caller-supplied overload
            ' instead treats the default Date as "no exit date".
            If Not IsDBNull(dr("FECHA_EGRESO")) Then
                cmd4.Parameters.AddWithValue("@FECHA_EGRESO", dr("FECHA_EGRESO"))
            Else
                cmd4.Parameters.AddWithValue("@FECHA_EGRESO", DBNull.Value)
            End If

            cmd4.Parameters.AddWithValue("@ANTIGUEDAD_RECONOCIDA", dr("ANTIGUEDAD_RECONOCIDA"))
            cmd4.Parameters.AddWithValue("@TIPO_CONDICION", dr("TIPO_CONDICION"))
            cmd4.Parameters.AddWithValue("@CODIGO_SITUACION", dr("codigo_situacion"))
            ' Description lookups (situation, convention, area, partition) are copied into the
            ' slip, so later edits to those tables do not change slips that already exist.
            cmd4.Parameters.AddWithValue("@DESCRIPCION_SITUACION", oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(CShort(dr("CODIGO_SITUACION"))))
            ' ANTIGUEDAD is computed for the slip's own year and month, starting from the ingress
            ' date plus the recognised seniority. It is not copied from a stored column.
            cmd4.Parameters.AddWithValue("@ANTIGUEDAD", mSJ_FUNCIONES_LEGAJOS.CalculaAntiguedad(anio, mes, Date.Parse(dr("FECHA_INGRESO").ToString()), CDbl(dr("ANTIGUEDAD_RECONOCIDA"))))
            cmd4.Parameters.AddWithValue("@ADHERENTES_OS", dr("adherentes_os"))
            cmd4.Parameters.AddWithValue("@ADHERENTES_SF", dr("adherentes_sf"))
            cmd4.Parameters.AddWithValue("@CUIL", dr("cuil"))
            cmd4.Parameters.AddWithValue("@DEJOS_TIPO_PORCENTAJE", dr("DEJOS_TIPO_PORCENTAJE"))
            cmd4.Parameters.AddWithValue("@CODIGO_CATEGORIA", dr("codigo_categoria"))
            ' dr2 has to be positioned on a category row; the return value of its Read is not
            ' checked either, so a category code with no matching row fails on this access.
            cmd4.Parameters.AddWithValue("@DESCRIPCION_CATEGORIA", dr2("descripcion"))
            cmd4.Parameters.AddWithValue("@FECHA_CATEGORIA", dr("fecha_categoria"))
            cmd4.Parameters.AddWithValue("@CODIGO_CONVENIO", dr2("codigo_convenio"))
            cmd4.Parameters.AddWithValue("@DESCRIPCION_CONVENIO", oSJ_TABLA_CONVENIOS.SELECT_DESCRIPCION(CInt(dr2("codigo_convenio"))))
            cmd4.Parameters.AddWithValue("@FUNCION", dr("FUNCION"))
            cmd4.Parameters.AddWithValue("@CODIGO_AREA", dr("codigo_area"))
            cmd4.Parameters.AddWithValue("@DESCRIPCION_AREA", oSJ_TABLA_AREAS.SELECT_DESCRIPCION(CShort(dr("codigo_area"))))
            cmd4.Parameters.AddWithValue("@CORTE_CONTROL", dr("corte_control"))
            cmd4.Parameters.AddWithValue("@CODIGO_PARTICION", dr("codigo_particion"))
            cmd4.Parameters.AddWithValue("@DESCRIPCION_PARTICION", oSJ_TABLA_AREAS_PARTICIONES.SELECT_DESCRIPCION(CShort(dr("codigo_area")), CShort(dr("codigo_particion"))))
            cmd4.Parameters.AddWithValue("@NUMERO_PLANILLA", nro_planilla)
            ' The receipt number is one more than the highest in this REGISTRO_CUIT, year and
            ' month, across all liquidations: a maximum of 41 gives 42, and a month with no slips
            ' gives 1. The lock hints in SELECT_MAX_NUMERO_RECIBO keep that range locked until trs
            ' ends.
            cmd4.Parameters.AddWithValue("@NUMERO_RECIBO", SELECT_MAX_NUMERO_RECIBO(trs, anio, mes) + 1)

            cmd4.Parameters.AddWithValue("@BASICO", dr2("basico"))
            cmd4.Parameters.AddWithValue("@NETO", neto)
            cmd4.Parameters.AddWithValue("@COMPROMISO", compromiso)
            ' CShort requires TIPO_TABLA_DEDUCCION_GANANCIAS to be non-NULL in the employee row,
            ' because DBNull cannot be converted to Short.
            cmd4.Parameters.AddWithValue("@TIPO_TABLA_DEDUCCION_GANANCIAS", CShort(dr("TIPO_TABLA_DEDUCCION_GANANCIAS")))

            ' The literal #12:00:00 AM# is the default Date value, so a fecha_pago the caller
            ' never set is stored as NULL.
            If fecha_pago <> #12:00:00 AM# Then
                cmd4.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
            Else
                cmd4.Parameters.AddWithValue("@FECHA_PAGO", DBNull.Value)
            End If

            If forma_pago <> SJ_TiposSicossFormaPagoENUM.Nulo Then
                cmd4.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", forma_pago)
            Else
                cmd4.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", DBNull.Value)
            End If


            ' F_ALTA uses the local clock of the machine running this code, not the server's time.
            cmd4.Parameters.AddWithValue("@F_ALTA", Date.Now())
            cmd4.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd4.ExecuteNonQuery()
        End Using

        Finally
            ' Closes both readers on every path, including exceptions, so the transaction's
            ' connection is free for later commands. dr2 is checked because the failure may come
            ' before it is opened.
            If dr2 IsNot Nothing Then dr2.Close()
            dr.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes a slip entirely from caller-supplied values; it does no lookups and creates no
    ''' planilla. NUMERO_PLANILLA and NUMERO_RECIBO are stored exactly as given, so the caller is
    ''' responsible for keeping them consistent with SJ_LIQUIDACIONES_PLANILLAS and with the monthly
    ''' numbering.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction,
    anio As Int16,
    mes As Int16,
    liquidacion As Int16,
    fecha As Date,
    legajo As Int64,
    nombre As String, '[nvarchar] (40) NULL ,
    tipo_documento As mSJ_TIPOS.SJ_TiposDocumentoENUN, '[tinyint] NULL ,
    numero_documento As String, '[nvarchar] (8) NULL ,
    cuil As String,
    tipo_sexo As mSJ_TIPOS.SJ_TiposSexoENUN,
    tipo_estado_civil As mSJ_TIPOS.SJ_TiposEstadoCivilENUM, '[tinyint] NULL ,
    titulo As String, '[nvarchar] (40) NULL ,
    fecha_ingreso As Date, '[datetime] NULL ,
    fecha_egreso As Date, '[datetime] NULL ,
    antiguedad_reconocida As Decimal, '[real] NULL ,
    tipo_condicion As mSJ_TIPOS.SJ_TiposCondicionENUM, '[tinyint] NULL ,
    codigo_situacion As Int16, '[smallint] NULL ,
    descripcion_situacion As String, '[nvarchar] (50) NULL ,
    antiguedad As Int16, '[smallint] NULL ,
    adherentes_os As Int16, '[smallint] NULL ,
    adheretens_sf As Int16, '[smallint] NULL ,
    dejos_tipo_porcentaje As Byte, '[tinyint] NULL ,
    codigo_categoria As Integer, '[int] NULL ,
    descripcion_categoria As String, '[nvarchar] (40) NULL ,
    fecha_categoria As Date, '[datetime] NULL ,
    codigo_convenio As Int32, '[int] NULL ,
    descripcion_convenio As String, '[nvarchar] (50) NULL ,
    funcion As String, '[nvarchar] (30) NULL ,
    codigo_area As Int16, '[smallint] NULL ,
    descripcion_area As String, '[nvarchar] (40) NULL ,
    codigo_particion As Int16, '[smallint] NULL ,
    descripcion_particion As String, '[nvarchar] (40) NULL ,
    corte_control As String, '[nvarchar] (6) NULL ,
    numero_planilla As Int32, '[int] NULL ,
    numero_recibo As Integer, '[int] NULL ,
    basico As Decimal, '[money] NULL ,
    neto As Decimal, '[money] NULL ,
    compromiso As Decimal, '[money] NULL ,
    tipo_tabla_deduccion_gananicas As Int16, '[smallint] NULL ,
    fecha_pago As Date, '[datetime] NULL ,
    forma_pago As Byte) '[tinyint] NULL

        Dim SQL As String = "INSERT INTO
	                SJ_LIQUIDACIONES_RECIBOS 
                        (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, NOMBRE, FECHA, 
                        TIPO_DOCUMENTO, NUMERO_DOCUMENTO, TIPO_SEXO, TIPO_ESTADO_CIVIL, TITULO, 
                        FECHA_INGRESO, 
                        FECHA_EGRESO, ANTIGUEDAD_RECONOCIDA, TIPO_CONDICION, CODIGO_SITUACION,
                        DESCRIPCION_SITUACION, ANTIGUEDAD, ADHERENTES_OS,
                        ADHERENTES_SF, CUIL, DEJOS_TIPO_PORCENTAJE, CODIGO_CATEGORIA,
                        DESCRIPCION_CATEGORIA, FECHA_CATEGORIA, CODIGO_CONVENIO,
                        DESCRIPCION_CONVENIO, FUNCION, CODIGO_AREA, DESCRIPCION_AREA,
                        CORTE_CONTROL, CODIGO_PARTICION, DESCRIPCION_PARTICION, NUMERO_PLANILLA,
                        NUMERO_RECIBO, BASICO, NETO, COMPROMISO,
                        TIPO_TABLA_DEDUCCION_GANANCIAS, FECHA_PAGO, SICOSS_FORMA_PAGO, F_ALTA, USUARIO)
		        VALUES 
                        (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @LEGAJO, @NOMBRE, @FECHA,
                        @TIPO_DOCUMENTO, @NUMERO_DOCUMENTO, @TIPO_SEXO, @TIPO_ESTADO_CIVIL, @TITULO, 
                        @FECHA_INGRESO, @FECHA_EGRESO, @ANTIGUEDAD_RECONOCIDA, @TIPO_CONDICION, @CODIGO_SITUACION, 
                        @DESCRIPCION_SITUACION, @ANTIGUEDAD, @ADHERENTES_OS, @ADHERENTES_SF, @CUIL,
                        @DEJOS_TIPO_PORCENTAJE, @CODIGO_CATEGORIA, @DESCRIPCION_CATEGORIA,
                        @FECHA_CATEGORIA, @CODIGO_CONVENIO, @DESCRIPCION_CONVENIO, @FUNCION,
                        @CODIGO_AREA, @DESCRIPCION_AREA, @CORTE_CONTROL, @CODIGO_PARTICION,
                        @DESCRIPCION_PARTICION, @NUMERO_PLANILLA, @NUMERO_RECIBO, @BASICO, @NETO, @COMPROMISO,
                        @TIPO_TABLA_DEDUCCION_GANANCIAS, @FECHA_PAGO, @SICOSS_FORMA_PAGO, @F_ALTA, @USUARIO
                       )"

        ' Runs inside trs. The SQL text matches the other overload, so a column added to the table
        ' has to be added to both.
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.Transaction = trs
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@FECHA", fecha)
            cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            cmd.Parameters.AddWithValue("@TIPO_SEXO", tipo_sexo)
            cmd.Parameters.AddWithValue("@TIPO_ESTADO_CIVIL", tipo_estado_civil)
            cmd.Parameters.AddWithValue("@TITULO", titulo)
            cmd.Parameters.AddWithValue("@FECHA_INGRESO", fecha_ingreso)

            ' Optional values use sentinels. The default Date (#12:00:00 AM#) means NULL for
            ' fecha_egreso, fecha_categoria and fecha_pago.
            If fecha_egreso <> #12:00:00 AM# Then
                cmd.Parameters.AddWithValue("@FECHA_EGRESO", fecha_egreso)
            Else
                cmd.Parameters.AddWithValue("@FECHA_EGRESO", DBNull.Value)
            End If

            cmd.Parameters.AddWithValue("@ANTIGUEDAD_RECONOCIDA", antiguedad_reconocida)
            cmd.Parameters.AddWithValue("@TIPO_CONDICION", tipo_condicion)

            ' -32768 is Int16.MinValue and is the "no value" marker for codigo_situacion and
            ' tipo_tabla_deduccion_gananicas; any other value, including 0, is stored as given.
            If codigo_situacion <> -32768 Then
                cmd.Parameters.AddWithValue("@CODIGO_SITUACION", codigo_situacion)
            Else
                cmd.Parameters.AddWithValue("@CODIGO_SITUACION", DBNull.Value)
            End If

            cmd.Parameters.AddWithValue("@DESCRIPCION_SITUACION", descripcion_situacion)
            ' ANTIGUEDAD is calculated the same way as in the other overload: from anio, mes,
            ' fecha_ingreso and antiguedad_reconocida converted to Double.
            cmd.Parameters.AddWithValue("@ANTIGUEDAD", mSJ_FUNCIONES_LEGAJOS.CalculaAntiguedad(anio, mes, fecha_ingreso, Convert.ToDouble(antiguedad_reconocida)))
            cmd.Parameters.AddWithValue("@ADHERENTES_OS", adherentes_os)
            cmd.Parameters.AddWithValue("@ADHERENTES_SF", adheretens_sf)
            cmd.Parameters.AddWithValue("@CUIL", cuil)
            cmd.Parameters.AddWithValue("@DEJOS_TIPO_PORCENTAJE", dejos_tipo_porcentaje)
            cmd.Parameters.AddWithValue("@CODIGO_CATEGORIA", codigo_categoria)
            cmd.Parameters.AddWithValue("@DESCRIPCION_CATEGORIA", descripcion_categoria)

            If fecha_categoria <> #12:00:00 AM# Then
                cmd.Parameters.AddWithValue("@FECHA_CATEGORIA", fecha_categoria)
            Else
                cmd.Parameters.AddWithValue("@FECHA_CATEGORIA", DBNull.Value)
            End If

            cmd.Parameters.AddWithValue("@CODIGO_CONVENIO", codigo_convenio)
            cmd.Parameters.AddWithValue("@DESCRIPCION_CONVENIO", descripcion_convenio)
            cmd.Parameters.AddWithValue("@FUNCION", funcion)
            cmd.Parameters.AddWithValue("@CODIGO_AREA", codigo_area)
            cmd.Parameters.AddWithValue("@DESCRIPCION_AREA", descripcion_area)
            cmd.Parameters.AddWithValue("@CORTE_CONTROL", corte_control)
            cmd.Parameters.AddWithValue("@CODIGO_PARTICION", codigo_particion)
            cmd.Parameters.AddWithValue("@DESCRIPCION_PARTICION", descripcion_particion)
            cmd.Parameters.AddWithValue("@NUMERO_PLANILLA", numero_planilla)
            cmd.Parameters.AddWithValue("@NUMERO_RECIBO", numero_recibo)

            cmd.Parameters.AddWithValue("@BASICO", basico)
            cmd.Parameters.AddWithValue("@NETO", neto)
            cmd.Parameters.AddWithValue("@COMPROMISO", compromiso)

            If tipo_tabla_deduccion_gananicas <> -32768 Then
                cmd.Parameters.AddWithValue("@TIPO_TABLA_DEDUCCION_GANANCIAS", tipo_tabla_deduccion_gananicas)
            Else
                cmd.Parameters.AddWithValue("@TIPO_TABLA_DEDUCCION_GANANCIAS", DBNull.Value)
            End If

            If fecha_pago <> #12:00:00 AM# Then
                cmd.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
            Else
                cmd.Parameters.AddWithValue("@FECHA_PAGO", DBNull.Value)
            End If

            ' A forma_pago equal to SJ_TiposSicossFormaPagoENUM.Nulo is written as NULL, matching
            ' how the lookup-based overload handles a NULL in the employee row.
            If forma_pago <> SJ_TiposSicossFormaPagoENUM.Nulo Then
                cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", forma_pago)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", DBNull.Value)
            End If


            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now())
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Reads the planilla number of one slip on its own connection, outside any caller transaction.
    ''' The slip must exist, because the return value of Read is not checked, and NUMERO_PLANILLA
    ''' must be non-NULL for CInt.
    ''' </summary>
    Public Shared Function NUMERO_PLANILLA(anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64) As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlCommand("SELECT NUMERO_PLANILLA FROM SJ_LIQUIDACIONES_RECIBOS WHERE
                        REGISTRO_CUIT = @REGISTRO_CUIT AND 
                        ANIO = @ANIO AND 
                        MES = @MES AND 
                        LIQUIDACION = @LIQUIDACION AND 
                        LEGAJO = @LEGAJO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)

                Dim dr = cmd.ExecuteReader()
                dr.Read()

                NUMERO_PLANILLA = CInt(dr("numero_planilla"))

                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same pattern as NUMERO_PLANILLA, returning the slip's area code. It needs an existing slip
    ''' with a non-NULL CODIGO_AREA.
    ''' </summary>
    Public Shared Function CODIGO_AREA(anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64) As Int16
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()


            Using cmd As New SqlCommand("SELECT CODIGO_AREA FROM SJ_LIQUIDACIONES_RECIBOS WHERE
                        REGISTRO_CUIT = @REGISTRO_CUIT AND 
                        ANIO = @ANIO AND 
                        MES = @MES AND 
                        LIQUIDACION = @LIQUIDACION AND 
                        LEGAJO = @LEGAJO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)

                Dim dr = cmd.ExecuteReader()
                dr.Read()

                CODIGO_AREA = CShort(dr("codigo_area"))

                dr.Close()
            End Using

        End Using
    End Function

    ''' <summary>
    ''' Removes one slip and everything keyed to it, all inside trs, so a failure at any step can be
    ''' rolled back completely. The slip has to be read before it is deleted, because its area
    ''' decides whether the planilla row is removed as well.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64)

        Dim codigo_particion As Int16
        Dim cod_area As Int16


        ' The slip must exist: the return value of Read is not checked.
        Using cmd As New SqlCommand("SELECT CODIGO_PARTICION, CODIGO_AREA FROM SJ_LIQUIDACIONES_RECIBOS WHERE " &
                        "REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "ANIO = @ANIO AND " &
                        "MES = @MES AND " &
                        "LIQUIDACION = @LIQUIDACION AND " &
                        "LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)

            Dim dr = cmd.ExecuteReader()
            dr.Read()

            ' Parsed from text, so a NULL CODIGO_PARTICION (empty text) makes Int16.Parse fail
            ' before anything is deleted.
            codigo_particion = Int16.Parse(dr("codigo_particion").ToString())
            cod_area = CShort(dr("codigo_area"))

            dr.Close()
        End Using

        ' This count is taken before the delete, so it includes the slip being removed. A result
        ' of 1 means no other slip in this liquidation shares its area.
        Dim cantidad As Int64
        Using cmd As New SqlCommand("SELECT COUNT (*) FROM SJ_LIQUIDACIONES_RECIBOS WHERE " &
                        "REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "ANIO = @ANIO AND " &
                        "MES = @MES AND " &
                        "LIQUIDACION = @LIQUIDACION AND " &
                        "CODIGO_AREA = @CODIGO_AREA", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@CODIGO_PARTICION", codigo_particion)
            cmd.Parameters.AddWithValue("@CODIGO_AREA", cod_area)
            cantidad = CLng(cmd.ExecuteScalar())
        End Using


        ' The deletes start only after both reads are done, so the area and its count come from
        ' the slip as it stood before this call.
        Using cmd As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_RECIBOS WHERE " &
                        "REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "ANIO = @ANIO AND " &
                        "MES = @MES AND " &
                        "LIQUIDACION = @LIQUIDACION AND " &
                        "LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)

            cmd.ExecuteNonQuery()
        End Using

        ' Concept, family and income-tax rows share the slip's five-part key and are removed with
        ' it. A slip that has none of these rows just deletes zero rows in these statements.
        Using cmd As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE " &
                        "REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "ANIO = @ANIO AND " &
                        "MES = @MES AND " &
                        "LIQUIDACION = @LIQUIDACION AND " &
                        "LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)

            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_RECIBOS_FAMILIARES WHERE " &
                        "REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "ANIO = @ANIO AND " &
                        "MES = @MES AND " &
                        "LIQUIDACION = @LIQUIDACION AND " &
                        "LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)

            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS WHERE " &
                        "REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "ANIO = @ANIO AND " &
                        "MES = @MES AND " &
                        "LIQUIDACION = @LIQUIDACION AND " &
                        "LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)

            cmd.ExecuteNonQuery()
        End Using

        ' The planilla row is keyed by area, not by partition. It is removed only when the count
        ' taken before the delete was exactly 1: with three slips in the area the count is 3 and
        ' the planilla stays.
        If cantidad = 1 Then
            Using cmd As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_PLANILLAS WHERE " &
                        "REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "ANIO = @ANIO AND " &
                        "MES = @MES AND " &
                        "LIQUIDACION = @LIQUIDACION AND " &
                        "CODIGO_AREA = @CODIGO_AREA", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO_AREA", cod_area)

                cmd.ExecuteNonQuery()
            End Using
        End If


    End Sub

    ''' <summary>
    ''' True when this exact slip exists, checked on a fresh connection, so rows still uncommitted
    ''' in another transaction are not treated as present.
    ''' </summary>
    Public Shared Function EXISTE(anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                EXISTE = CLng(cmd.ExecuteScalar()) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' True when the employee has a slip in any liquidation of the given year and month, whatever
    ''' the LIQUIDACION value.
    ''' </summary>
    Public Shared Function EXISTE_MENSUAL(anio As Int16, mes As Int16, legajo As Int64) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                EXISTE_MENSUAL = CInt(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the stored NETO of one slip. With no matching row, ExecuteScalar gives Nothing and
    ''' CDec turns that into 0. A row whose NETO is NULL returns DBNull, which CDec cannot convert.
    ''' </summary>
    Public Shared Function SELECT_NETO(anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64) As Decimal
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlCommand("SELECT NETO FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                Return CDec(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' With no matching row, CDate(Nothing) yields the default Date, the same value INSERT uses for
    ''' "no payment date". A stored NULL comes back as DBNull, which CDate cannot convert.
    ''' </summary>
    Public Shared Function SELECT_FECHA_PAGO(anio As Short, mes As Short, liquidacion As Short, legajo As Long) As Date
        Using Cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Cnn.Open()
            Using cmd As New SqlCommand("SELECT FECHA_PAGO FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", Cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                SELECT_FECHA_PAGO = CDate(cmd.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Must be called on the transaction that will insert the new receipt number, so the locks it
    ''' takes protect the read and the insert together.
    ''' </summary>
    Public Shared Function SELECT_MAX_NUMERO_RECIBO(trs As SqlTransaction, anio As Int16, mes As Int16) As Int64

        ' UPDLOCK with HOLDLOCK keeps the scanned range locked until trs ends. Another transaction
        ' taking a number for the same REGISTRO_CUIT, year and month waits, so two slips do not
        ' get the same maximum plus one.
        Using cmd As New SqlCommand("SELECT MAX(NUMERO_RECIBO) FROM SJ_LIQUIDACIONES_RECIBOS WITH (UPDLOCK, HOLDLOCK) WHERE " &
                        "REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "ANIO = @ANIO AND " &
                        "MES = @MES", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            Using DR As SqlDataReader = cmd.ExecuteReader
                DR.Read()

                ' MAX over no rows still returns one row holding NULL, so Read succeeds; the NULL
                ' becomes 0, and the first receipt of a month is numbered 1.
                If Not IsDBNull(DR(0)) Then
                    SELECT_MAX_NUMERO_RECIBO = CLng(DR(0))
                Else
                    SELECT_MAX_NUMERO_RECIBO = 0
                End If

            End Using

        End Using
    End Function

    ''' <summary>
    ''' Points one slip at another planilla. It does not check that the planilla exists or remove
    ''' the old one, and F_MODI is left unchanged.
    ''' </summary>
    Public Shared Sub UPDATE_NUMERO_PLANILLA(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, numero_planilla As Int32)
        Using cmd2 As New SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS SET NUMERO_PLANILLA = @NUMERO_PLANILLA WHERE
                        REGISTRO_CUIT = @REGISTRO_CUIT AND 
                        ANIO = @ANIO AND 
                        MES = @MES AND 
                        LIQUIDACION = @LIQUIDACION AND 
                        LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd2.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd2.Parameters.AddWithValue("@ANIO", anio)
            cmd2.Parameters.AddWithValue("@MES", mes)
            cmd2.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd2.Parameters.AddWithValue("@LEGAJO", legajo)

            cmd2.Parameters.AddWithValue("@NUMERO_PLANILLA", numero_planilla)
            cmd2.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Overwrites FECHA for one slip inside trs; if no slip matches, nothing changes and no error
    ''' is raised.
    ''' </summary>
    Public Shared Sub UPDATE_FECHA(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, fecha As Date)
        Using cmd2 As New SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS SET FECHA = @FECHA WHERE
                        REGISTRO_CUIT = @REGISTRO_CUIT AND 
                        ANIO = @ANIO AND 
                        MES = @MES AND 
                        LIQUIDACION = @LIQUIDACION AND 
                        LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd2.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd2.Parameters.AddWithValue("@ANIO", anio)
            cmd2.Parameters.AddWithValue("@MES", mes)
            cmd2.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd2.Parameters.AddWithValue("@LEGAJO", legajo)

            cmd2.Parameters.AddWithValue("@FECHA", fecha)
            cmd2.ExecuteNonQuery()

        End Using
    End Sub

    ''' <summary>
    ''' Unlike INSERT, the date is written as given, with no mapping of the default Date to NULL.
    ''' </summary>
    Public Shared Sub UPDATE_FECHA_PAGO(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, fecha_pago As Date)
        Using cmd2 As New SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS SET FECHA_PAGO = @FECHA_PAGO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd2.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd2.Parameters.AddWithValue("@ANIO", anio)
            cmd2.Parameters.AddWithValue("@MES", mes)
            cmd2.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd2.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd2.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
            cmd2.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Writes the enum as given; Nulo is not turned into NULL here as it is in INSERT.
    ''' </summary>
    Public Shared Sub UPDATE_FORMA_PAGO(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, forma_pago As mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM)
        Using cmd2 As New SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS SET SICOSS_FORMA_PAGO = @SICOSS_FORMA_PAGO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd2.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd2.Parameters.AddWithValue("@ANIO", anio)
            cmd2.Parameters.AddWithValue("@MES", mes)
            cmd2.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd2.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd2.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", forma_pago)
            cmd2.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Gross amount for an employee's month, summed over every liquidation in that month. Each
    ''' amount is the concept rows' TIPO 1 minus TIPO 2 plus TIPO 3, 4 and 5; other TIPO values are
    ''' left out. The argument order (legajo, anio, mes) differs from most methods in this class.
    ''' </summary>
    Public Shared Function CALCULA_BRUTO_MES(legajo As Int64, anio As Int16, mes As Int16) As Decimal
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()


            ' An aggregate with no GROUP BY always returns exactly one row. When nothing matches,
            ' every SUM is NULL, and the checks below turn each NULL into 0, giving a result of 0.
            Dim sql4 As String = "SELECT
	                SUM(CASE TIPO WHEN 1 THEN MONTO ELSE 0 END) AS REMUNERATIVO,
	                SUM(CASE TIPO WHEN 2 THEN MONTO ELSE 0 END) AS DESCUENTO,
	                SUM(CASE TIPO WHEN 3 THEN MONTO ELSE 0 END) AS SAC,
	                SUM(CASE TIPO WHEN 4 THEN MONTO ELSE 0 END) AS NO_REMUNERATIVO,
	                SUM(CASE TIPO WHEN 5 THEN MONTO ELSE 0 END) AS REDONDEO
                FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS 
                INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON 
                    SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT 
                    AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO 
                    AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES
                    AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION 
                    AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO
                WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT 
                    AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO 
                    AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO 
                    AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES
            "

            Using cmd4 As New SqlCommand(sql4, cnn)
                cmd4.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd4.Parameters.AddWithValue("@ANIO", anio)
                cmd4.Parameters.AddWithValue("@MES", mes)
                cmd4.Parameters.AddWithValue("@LEGAJO", legajo)

                Dim dr4 = cmd4.ExecuteReader()

                If dr4.Read Then

                    Dim [rem] As Decimal
                    If Not IsDBNull(dr4("remunerativo")) Then
                        [rem] = CDec(dr4("remunerativo"))
                    Else
                        [rem] = 0
                    End If

                    Dim ded As Decimal
                    If Not IsDBNull(dr4("descuento")) Then
                        ded = CDec(dr4("descuento"))
                    Else
                        ded = 0
                    End If

                    Dim sac As Decimal
                    If Not IsDBNull(dr4("sac")) Then
                        sac = CDec(dr4("sac"))
                    Else
                        sac = 0
                    End If

                    Dim no_rem As Decimal
                    If Not IsDBNull(dr4("no_remunerativo")) Then
                        no_rem = CDec(dr4("no_remunerativo"))
                    Else
                        no_rem = 0
                    End If

                    Dim red As Decimal
                    If Not IsDBNull(dr4("redondeo")) Then
                        red = CDec(dr4("redondeo"))
                    Else
                        red = 0
                    End If

                    ' Example: remunerativo 1000, descuento 200, SAC 500, no remunerativo 100 and
                    ' redondeo 0.30 give 1000 - 200 + 500 + 100 + 0.30 = 1400.30.
                    CALCULA_BRUTO_MES = [rem] - ded + sac + no_rem + red
                Else
                    CALCULA_BRUTO_MES = 0
                End If

                dr4.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Adds the stored NETO of every slip the employee has in the given year and month, across all
    ''' liquidations. The query uses the shared REGISTRO_CUIT, not the registro argument.
    ''' </summary>
    Public Shared Function CALCULA_NETO_MES(legajo As Int64, registro As Integer, anio As Int16, mes As Int16) As Decimal
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim sql5 As String = "SELECT
                        SUM(NETO) AS NETO
                        FROM SJ_LIQUIDACIONES_RECIBOS
                        WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND 
                        ANIO = @ANIO AND MES = @MES"

            Using cmd5 As New SqlCommand(sql5, cnn)

                cmd5.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd5.Parameters.AddWithValue("@ANIO", anio)
                cmd5.Parameters.AddWithValue("@MES", mes)
                cmd5.Parameters.AddWithValue("@LEGAJO", legajo)

                Dim dr5 = cmd5.ExecuteReader

                ' SUM always yields one row, so the NULL check is the branch that matters: a month
                ' with no slips, or with only NULL NETO values, returns 0.
                If dr5.Read Then
                    If Not IsDBNull(dr5("neto")) Then
                        CALCULA_NETO_MES = CDec(dr5("neto"))
                    Else
                        CALCULA_NETO_MES = 0
                    End If
                Else
                    CALCULA_NETO_MES = 0
                End If

                dr5.Close()

            End Using
        End Using
    End Function

    ''' <summary>
    ''' True when the employee has at least one slip in any period for the current REGISTRO_CUIT.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJO(legajo As Int64) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim sql As String = "SELECT
                                    COUNT(*)
                                FROM SJ_LIQUIDACIONES_RECIBOS
                                WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO"

            Using cmd As New SqlCommand(sql, cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                EXISTE_LEGAJO = CLng(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' True when a slip exists for the full five-part key; it runs the same check as EXISTE on its
    ''' own fresh connection.
    ''' </summary>
    Public Shared Function EXISTE_RECIBO(anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim sql As String = "SELECT
                                    COUNT(*)
                                FROM SJ_LIQUIDACIONES_RECIBOS
                                WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES 
                                    AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO"

            Using cmd As New SqlCommand(sql, cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                EXISTE_RECIBO = CLng(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function
End Class
