Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Web.Services.Protocols
Imports System.Text
Imports GalteMex
Imports GalteMex.mSJ_TIPOS
Partial Public Class frmSJ_Listados_movimientos_lsd_v41b
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one PADRON row for the employee in the active year, month and settlement, running
    ''' every query on its own connection. Concept sums use LIQUIDACION &lt;= the active settlement,
    ''' so earlier settlements of the same month are included. The receipt and payment-list lookups
    ''' match the active settlement only. The worked-hours and worked-days sums ignore the
    ''' settlement number. If the employee has no status history up to the active month,
    ''' error_critico is set and the method returns without adding a row. The data checks run only
    ''' when the exclusion menu item is checked; otherwise VALIDO is always True.
    ''' </summary>
    Private Sub PROCESO_ADD(ByVal legajo As Long, ByVal recibo As Boolean)
        ' The flag starts True and only the checks block clears it. No later step sets it back to
        ' True, so one failing check writes VALIDO as False for this employee, while the row
        ' itself is still added.
        Dim LEGAJO_VALIDO As Boolean = True
        ' Each failing check appends one message ending in vbCrLf. When every check passes, or the
        ' checks are skipped, the builder stays empty and DESCRIPCION_ERROR is written as an empty
        ' string.
        Dim DESCRIPCION_ERROR As New Text.StringBuilder

        ' A configured cap of Decimal.MinValue means no cap for that base. Substituting
        ' Decimal.MaxValue makes the capping comparison never cut the sum.
        Dim REMUNERACION_MAXIMA(11) As Decimal
        ' The loop covers bases 1 to 11. Slot 0 of REMUNERACION_MAXIMA is neither set here nor
        ' read later, because the raise loops and the capping loop also start at 1. These are the
        ' starting caps that the type 14 and type 11 quantity sums raise further below.
        For i = 1 To 11
            If oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) <> Decimal.MinValue Then
                REMUNERACION_MAXIMA(i) = oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i)
            Else
                REMUNERACION_MAXIMA(i) = Decimal.MaxValue
            End If
        Next

        ' PADRONrow is a new row from dtLog's schema that gets the employee number and name. The
        ' PADRON output itself is built separately in PADRONrow27 further down.
        Dim PADRONrow As DataSetSM_Listados_libro_sueldos_digital.LOGRow
        PADRONrow = dtLog.NewLOGRow
        PADRONrow.LEGAJO = legajo
        PADRONrow.NOMBRE = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)

        ' Receives the signed total of SICOSS_TIPOREMT concepts and is written to
        ' REMUNERACION_TOTAL as it is. Unlike bases 1 to 9, it is never compared with any cap in
        ' this method.
        Dim REMUNERACION_TOTAL As Decimal

        ' Holds the capped bases, one slot per base number. The base loop fills slots 1 to 9 and
        ' 11, and the row later receives slots 1 to 9 as REMUNERACION1 to REMUNERACION9.
        Dim REMUNERACION(11) As Decimal
        For i = 0 To 11
            REMUNERACION(i) = 0
        Next

        ' Indexed directly by TIPO_SICOSS code, 0 to 32.
        Dim REMUNERACION_TIPO(32) As Decimal
        ' The grouping query below adds into these buckets with +=, so each must start at 0. A
        ' SICOSS type with no concepts for the employee is then written to the row as 0.
        For i = 0 To 32
            REMUNERACION_TIPO(i) = 0
        Next

        ' For each base i, A holds the signed amount of concepts in the listed TIPO_SICOSS set, B
        ' the type 11 amount and C the type 14 amount. All three count only concepts flagged
        ' SICOSS_TIPOREM<i>. REMUNERACION_TOPE is filled only when i is 11, from type 31 concepts.
        Dim REMUNERACION_A_TOPE(11) As Decimal
        Dim REMUNERACION_B_TOPE(11) As Decimal
        Dim REMUNERACION_C_TOPE(11) As Decimal
        Dim REMUNERACION_TOPE(11) As Decimal

        ' Slot 0 of these four arrays is left untouched, matching the base loop, which also starts
        ' at 1.
        For i = 1 To 11
            REMUNERACION_A_TOPE(i) = 0
            REMUNERACION_B_TOPE(i) = 0
            REMUNERACION_C_TOPE(i) = 0
            REMUNERACION_TOPE(i) = 0
        Next

        ' Up to three status codes, each a two-digit string, with the matching two-digit day of
        ' month on which each one starts. Index 0 is not used. Once the history has been read,
        ' slot 1 holds the oldest status of the month.
        Dim SICOSS_SITUACION_REVISTA(3) As String
        Dim SICOSS_DIA_REVISTA(3) As String
        Dim INDICE_SITUACION As Integer
        Dim SITUACION_REVISTA_PRINCIPAL As String
        ' Every slot defaults to code "01" with day "00". Slots 2 and 3 are reset to two spaces
        ' before the history is read.
        For i = 1 To 3
            SICOSS_SITUACION_REVISTA(i) = "01"
            SICOSS_DIA_REVISTA(i) = "00"
        Next
        ' Stays 0 only until the first history row is read. The method returns when no row exists,
        ' so the index is 1, 2 or 3 by the time SITUACION_REVISTA_PRINCIPAL is taken from the
        ' array.
        INDICE_SITUACION = 0

        ' DIAS_TRABAJADOS and HORAS_TRABAJADAS are set by the unit-of-time branch further down.
        ' They go straight to the row's DIAS_TRABAJADOS and HORAS_TRABAJADAS_MES.
        Dim DIAS_TRABAJADOS As Decimal
        Dim HORAS_TRABAJADAS As Decimal
        ' CANTIDAD_DIAS_VACACIONES_CONCEPTOS is filled from type 14 quantities and
        ' CANTIDAD_DIAS_SAC_CONCEPTOS from type 11 quantities. Both raise caps 1 to 9, and both
        ' are tested by the checks against the matching REMUNERACION_TIPO bucket.
        Dim CANTIDAD_DIAS_VACACIONES_CONCEPTOS As Integer
        Dim CANTIDAD_DIAS_SAC_CONCEPTOS As Decimal
        ' A Short filled from the type 12 quantity sum. Any non-zero total of 1 or less becomes 1.
        Dim CANTIDAD_HORAS_EXTRAS As Short

        Dim CUIL As String
        ' This CUIL comes through oSJ_TABLA_LEGAJOS and is used only by the missing-CUIL check.
        ' The CUIL column of the output row is read from DR_LEGAJO instead.
        CUIL = oSJ_TABLA_LEGAJOS.SELECT_CUIL(legajo)

        ' Every SqlCommand in this method runs on this one connection. The Using block closes it
        ' on every exit, including the early Exit Sub when no status history is found.
        Using sqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConn.Open()

            ' Parameterised lookup of the whole employee record. Its columns drive the entry and
            ' exit dates, the payment method, the zone, the code checks and most of the values
            ' copied into the output row near the end.
            Dim SQL As String = "SELECT * 
            FROM SJ_TABLA_LEGAJOS 
            WHERE 
            REGISTRO_CUIT = @REGISTRO_CUIT AND 
            LEGAJO = @LEGAJO"

            Dim DR_LEGAJO As SqlClient.SqlDataReader

            Using sqlCmd As New SqlCommand(SQL, sqlConn)

                sqlCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCmd.Parameters.AddWithValue("@LEGAJO", legajo)

                DR_LEGAJO = sqlCmd.ExecuteReader

                ' The employee must exist for REGISTRO_CUIT. Fields of this single row are read up
                ' to the end of the method.
                DR_LEGAJO.Read()
            End Using

            Dim FECHA_INGRESO As DateTime
            ' The entry date is read without a DBNull test, so the record must carry one. It is
            ' written unchanged to FECHA_INGRESO of the output row.
            FECHA_INGRESO = DR_LEGAJO("FECHA_INGRESO")

            Dim FECHA_EGRESO As DateTime

            If DR_LEGAJO("FECHA_EGRESO") IsNot DBNull.Value Then
                FECHA_EGRESO = DR_LEGAJO("FECHA_EGRESO")
            Else
                ' An uninitialised DateTime is the "no date" marker. Later comparisons use it to
                ' choose payment-date fallbacks and to store a null exit date.
                FECHA_EGRESO = New DateTime
            End If

            Dim DIAS_TOPES As Integer
            ' DIAS_TOPES serves both as the days worked for time unit 1 and as
            ' CANTIDAD_DIAS_TOPES.
            DIAS_TOPES = DiasTrabajadosMes30(legajo, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO)

            Dim SICOSS_FORMA_PAGO As SJ_TiposSicossFormaPagoENUM
            ' A null payment method in the employee record becomes 0 instead of raising an error.
            ' That 0 then flows into SICOSS_FORMA_PAGO_ACTUAL whenever no payment list applies.
            If DR_LEGAJO("SICOSS_FORMA_PAGO") IsNot DBNull.Value Then
                SICOSS_FORMA_PAGO = DR_LEGAJO("SICOSS_FORMA_PAGO")
            Else
                ' 0 means no payment method. The checks flag it only when a receipt exists.
                SICOSS_FORMA_PAGO = 0
            End If

            ' Starts False and is set only when the receipt query returns a row. It gates both
            ' payment checks and is written to EXISTE_RECIBO.
            Dim EXISTE_RECIBO As Boolean

            ' Unlike the concept sums, this query matches LIQUIDACION with =, and only the first
            ' row returned is read.
            Dim SQL_RECIBO As String = "SELECT * 
            FROM SJ_LIQUIDACIONES_RECIBOS 
            WHERE 
            SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
            SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO  AND 
            SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND
            SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND 
            SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO"

            Dim DR_RECIBO As SqlClient.SqlDataReader

            ' Ends as the New DateTime marker on every path except one: a receipt that has both
            ' SICOSS_FORMA_PAGO and FECHA_PAGO set. The priority test below compares against that
            ' marker.
            Dim FECHA_PAGO_RECIBO As DateTime
            Dim SICOSS_FORMA_PAGO_RECIBO As Byte

            Using sqlCmd As New SqlCommand(SQL_RECIBO, sqlConn)

                sqlCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCmd.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                sqlCmd.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                sqlCmd.Parameters.AddWithValue("@LIQUIDACION", SJ_LIQUIDACION_ACTIVADO)
                sqlCmd.Parameters.AddWithValue("@LEGAJO", legajo)

                DR_RECIBO = sqlCmd.ExecuteReader

                ' EXISTE_RECIBO is True only for a receipt of the active settlement. Receipts from
                ' earlier settlements of the month do not count here.
                If DR_RECIBO.Read() Then
                    EXISTE_RECIBO = True

                    ' The receipt's FECHA_PAGO is read only when its SICOSS_FORMA_PAGO is set. A
                    ' receipt with a date but no method counts as undated and falls through to the
                    ' settlement date.
                    If DR_RECIBO("SICOSS_FORMA_PAGO") IsNot DBNull.Value Then

                        SICOSS_FORMA_PAGO_RECIBO = DR_RECIBO("SICOSS_FORMA_PAGO")

                        If DR_RECIBO("FECHA_PAGO") IsNot DBNull.Value Then
                            ' Example: a receipt with its method set and a payment date keeps that
                            ' date. When no payment list applies, that date is preferred over the
                            ' settlement date.
                            FECHA_PAGO_RECIBO = DR_RECIBO("FECHA_PAGO")
                        Else
                            FECHA_PAGO_RECIBO = New DateTime
                        End If
                    Else
                        FECHA_PAGO_RECIBO = New DateTime
                    End If
                Else
                    ' No receipt for the active settlement leaves the marker date, and
                    ' EXISTE_RECIBO stays False.
                    FECHA_PAGO_RECIBO = New DateTime
                End If
                DR_RECIBO.Close()
            End Using

            ' MAX picks the highest payment-list number that contains the employee. If the
            ' employee appears on several lists, the highest-numbered one supplies the date and
            ' method. An aggregate without GROUP BY always returns one row; it is NULL when the
            ' employee is on no list.
            Dim SQL_ORDEN_PAGO_PERSONALIZADO As String = "
            SELECT MAX(SJ_LIQUIDACIONES_LISTAS_PAGO.NUMERO) 
            FROM SJ_LIQUIDACIONES_LISTAS_PAGO
            INNER JOIN SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE ON SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.ANIO = SJ_LIQUIDACIONES_LISTAS_PAGO.ANIO AND SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.MES = SJ_LIQUIDACIONES_LISTAS_PAGO.MES AND SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LIQUIDACION = SJ_LIQUIDACIONES_LISTAS_PAGO.LIQUIDACION AND SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.NUMERO = SJ_LIQUIDACIONES_LISTAS_PAGO.NUMERO
            WHERE 
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.REGISTRO_CUIT = @REGISTRO_CUIT AND
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.ANIO = @ANIO  AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.MES = @MES AND
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LIQUIDACION = @LIQUIDACION AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LEGAJO = @LEGAJO"

            ' Would stay 0 if no row were read, but the MAX aggregate always returns one row. It
            ' therefore ends as either a list number or the -32768 marker. The value is converted
            ' to Short, which holds list numbers up to 32767.
            Dim NUMERO_ORDEN_PAGO_PERSONALIZADO As Short
            Dim FECHA_PAGO_ORDEN_PAGO_PERSONALIZADO As Date
            ' Assigned only when a list is found, and read only on that same path in the priority
            ' block.
            Dim FORMA_PAGO_PERSONALIZADO As SJ_TiposSicossFormaPagoENUM

            ' Uses the same five keys as the receipt query, matched on the detail rows. The INNER
            ' JOIN means a detail row counts only when its list header row also exists.
            Using sqlCmd As New SqlCommand(SQL_ORDEN_PAGO_PERSONALIZADO, sqlConn)
                sqlCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCmd.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                sqlCmd.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                sqlCmd.Parameters.AddWithValue("@LIQUIDACION", SJ_LIQUIDACION_ACTIVADO)
                sqlCmd.Parameters.AddWithValue("@LEGAJO", legajo)

                ' The reader yields the single aggregate row, whose column 0 is the MAX value or
                ' NULL.
                Dim DR As SqlDataReader = sqlCmd.ExecuteReader

                If DR.Read() Then
                    If DR(0) IsNot DBNull.Value Then
                        NUMERO_ORDEN_PAGO_PERSONALIZADO = DR(0)
                    Else
                        ' -32768 marks "no payment list". It is tested before the list's date and
                        ' method are looked up.
                        NUMERO_ORDEN_PAGO_PERSONALIZADO = -32768
                    End If
                End If

                DR.Close()
            End Using

            ' Both lookups are keyed by the active year, month and settlement plus the list number
            ' found above. The date and method therefore come from the payment list, not from the
            ' employee record or the receipt.
            If NUMERO_ORDEN_PAGO_PERSONALIZADO <> -32768 Then
                FECHA_PAGO_ORDEN_PAGO_PERSONALIZADO = oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_FECHA_PAGO(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, NUMERO_ORDEN_PAGO_PERSONALIZADO)
                FORMA_PAGO_PERSONALIZADO = oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_FORMA_PAGO(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, NUMERO_ORDEN_PAGO_PERSONALIZADO)
            Else
                ' Gives the variable a defined value on this path. The priority block does not
                ' read it when no list was found.
                FECHA_PAGO_ORDEN_PAGO_PERSONALIZADO = New DateTime
            End If

            ' A Byte into which the enum value from the list or the employee record is narrowed.
            ' It is written to FORMA_PAGO, tested for 0 and 3 by the checks, and tested for 3 when
            ' the CBU is written.
            Dim SICOSS_FORMA_PAGO_ACTUAL As Byte

            Dim FECHA_PAGO_ACTUAL As Date

            ' Payment data priority: first the payment list, then the receipt's payment date, then
            ' the settlement's general payment date. In the last two cases the method comes from
            ' the employee record, not from the receipt.
            If NUMERO_ORDEN_PAGO_PERSONALIZADO <> -32768 Then
                ' Example: when the employee is on lists 1 and 2, list 2 supplies both the method
                ' and the date, even if a dated receipt also exists.
                SICOSS_FORMA_PAGO_ACTUAL = FORMA_PAGO_PERSONALIZADO
                FECHA_PAGO_ACTUAL = FECHA_PAGO_ORDEN_PAGO_PERSONALIZADO
            Else
                ' The marker comparison tells a real receipt date from none. A receipt with a date
                ' but no method has already been turned into the marker above, so it falls through
                ' to the settlement date.
                If FECHA_PAGO_RECIBO <> New DateTime Then
                    SICOSS_FORMA_PAGO_ACTUAL = SICOSS_FORMA_PAGO
                    FECHA_PAGO_ACTUAL = FECHA_PAGO_RECIBO
                Else
                    SICOSS_FORMA_PAGO_ACTUAL = SICOSS_FORMA_PAGO
                    ' If this settlement date is itself the New DateTime marker, FECHA_PAGO_ACTUAL
                    ' equals the marker. When a receipt exists, the missing-payment-date check
                    ' then fires.
                    FECHA_PAGO_ACTUAL = oSJ_LIQUIDACIONES.FECHA_PAGO(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
                End If
            End If

            ' Signed total of concepts flagged SICOSS_TIPOREMT: discounts subtract and every other
            ' concept type adds. Example: a 500000 remunerative concept and a 20000 discount give
            ' 480000. No matching rows gives NULL, reported as 0.
            Dim SQLSUMA_SICOSS_REMUNERACION_TOTAL As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & SJ_TiposConceptoENUM.Descuento & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_REMUNERACION_TOTAL " &
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
            "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " &
            "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND " &
            "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREMT = 1"

            Using sqlCmd As New SqlCommand(SQLSUMA_SICOSS_REMUNERACION_TOTAL, sqlConn)
                Dim DRSUMA_SICOSS_REMUNERACION_TOTAL As SqlClient.SqlDataReader

                DRSUMA_SICOSS_REMUNERACION_TOTAL = sqlCmd.ExecuteReader

                ' SUM without GROUP BY returns exactly one row, so in practice only the NULL test
                ' chooses between the value and 0. The outer Else sets the same 0.
                If DRSUMA_SICOSS_REMUNERACION_TOTAL.Read Then
                    If Not IsDBNull(DRSUMA_SICOSS_REMUNERACION_TOTAL("suma_remuneracion_total")) Then
                        ' Convert.ToDecimal keeps the fractional part of the SQL sum; for example,
                        ' 480000.50 stays 480000.50.
                        REMUNERACION_TOTAL = Convert.ToDecimal(DRSUMA_SICOSS_REMUNERACION_TOTAL("suma_remuneracion_total"))
                    Else
                        REMUNERACION_TOTAL = 0
                    End If
                Else
                    REMUNERACION_TOTAL = 0
                End If

                DRSUMA_SICOSS_REMUNERACION_TOTAL.Close()
            End Using

            ' Returns one row per TIPO_SICOSS, added into REMUNERACION_TIPO at the index equal to
            ' that code. Every TIPO_SICOSS used by a paid concept must therefore lie between 0 and
            ' 32. Discount concepts subtract.
            Dim SQLSUMA_REMUNERACION_TIPO As String = "SELECT SJ_TABLA_CONCEPTOS.TIPO_SICOSS, SUM(CASE WHEN SJ_TABLA_CONCEPTOS.TIPO <> " & SJ_TiposConceptoENUM.Descuento & " THEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -1 * SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_TIPOREM " &
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " &
                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                "WHERE " &
                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
                "SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " " &
                "GROUP BY SJ_TABLA_CONCEPTOS.TIPO_SICOSS"

            Using sqlCmd As New SqlCommand(SQLSUMA_REMUNERACION_TIPO, sqlConn)
                Dim DRSUMA_REMUNERACION_TIPO As SqlClient.SqlDataReader

                DRSUMA_REMUNERACION_TIPO = sqlCmd.ExecuteReader

                While DRSUMA_REMUNERACION_TIPO.Read
                    ' The TIPO_SICOSS value of each group is used as the array index, and GROUP BY
                    ' returns each code at most once, so each bucket is written at most once per
                    ' call. This query has no SICOSS_TIPOREMT or SICOSS_TIPOREM<i> filter, so
                    ' every concept counts in its type's bucket. Example: type 15 concepts of 8000
                    ' and 2000 give REMUNERACION_TIPO(15) = 10000.
                    REMUNERACION_TIPO(DRSUMA_REMUNERACION_TIPO("TIPO_SICOSS")) += CDec(DRSUMA_REMUNERACION_TIPO("SUMA_TIPOREM"))
                End While

                DRSUMA_REMUNERACION_TIPO.Close()
            End Using

            ' Sums the CANTIDAD of every type 14 concept of the month up to the active settlement,
            ' whatever its SICOSS_TIPOREM flags. The result feeds
            ' CANTIDAD_DIAS_VACACIONES_CONCEPTOS and the cap raise.
            Dim SQLSUMA_FERIADOS As String = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD " &
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
            "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " &
            "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND " &
            "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 14"

            Using sqlCmd As New SqlCommand(SQLSUMA_FERIADOS, sqlConn)
                Dim DRSUMA_FERIADOS As SqlClient.SqlDataReader

                DRSUMA_FERIADOS = sqlCmd.ExecuteReader

                If DRSUMA_FERIADOS.Read Then
                    If Not IsDBNull(DRSUMA_FERIADOS("SUMA_CANTIDAD")) Then
                        ' The Integer target rounds a fractional SUM(CANTIDAD), halves to even, so
                        ' 2.5 becomes 2.
                        CANTIDAD_DIAS_VACACIONES_CONCEPTOS = DRSUMA_FERIADOS("SUMA_CANTIDAD")

                        ' Each unit of SUM(CANTIDAD) on type 14 concepts raises caps 1 to 9 by a
                        ' thirtieth of the configured cap. Example: a cap of 300000 and 10 days
                        ' adds 300000 / 30 × 10 = 100000, so the cap becomes 400000. The MinValue
                        ' test keeps Decimal.MaxValue from being added to, which would overflow.
                        ' Caps 10 and 11 are never raised. This step must run before the capping
                        ' loop below, or the extra allowance is lost.
                        For i = 1 To 9
                            If oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) <> Decimal.MinValue Then
                                ' Decimal division happens before the multiplication, so the last
                                ' of Decimal's digits can differ from the exact value. For
                                ' example, 100000 / 30 × 3 gives 9999.999… instead of 10000. A
                                ' negative quantity sum lowers the caps instead of raising them.
                                REMUNERACION_MAXIMA(i) += oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) / 30 * CANTIDAD_DIAS_VACACIONES_CONCEPTOS
                            End If
                        Next

                    Else
                        ' With no type 14 quantity the count stays 0 and the caps keep their
                        ' configured values. The vacation check then fires if type 14 amounts
                        ' exist.
                        CANTIDAD_DIAS_VACACIONES_CONCEPTOS = 0
                    End If
                Else
                    CANTIDAD_DIAS_VACACIONES_CONCEPTOS = 0
                End If

                DRSUMA_FERIADOS.Close()
            End Using

            ' Same query shape with TIPO_SICOSS 11 in place of 14. Unlike the type 14 block, a
            ' NULL sum assigns nothing here and relies on the variable's initial 0.
            Dim SQLSUMA_VACACIONES As String = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD " &
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
            "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " &
            "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND " &
            "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 11"

            Using sqlCmd As New SqlCommand(SQLSUMA_VACACIONES, sqlConn)
                Dim DRSUMA_VACACIONES As SqlClient.SqlDataReader

                DRSUMA_VACACIONES = sqlCmd.ExecuteReader

                If DRSUMA_VACACIONES.Read Then
                    If Not IsDBNull(DRSUMA_VACACIONES("SUMA_CANTIDAD")) Then
                        CANTIDAD_DIAS_SAC_CONCEPTOS = CInt(DRSUMA_VACACIONES("SUMA_CANTIDAD"))
                        ' Same raise for type 11 quantities, at a 360th of the cap per unit.
                        ' Example: a cap of 360000 and 180 units adds 180000. CInt rounds a
                        ' fractional sum to the nearest integer, halves to even, before it is
                        ' used. When the sum is NULL the count stays 0 and no cap is raised.
                        For i = 1 To 9
                            If oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) <> Decimal.MinValue Then
                                ' The raises from the two blocks add up. Example: with a cap of
                                ' 360000, 10 type 14 units add 120000 and 180 type 11 units add
                                ' 180000, so the cap becomes 660000.
                                REMUNERACION_MAXIMA(i) += oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) / 360 * CANTIDAD_DIAS_SAC_CONCEPTOS
                            End If
                        Next
                    End If
                End If

                DRSUMA_VACACIONES.Close()
            End Using

            ' Sums the quantities of every type 12 concept, regardless of base flags, to give the
            ' extra-hours count.
            Dim SQLSUMA_TODIF As String = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD " &
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
            "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " &
            "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND " &
            "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 12"

            Using sqlCmd As New SqlCommand(SQLSUMA_TODIF, sqlConn)
                ' A Double holds the SQL sum. The rule below turns it into the Short written to
                ' CANTIDAD_HORAS_EXTRAS.
                Dim SUMA_HORAS_EXTRAS As Double
                Dim DRSUMA_TODIF As SqlClient.SqlDataReader

                DRSUMA_TODIF = sqlCmd.ExecuteReader

                If DRSUMA_TODIF.Read Then
                    If Not IsDBNull(DRSUMA_TODIF("suma_cantidad")) Then
                        SUMA_HORAS_EXTRAS = DRSUMA_TODIF("suma_cantidad")
                    Else
                        SUMA_HORAS_EXTRAS = 0
                    End If
                Else
                    SUMA_HORAS_EXTRAS = 0
                End If

                ' Any non-zero total of 1 or less, including a negative one, is reported as 1.
                ' Larger totals are converted to Short, which rounds halves to even (2.5 becomes
                ' 2) and overflows above 32767.
                If SUMA_HORAS_EXTRAS <> 0 Then
                    If SUMA_HORAS_EXTRAS > 1 Then
                        CANTIDAD_HORAS_EXTRAS = SUMA_HORAS_EXTRAS
                    Else
                        CANTIDAD_HORAS_EXTRAS = 1
                    End If
                Else
                    CANTIDAD_HORAS_EXTRAS = 0
                End If

                DRSUMA_TODIF.Close()
            End Using

            ' Bases 1 to 11 except 10, so REMUNERACION(10) stays 0. Each base reads its own
            ' SICOSS_TIPOREM<i> flag column. SICOSS_TIPOREM1 to SICOSS_TIPOREM9 and
            ' SICOSS_TIPOREM11 must therefore exist in SJ_TABLA_CONCEPTOS.
            For i = 1 To 11
                If i <> 10 Then
                    ' Part A covers concepts flagged for this base whose TIPO_SICOSS is in the
                    ' listed set. Part B takes type 11 and part C type 14, so a type 11 or type 14
                    ' concept counts only in its own part. Discount concepts subtract.
                    Dim SQLSUMA_REMUNERACION As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & SJ_TiposConceptoENUM.Descuento & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO " &
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                    "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " &
                    "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " &
                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " &
                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                    "WHERE " &
                    "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
                    "SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND " &
                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND " &
                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
                    "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & i & " = 1 AND " &
                    "(SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 0 OR " &
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 3 OR " &
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 10 OR " &
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 12 OR " &
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 13 OR " &
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 17 OR " &
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 18 OR " &
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 25 OR " &
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 26 OR " &
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 32 )"

                    ' Runs once per base, so bases 1 to 9 and 11 issue three queries each, and
                    ' four for base 11, all on the shared connection.
                    Using sqlCmd As New SqlCommand(SQLSUMA_REMUNERACION, sqlConn)
                        Dim DRSUMA_REMUNERACION As SqlClient.SqlDataReader

                        DRSUMA_REMUNERACION = sqlCmd.ExecuteReader

                        If DRSUMA_REMUNERACION.Read Then
                            If Not IsDBNull(DRSUMA_REMUNERACION("suma_monto")) Then
                                ' The name test and the ordinal read refer to the same single
                                ' column, SUMA_MONTO. The Decimal target takes the signed sum
                                ' unchanged.
                                REMUNERACION_A_TOPE(i) = DRSUMA_REMUNERACION(0)
                            Else
                                REMUNERACION_A_TOPE(i) = 0
                            End If
                        Else
                            REMUNERACION_A_TOPE(i) = 0
                        End If

                        DRSUMA_REMUNERACION.Close()
                    End Using

                    ' Part B covers the signed amounts of type 11 concepts flagged for base i. The
                    ' keywords written as And are read by SQL Server the same as AND.
                    Dim SQLSUMA_ADELANTO_VACACIONES As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & SJ_TiposConceptoENUM.Descuento & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO " &
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                    "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT And " &
                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO And " &
                    "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES And " &
                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION And " &
                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                    "WHERE " &
                    "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " And " &
                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " And " &
                    "SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " And " &
                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " And " &
                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " And " &
                    "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & i & " = 1 And " &
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 11"

                    Using sqlCmd As New SqlCommand(SQLSUMA_ADELANTO_VACACIONES, sqlConn)
                        Dim DRSUMA_ADELANTO_VACACIONES As SqlClient.SqlDataReader

                        DRSUMA_ADELANTO_VACACIONES = sqlCmd.ExecuteReader

                        If DRSUMA_ADELANTO_VACACIONES.Read Then
                            If Not IsDBNull(DRSUMA_ADELANTO_VACACIONES("suma_monto")) Then
                                REMUNERACION_B_TOPE(i) = DRSUMA_ADELANTO_VACACIONES(0)
                            Else
                                REMUNERACION_B_TOPE(i) = 0
                            End If
                        Else
                            REMUNERACION_B_TOPE(i) = 0
                        End If

                        DRSUMA_ADELANTO_VACACIONES.Close()
                    End Using

                    ' Part C covers the signed amounts of type 14 concepts flagged for base i. The
                    ' query also sums CANTIDAD, but only SUMA_MONTO is read here.
                    Dim SQLSUMAREM_IMPO_LRT As String = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD, SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & SJ_TiposConceptoENUM.Descuento & " THEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -1 * SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_MONTO " &
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                    "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT And " &
                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO And " &
                    "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES And " &
                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION And " &
                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                    "WHERE " &
                    "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " And " &
                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " And " &
                    "SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " And " &
                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " And " &
                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " And " &
                    "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & i & " = 1 And " &
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 14"

                    Using sqlCmd As New SqlCommand(SQLSUMAREM_IMPO_LRT, sqlConn)

                        Dim DRSUMAREM_IMPO_LRT As SqlClient.SqlDataReader

                        DRSUMAREM_IMPO_LRT = sqlCmd.ExecuteReader

                        If DRSUMAREM_IMPO_LRT.Read Then
                            If Not IsDBNull(DRSUMAREM_IMPO_LRT("suma_monto")) Then
                                ' Read by name rather than by ordinal, because SUMA_MONTO is the
                                ' second column of this query.
                                REMUNERACION_C_TOPE(i) = DRSUMAREM_IMPO_LRT("suma_monto")
                            Else
                                REMUNERACION_C_TOPE(i) = 0
                            End If
                        Else
                            REMUNERACION_C_TOPE(i) = 0
                        End If

                        DRSUMAREM_IMPO_LRT.Close()
                    End Using

                    ' Only base 11 runs this fourth query, for type 31 concepts. Its signed total
                    ' goes to REMUNERACION_TOPE(11) and is kept apart from the A + B + C sum that
                    ' becomes the base.
                    If i = 11 Then
                        Dim SQLSUMAADI_SAC_PROP As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & SJ_TiposConceptoENUM.Descuento & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO " &
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                        "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT And " &
                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO And " &
                        "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES And " &
                        "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION And " &
                        "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                    "WHERE " &
                    "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " And " &
                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " And " &
                    "SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " And " &
                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " And " &
                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " And " &
                    "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & i & " = 1 And " &
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 31

                        Using sqlCmd As New SqlCommand(SQLSUMAADI_SAC_PROP, sqlConn)
                            Dim DRSUMAADI_SAC_PROP As SqlClient.SqlDataReader

                            DRSUMAADI_SAC_PROP = sqlCmd.ExecuteReader

                            If DRSUMAADI_SAC_PROP.Read Then
                                If Not IsDBNull(DRSUMAADI_SAC_PROP("suma_monto")) Then
                                    ' Column 0 is SUMA_MONTO, the only column of this query.
                                    REMUNERACION_TOPE(i) = DRSUMAADI_SAC_PROP(0)
                                Else
                                    REMUNERACION_TOPE(i) = 0
                                End If
                            Else
                                REMUNERACION_TOPE(i) = 0
                            End If

                            DRSUMAADI_SAC_PROP.Close()
                        End Using
                    End If

                    ' The base is A + B + C, cut to the cap as raised above. Example: cap 400000,
                    ' A 350000, B 0, C 80000 gives 430000, which is over the cap, so 400000 is
                    ' reported. A sum equal to the cap gives the same value either way. With no
                    ' configured cap the plain sum is used.
                    If oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) <> Decimal.MinValue Then
                        ' A negative sum, for example when discounts exceed the paid amounts, is
                        ' below any cap and is reported as it is.
                        If REMUNERACION_A_TOPE(i) + REMUNERACION_B_TOPE(i) + REMUNERACION_C_TOPE(i) < REMUNERACION_MAXIMA(i) Then
                            REMUNERACION(i) = REMUNERACION_A_TOPE(i) + REMUNERACION_B_TOPE(i) + REMUNERACION_C_TOPE(i)
                        Else
                            REMUNERACION(i) = REMUNERACION_MAXIMA(i)
                        End If
                    Else
                        REMUNERACION(i) = REMUNERACION_A_TOPE(i) + REMUNERACION_B_TOPE(i) + REMUNERACION_C_TOPE(i)
                    End If
                End If
            Next

            ' TIPO_PARENTESCO 2 rows only decide a yes/no flag, while TIPO_PARENTESCO 1 rows are
            ' counted.
            Dim SQLSOYCONYUGE As String = "SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " And LEGAJO = " & legajo & " And TIPO_PARENTESCO = " & 2

            ' Set from the count below. It is True when at least one TIPO_PARENTESCO 2 row exists,
            ' so two such rows give the same True as one.
            Dim SOY_CONYUGE As Boolean

            Using sqlCmd As New SqlCommand(SQLSOYCONYUGE, sqlConn)
                Dim CANTIDAD_CONYUGE As Integer

                ' COUNT(*) always returns one non-null value, so ExecuteScalar here always yields
                ' a number that converts to Integer.
                CANTIDAD_CONYUGE = sqlCmd.ExecuteScalar

                If CANTIDAD_CONYUGE > 0 Then
                    SOY_CONYUGE = True
                Else
                    SOY_CONYUGE = False
                End If
            End Using

            Dim SQLCANTHIJOS As String = "SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " And LEGAJO = " & legajo & " And TIPO_PARENTESCO = " & 1

            Dim CANTIDAD_HIJOS As Short

            Using sqlCmd As New SqlCommand(SQLCANTHIJOS, sqlConn)
                ' The count is narrowed to Short on assignment; for example, three TIPO_PARENTESCO
                ' 1 rows give CANTIDAD_HIJOS = 3.
                CANTIDAD_HIJOS = sqlCmd.ExecuteScalar
            End Using

            ' Unused slots 2 and 3 stay as two spaces with day "00". Slot 1's defaults are always
            ' replaced once a history row is read.
            SICOSS_SITUACION_REVISTA(2) = "  "
            SICOSS_SITUACION_REVISTA(3) = "  "

            ' Reads history rows up to the end of the active month, newest first. The period is
            ' compared as text in year/month form. Both sides zero-pad the month, so month 2
            ' compares as "02" and stays below "10"; an unpadded "2" would sort above "10".
            Dim SQLREVISTA As String = "SELECT * " &
                "FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS " &
                "WHERE " &
                "REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                "LEGAJO = @LEGAJO AND " &
                "LTRIM(STR(YEAR(FECHA))) + '/' + RIGHT('00' + LTRIM(STR(MONTH(FECHA))), 2) <= @PERIODO_ACTIVADO " &
                "ORDER BY FECHA DESC"

            Using sqlCmd As New SqlCommand(SQLREVISTA, sqlConn)

                sqlCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCmd.Parameters.AddWithValue("@LEGAJO", legajo)
                sqlCmd.Parameters.AddWithValue("@FECHA_INGRESO", FECHA_INGRESO)
                ' The parameter is padded the same way as the SQL side, so month 3 gives a value
                ' ending in "/03". Rows dated in the active month compare equal and are included,
                ' while later months sort above it. STR(YEAR) gives four digits for four-digit
                ' years, matching the "0000" format.
                sqlCmd.Parameters.AddWithValue("@PERIODO_ACTIVADO",
                                               Format(SJ_ANIO_ACTIVADO, "0000") & "/" & Format(SJ_MES_ACTIVADO, "00"))

                Dim DRREVISTA As SqlClient.SqlDataReader

                ' Rows come newest first, so the first Read yields the status in force at the end
                ' of the active month.
                DRREVISTA = sqlCmd.ExecuteReader

                ' Without any status row the employee is not reported. error_critico is set, and
                ' the Using blocks close the connection on Exit Sub, so no PADRON row is added for
                ' this employee.
                If DRREVISTA.Read = False Then
                    ' error_critico is not cleared anywhere in this method, so once set it stays
                    ' True for whatever reads it after this call.
                    error_critico = True
                    ' The message box is modal, so the user must acknowledge it before Exit Sub
                    ' runs and the connection is released.
                    MessageBox.Show("No se hallaron situación de revista para el legajo " & legajo.ToString & ", el proceso será interrumpido.",
                                    "ATENCION",
                                    Windows.Forms.MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' Slot 1 takes the newest status. Its day is the day of month when the change
                ' falls in the active month. Otherwise it is "01", because the status was already
                ' in force when the month began.
                SICOSS_SITUACION_REVISTA(1) = Format(DRREVISTA("CODIGO"), "00")

                ' Both the year and the month must match. A change dated in the same month number
                ' of another year counts as already in force and gets "01".
                If Year(DRREVISTA("fecha")) = SJ_ANIO_ACTIVADO And Month(DRREVISTA("FECHA")) = SJ_MES_ACTIVADO Then
                    SICOSS_DIA_REVISTA(1) = Format(DRREVISTA("FECHA"), "dd")
                Else
                    SICOSS_DIA_REVISTA(1) = "01"
                End If

                INDICE_SITUACION = 1

                ' Two-digit day strings compare in numeric order. A day after 01 means the newest
                ' status began mid-month, so older rows are read to find the statuses before it.
                ' Rows that repeat the current code are skipped. Each different code shifts the
                ' entries already found up one slot. Slot 1 ends with the oldest status,
                ' INDICE_SITUACION points to the newest, and at most three slots are used.
                If SICOSS_DIA_REVISTA(1) > "01" Then
                    ' Example: the newest row is code 03, dated the 15th of the active month, and
                    ' the next older row is code 01 from an earlier month. Slot 1 first becomes 03
                    ' with day "15". The loop then reads 01, moves 03/"15" to slot 2, puts 01/"01"
                    ' in slot 1 and sets INDICE_SITUACION to 2. Because "01" is not above "01", no
                    ' third pass runs, and the principal status is 03.
                    While DRREVISTA.Read
                        ' A row with the same code as slot 1, such as a second 03 entry earlier in
                        ' the month, is passed over without changing any slot.
                        If Format(DRREVISTA("CODIGO"), "00") <> SICOSS_SITUACION_REVISTA(1) Then
                            Dim SITUACION_REVISTA_AUX As String
                            SITUACION_REVISTA_AUX = SICOSS_SITUACION_REVISTA(1)

                            Dim DIA_REVISTA_AUX As String
                            DIA_REVISTA_AUX = SICOSS_DIA_REVISTA(1)

                            SICOSS_SITUACION_REVISTA(1) = Format(DRREVISTA("CODIGO"), "00")

                            If Year(DRREVISTA("FECHA")) = SJ_ANIO_ACTIVADO And Month(DRREVISTA("FECHA")) = SJ_MES_ACTIVADO Then
                                SICOSS_DIA_REVISTA(1) = Format(DRREVISTA("FECHA"), "dd")
                            Else
                                SICOSS_DIA_REVISTA(1) = "01"
                            End If

                            SICOSS_SITUACION_REVISTA(2) = SITUACION_REVISTA_AUX
                            SICOSS_DIA_REVISTA(2) = DIA_REVISTA_AUX
                            INDICE_SITUACION = 2

                            ' Only when the status just moved into slot 1 also began inside the
                            ' active month can an even older status apply to this month. Only then
                            ' is a third slot looked for.
                            If SICOSS_DIA_REVISTA(1) > "01" Then
                                Dim SICOSS_SITUACION_REVISTA_1 As String
                                SICOSS_SITUACION_REVISTA_1 = SICOSS_SITUACION_REVISTA(1)

                                Dim SICOSS_DIA_REVISTA_1 As String
                                SICOSS_DIA_REVISTA_1 = SICOSS_DIA_REVISTA(1)

                                Dim SICOSS_SITUACION_REVISTA_2 As String
                                SICOSS_SITUACION_REVISTA_2 = SICOSS_SITUACION_REVISTA(2)

                                Dim SICOSS_DIA_REVISTA_2 As String
                                SICOSS_DIA_REVISTA_2 = SICOSS_DIA_REVISTA(2)

                                ' Second pass for a third status. Slots 2 and 3 are rebuilt from
                                ' the copies saved above, not from the array entries being
                                ' overwritten.
                                While DRREVISTA.Read
                                    ' Example: rows 05 on the 20th, 03 on the 10th, then 01 from
                                    ' an earlier month. After the first pass, slot 1 is 03/"10"
                                    ' and slot 2 is 05/"20". This pass reads 01, giving 01/"01",
                                    ' 03/"10", 05/"20", INDICE_SITUACION 3 and principal status
                                    ' 05. No older row is read, because both loops exit here.
                                    If Format(DRREVISTA("CODIGO"), "00") <> SICOSS_SITUACION_REVISTA(1) Then
                                        SICOSS_SITUACION_REVISTA(2) = SICOSS_SITUACION_REVISTA_1
                                        SICOSS_DIA_REVISTA(2) = SICOSS_DIA_REVISTA_1
                                        SICOSS_SITUACION_REVISTA(3) = SICOSS_SITUACION_REVISTA_2
                                        SICOSS_DIA_REVISTA(3) = SICOSS_DIA_REVISTA_2
                                        INDICE_SITUACION = 3

                                        SICOSS_SITUACION_REVISTA(1) = Format(DRREVISTA("CODIGO"), "00")

                                        If Year(DRREVISTA("FECHA")) = SJ_ANIO_ACTIVADO And Month(DRREVISTA("FECHA")) = SJ_MES_ACTIVADO Then
                                            SICOSS_DIA_REVISTA(1) = Format(DRREVISTA("FECHA"), "dd")
                                        Else
                                            SICOSS_DIA_REVISTA(1) = "01"
                                        End If
                                        ' Leaves only the inner loop. The Exit While that follows
                                        ' then leaves the outer loop, so each pass takes at most
                                        ' one different code.
                                        Exit While
                                    End If
                                End While
                            End If
                            ' Reached after the first different code whether or not the third pass
                            ' ran, so no later row of the outer loop replaces slot 2.
                            Exit While
                        End If
                    End While
                End If

                DRREVISTA.Close()
            End Using

            ' The principal status is the newest one found, whichever slot holds it.
            SITUACION_REVISTA_PRINCIPAL = SICOSS_SITUACION_REVISTA(INDICE_SITUACION)

            ' A Short holding the unit of time, looked up from the agreement of the category
            ' stored in DR_LEGAJO's CODIGO_CATEGORIA.
            Dim SICOSS_CODIGO_SIT_REV As Short

            ' The unit of time comes from the agreement of the employee's category. Unit 1 reports
            ' DIAS_TOPES as days, unit 2 sums hours, and unit 3 sums days capped at 30. Any other
            ' value leaves days and hours at 0.
            SICOSS_CODIGO_SIT_REV = oSJ_TABLA_CONVENIOS.SELECT_SICOSS_UNIDAD_TIEMPO(oSJ_TABLA_CATEGORIAS.CODIGO_CONVENIO(DR_LEGAJO("CODIGO_CATEGORIA")))

            'variables para la unidad de tiempo mensual o quincenal
            If SICOSS_CODIGO_SIT_REV = 1 Then
                ' Unit 1 reports DIAS_TOPES from DiasTrabajadosMes30, the same value that feeds
                ' CANTIDAD_DIAS_TOPES, and reports no hours.
                DIAS_TRABAJADOS = DIAS_TOPES
                HORAS_TRABAJADAS = 0
            ElseIf SICOSS_CODIGO_SIT_REV = 2 Then
                ' Unit 2 reports hours only, so days stay 0.
                DIAS_TRABAJADOS = 0

                ' ISNULL on the sum gives 0 instead of NULL when nothing matches, so ExecuteScalar
                ' always returns a number. The LEFT JOIN together with ISNULL on the flag excludes
                ' concepts missing from SJ_TABLA_CONCEPTOS. There is no LIQUIDACION filter, so
                ' every settlement of the month counts.
                Dim SQLSUMA_HORAS_TRABAJADAS As String = "SELECT ISNULL(SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD), 0) " &
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " &
                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                "WHERE " &
                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
                "SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND " &
                "ISNULL(SJ_TABLA_CONCEPTOS.SICOSS_HORAS_TRABAJADAS, 0) = 1"

                Using sqlCmd As New SqlCommand(SQLSUMA_HORAS_TRABAJADAS, sqlConn)
                    ' The ISNULL result is converted to Decimal. Hours are not capped, unlike days
                    ' under unit 3. Example: two settlements with 80 and 96 flagged hours give
                    ' 176.
                    HORAS_TRABAJADAS = sqlCmd.ExecuteScalar
                End Using
            ElseIf SICOSS_CODIGO_SIT_REV = 3 Then
                Dim SQLSUMA_DIAS_TRABAJADOS As String = "SELECT ISNULL(SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD), 0) " &
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " &
                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                "WHERE " &
                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
                "SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND " &
                "ISNULL(SJ_TABLA_CONCEPTOS.SICOSS_DIAS_TRABAJADOS, 0) = 1"

                Using sqlCmd As New SqlCommand(SQLSUMA_DIAS_TRABAJADOS, sqlConn)
                    ' The result is converted to Decimal, so a fractional day sum such as 21.5 is
                    ' kept until the cap of 30 is applied.
                    DIAS_TRABAJADOS = sqlCmd.ExecuteScalar
                End Using

                ' Days summed from concepts are capped at 30; for example, 32 is reported as 30.
                If DIAS_TRABAJADOS > 30 Then
                    DIAS_TRABAJADOS = 30
                End If

                ' Unit 3 reports days only.
                HORAS_TRABAJADAS = 0
            End If

            Dim SICOSS_CODIGO_ZONA As Short
            ' A null zone becomes 0, the same value the zone check treats as missing, so a null
            ' and a stored 0 fail the same way. CODIGO_ZONA is written from this variable in both
            ' cases.
            If DR_LEGAJO("SICOSS_CODIGO_ZONA") IsNot DBNull.Value Then
                SICOSS_CODIGO_ZONA = DR_LEGAJO("SICOSS_CODIGO_ZONA")
            Else
                SICOSS_CODIGO_ZONA = 0
            End If

            'validaciones 
            If ExcluirLegajoConErroresToolStripMenuItem.Checked = True Then
                ' Every failing check is collected, one line each, so the listing shows all
                ' problems at once. A failure marks the row invalid, but the row is still added.
                If CUIL = "" Then
                    ' VB string comparison treats Nothing as equal to "", so a CUIL lookup that
                    ' returns Nothing also fails this test.
                    DESCRIPCION_ERROR.Append("No tiene CUIL." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                ' Example: a type 14 payment of 60000 whose concepts carry CANTIDAD 0 fails this
                ' check. So does a summed CANTIDAD of 0.4, because the Integer conversion rounds
                ' it to 0.
                If REMUNERACION_TIPO(14) <> 0 And CANTIDAD_DIAS_VACACIONES_CONCEPTOS = 0 Then
                    DESCRIPCION_ERROR.Append("Debe indicar la cantidad de días de vacaciones pagadas en el campo CANTIDAD de cada concepto de pago de Vacaciones." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                ' CANTIDAD_DIAS_SAC_CONCEPTOS was set with CInt, so a summed CANTIDAD of 0.5
                ' becomes 0 under round-half-to-even. It then fails this check just like a missing
                ' quantity.
                If REMUNERACION_TIPO(11) <> 0 And CANTIDAD_DIAS_SAC_CONCEPTOS = 0 Then
                    DESCRIPCION_ERROR.Append("Debe indicar la cantidad de días de SAC pagados en el campo CANTIDAD de cada concepto de pago de SAC." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                If SICOSS_CODIGO_ZONA = 0 Then
                    DESCRIPCION_ERROR.Append("No estableció el código de zona." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                ' These DBNull tests use the same columns as the guards that fill the row below.
                ' There a null only leaves the output column unset; here it also marks the row
                ' invalid.
                If DR_LEGAJO("SICOSS_CODIGO_SITUACION") Is DBNull.Value Then
                    DESCRIPCION_ERROR.Append("Código de situación inválido." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                If DR_LEGAJO("SICOSS_CODIGO_CONDICION") Is DBNull.Value Then
                    DESCRIPCION_ERROR.Append("Código de condición inválido." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                If DR_LEGAJO("SICOSS_CODIGO_ACTIVIDAD") Is DBNull.Value Then
                    DESCRIPCION_ERROR.Append("Código de actividad inválido." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                If DR_LEGAJO("SICOSS_CODIGO_SINIESTRADO") Is DBNull.Value Then
                    DESCRIPCION_ERROR.Append("Código de siniestrado." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                If DR_LEGAJO("SICOSS_PORC_APORTE_ADICIONAL_SS") Is DBNull.Value Then
                    DESCRIPCION_ERROR.Append("Código de aporte adicional." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                If DR_LEGAJO("SICOSS_CODIGO_CONTRATACION") Is DBNull.Value Then
                    DESCRIPCION_ERROR.Append("Código de contratación." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                ' DBNull.ToString returns an empty string, so this test catches both a null and an
                ' empty code.
                If DR_LEGAJO("SICOSS_CODIGO_OS").ToString = "" Then
                    DESCRIPCION_ERROR.Append("Código de obra social inválido." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                ' Payment method and date are demanded only when a receipt exists for the active
                ' settlement.
                If EXISTE_RECIBO = True AndAlso SICOSS_FORMA_PAGO_ACTUAL = 0 Then
                    DESCRIPCION_ERROR.Append("No estableció la forma de pago en el legajo." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                ' The comparison is against the New DateTime marker, left when no list, receipt or
                ' settlement date supplied a date.
                If EXISTE_RECIBO = True AndAlso FECHA_PAGO_ACTUAL = New DateTime Then
                    DESCRIPCION_ERROR.Append("No estableció la fecha de pago en el recibo." & vbCrLf)
                    LEGAJO_VALIDO = False
                End If

                ' The CBU check applies to method 3 whether or not a receipt exists.
                If SICOSS_FORMA_PAGO_ACTUAL = 3 Then
                    ' Only a null CBU fails. An empty string stored in CR_CBU passes this check
                    ' and is later written as that empty string.
                    If DR_LEGAJO("CR_CBU") Is DBNull.Value Then
                        DESCRIPCION_ERROR.Append("La forma de pago está establecida como acreditación pero la CBU no fue informada." & vbCrLf)
                        LEGAJO_VALIDO = False
                    End If
                End If
            End If

            ' Each of these Decimals is set to its query's sum or to 0, and all of them feed
            ' REMUNERACION_ESPERADA_9. All except OTROS_DESCONTADOS_NO_RETENIDOS_929 are also
            ' written to the row.
            Dim REMUNERATIVOS_929 As Decimal
            Dim DESCUENTOS_929 As Decimal
            Dim SAC_929 As Decimal
            Dim NO_REMUNERATIVOS_929 As Decimal
            Dim REDONDEO_929 As Decimal
            Dim NO_IMPONIBLE_INDEMNIZACIONES_929 As Decimal
            Dim TIPO_SICOSS_OTROS_NO_IMPONIBLES_929 As Decimal
            Dim OTROS_DESCONTADOS_NO_RETENIDOS_929 As Decimal
            Dim REMUNERACION_ESPERADA_9 As Decimal

            ' These five sums are plain SUM(MONTO) per concept TIPO, without sign; the signs are
            ' applied in the REMUNERACION_ESPERADA_9 formula. They read the concept rows directly,
            ' without joining the receipt header.
            Dim STR_REMUNERATIVOS As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND " &
            "SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.Remunerativo

            ' Includes concept rows of every settlement of the month up to the active one,
            ' filtered on the concept rows' own LIQUIDACION column.
            Using sqlCmd As New SqlCommand(STR_REMUNERATIVOS, sqlConn)
                Dim DR_REMUNERATIVOS As SqlClient.SqlDataReader

                DR_REMUNERATIVOS = sqlCmd.ExecuteReader

                If DR_REMUNERATIVOS.Read Then
                    If DR_REMUNERATIVOS(0) IsNot DBNull.Value Then
                        ' Example: remunerative concepts of 60000 in settlement 1 and 40000 in
                        ' settlement 2 give 100000 when settlement 2 is active.
                        REMUNERATIVOS_929 = DR_REMUNERATIVOS(0)
                    Else
                        REMUNERATIVOS_929 = 0
                    End If
                Else
                    REMUNERATIVOS_929 = 0
                End If

                DR_REMUNERATIVOS.Close()
            End Using

            ' Discounts are summed as positive amounts here. The subtraction happens in the
            ' REMUNERACION_ESPERADA_9 formula.
            Dim STR_DESCUENTOS As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND " &
            "SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.Descuento

            Using sqlCmd As New SqlCommand(STR_DESCUENTOS, sqlConn)

                Dim DR_DESCUENTOS As SqlClient.SqlDataReader

                DR_DESCUENTOS = sqlCmd.ExecuteReader

                If DR_DESCUENTOS.Read Then
                    If DR_DESCUENTOS(0) IsNot DBNull.Value Then
                        DESCUENTOS_929 = DR_DESCUENTOS(0)
                    Else
                        DESCUENTOS_929 = 0
                    End If
                Else
                    DESCUENTOS_929 = 0
                End If

                DR_DESCUENTOS.Close()
            End Using

            ' SAC-type concepts, added in the formula.
            Dim STR_SAC As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND " &
            "SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.SAC

            Using sqlCmd As New SqlCommand(STR_SAC, sqlConn)
                Dim DR_SAC As SqlClient.SqlDataReader

                DR_SAC = sqlCmd.ExecuteReader

                If DR_SAC.Read Then
                    If DR_SAC(0) IsNot DBNull.Value Then
                        SAC_929 = DR_SAC(0)
                    Else
                        SAC_929 = 0
                    End If
                Else
                    SAC_929 = 0
                End If

                DR_SAC.Close()
            End Using

            ' NoRemunerativo concepts, added in the formula.
            Dim STR_NO_REMUNERATIVOS As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND " &
            "SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.NoRemunerativo

            Using sqlCmd As New SqlCommand(STR_NO_REMUNERATIVOS, sqlConn)
                Dim DR_NO_REMUNERATIVOS As SqlClient.SqlDataReader

                DR_NO_REMUNERATIVOS = sqlCmd.ExecuteReader

                If DR_NO_REMUNERATIVOS.Read Then
                    If DR_NO_REMUNERATIVOS(0) IsNot DBNull.Value Then
                        NO_REMUNERATIVOS_929 = DR_NO_REMUNERATIVOS(0)
                    Else
                        NO_REMUNERATIVOS_929 = 0
                    End If
                Else
                    NO_REMUNERATIVOS_929 = 0
                End If

                DR_NO_REMUNERATIVOS.Close()
            End Using

            ' REDONDEO concepts are summed with their stored sign, so a negative rounding amount
            ' lowers the expected total.
            Dim STR_REDONDEO As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND " &
            "SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.REDONDEO

            Using sqlCmd As New SqlCommand(STR_REDONDEO, sqlConn)
                Dim DR_REDONDEO As SqlClient.SqlDataReader

                DR_REDONDEO = sqlCmd.ExecuteReader

                If DR_REDONDEO.Read Then
                    If DR_REDONDEO(0) IsNot DBNull.Value Then
                        REDONDEO_929 = DR_REDONDEO(0)
                    Else
                        REDONDEO_929 = 0
                    End If
                Else
                    REDONDEO_929 = 0
                End If

                DR_REDONDEO.Close()
            End Using

            ' Takes type 22 concepts of the five listed TIPOs, signed, and only for employees with
            ' SICOSS_OMITIR_931 = 0.
            Dim SQL_TIPO_SICOSS_OTROS As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & SJ_TiposConceptoENUM.Descuento & " THEN MONTO ELSE -1 * MONTO END) " &
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
            "SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND " &
            "SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 0 AND " &
            "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 22 &
            " AND (SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.Remunerativo &
            " OR SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.Descuento &
            " OR SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.SAC &
            " OR SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.NoRemunerativo &
            " OR SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.REDONDEO & ")"

            Using sqlCmd As New SqlCommand(SQL_TIPO_SICOSS_OTROS, sqlConn)
                Dim DR As SqlClient.SqlDataReader

                DR = sqlCmd.ExecuteReader

                If DR.Read Then
                    If DR(0) IsNot DBNull.Value Then
                        ' The type 22 total is stored in NO_IMPONIBLE_INDEMNIZACIONES_929 and
                        ' written to NO_IMPONIBLE_INDEMNIZACIONES.
                        NO_IMPONIBLE_INDEMNIZACIONES_929 = DR(0)
                    Else
                        NO_IMPONIBLE_INDEMNIZACIONES_929 = 0
                    End If
                Else
                    NO_IMPONIBLE_INDEMNIZACIONES_929 = 0
                End If

                DR.Close()
            End Using

            ' For employees with SICOSS_OMITIR_931 = 1, every concept of the five listed TIPOs is
            ' taken, whatever its TIPO_SICOSS.
            Dim SQL_TIPO_SICOSS_OTROS_DESCONTADOS_NO_RETENIDOS As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & SJ_TiposConceptoENUM.Descuento & " THEN MONTO ELSE -1 * MONTO END) " &
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
            "SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND " &
            "SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 1 AND " &
                "(SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.Remunerativo &
                " OR SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.Descuento &
                " OR SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.SAC &
                " OR SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.NoRemunerativo &
                " OR SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.REDONDEO & ")"

            Using sqlCmd As New SqlCommand(SQL_TIPO_SICOSS_OTROS_DESCONTADOS_NO_RETENIDOS, sqlConn)
                Dim DR As SqlClient.SqlDataReader

                DR = sqlCmd.ExecuteReader

                If DR.Read Then
                    If DR(0) IsNot DBNull.Value Then
                        ' Stored in OTROS_DESCONTADOS_NO_RETENIDOS_929, which enters the
                        ' expected-pay formula but has no column of its own in the row.
                        OTROS_DESCONTADOS_NO_RETENIDOS_929 = DR(0)
                    Else
                        OTROS_DESCONTADOS_NO_RETENIDOS_929 = 0
                    End If
                Else
                    OTROS_DESCONTADOS_NO_RETENIDOS_929 = 0
                End If

                DR.Close()
            End Using

            ' Same shape as the type 22 query with TIPO_SICOSS 23, and it also requires
            ' SICOSS_OMITIR_931 = 0.
            Dim SQL_TIPO_SICOSS_OTROS_DESCONTADOS_ANTERIORES_AL_2005_NO_RETENIDOS As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & SJ_TiposConceptoENUM.Descuento & " THEN MONTO ELSE -1 * MONTO END) " &
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
            "SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND " &
            "SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 0 AND " &
            "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 23 &
            " AND (SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.Remunerativo &
            " OR SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.Descuento &
            " OR SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.SAC &
            " OR SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.NoRemunerativo &
            " OR SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TiposConceptoENUM.REDONDEO & ")"

            Using sqlCmd As New SqlCommand(SQL_TIPO_SICOSS_OTROS_DESCONTADOS_ANTERIORES_AL_2005_NO_RETENIDOS, sqlConn)
                Dim DR As SqlClient.SqlDataReader

                DR = sqlCmd.ExecuteReader

                If DR.Read Then
                    If DR(0) IsNot DBNull.Value Then
                        ' The type 23 total goes to TIPO_SICOSS_OTROS_NO_IMPONIBLES_929 and is
                        ' written to TIPO_SICOSS_OTROS_NO_IMPONIBLES.
                        TIPO_SICOSS_OTROS_NO_IMPONIBLES_929 = DR(0)
                    Else
                        TIPO_SICOSS_OTROS_NO_IMPONIBLES_929 = 0
                    End If
                Else
                    TIPO_SICOSS_OTROS_NO_IMPONIBLES_929 = 0
                End If

                DR.Close()
            End Using

            ' Expected net pay, rebuilt from the per-type sums: remunerative minus discounts, plus
            ' SAC, non-remunerative and rounding, less the three excluded amounts. Example: 100000
            ' − 17000 + 50000 + 5000 + 0.40, with nothing excluded, gives 138000.40. For an
            ' employee with SICOSS_OMITIR_931 = 1, OTROS_DESCONTADOS_NO_RETENIDOS_929 is the
            ' signed total of the same five types. When every receipt concept's TIPO matches its
            ' table TIPO, the two cancel and the result is 0. The type 22 and type 23 amounts are
            ' 0 for such an employee because their queries require SICOSS_OMITIR_931 = 0.
            REMUNERACION_ESPERADA_9 = REMUNERATIVOS_929 - DESCUENTOS_929 + SAC_929 + NO_REMUNERATIVOS_929 + REDONDEO_929 -
            NO_IMPONIBLE_INDEMNIZACIONES_929 - OTROS_DESCONTADOS_NO_RETENIDOS_929 - TIPO_SICOSS_OTROS_NO_IMPONIBLES_929

            ' NewPADRONRow creates a detached row with dtPADRON's schema. It joins the table only
            ' at AddPADRONRow, so an exception before then leaves dtPADRON without a row for this
            ' employee.
            Dim PADRONrow27 As DataSetSM_Listados_libro_sueldos_digital.PADRONRow
            PADRONrow27 = dtPADRON.NewPADRONRow
            PADRONrow27.LEGAJO = legajo
            ' ToString turns a null CUIL, name or locality into an empty string instead of leaving
            ' the column null.
            PADRONrow27.CUIL = DR_LEGAJO("cuil").ToString
            PADRONrow27.NOMBRE = DR_LEGAJO("nombre").ToString
            PADRONrow27.LOCALIDAD = DR_LEGAJO("sicoss_localidad").ToString
            PADRONrow27.CONYUGE = SOY_CONYUGE
            ' CONYUGE gets the yes/no flag and CANTIDAD_HIJOS the count, both from the family rows
            ' read above.
            PADRONrow27.CANTIDAD_HIJOS = CANTIDAD_HIJOS

            ' The principal status from the history is written, but only when the employee
            ' record's own SICOSS_CODIGO_SITUACION is set. The record's code acts only as a gate
            ' and is not copied.
            If Not DR_LEGAJO("SICOSS_CODIGO_SITUACION") Is DBNull.Value Then
                PADRONrow27.CODIGO_SITUACION = SITUACION_REVISTA_PRINCIPAL
            End If

            If Not DR_LEGAJO("SICOSS_CODIGO_CONDICION") Is DBNull.Value Then
                ' Each optional code is copied only when present. A null leaves that column
                ' unassigned in the new row.
                PADRONrow27.CODIGO_CONDICION = DR_LEGAJO("SICOSS_CODIGO_CONDICION")
            End If

            If Not DR_LEGAJO("SICOSS_CODIGO_ACTIVIDAD") Is DBNull.Value Then
                PADRONrow27.CODIGO_ACTIVIDAD = DR_LEGAJO("SICOSS_CODIGO_ACTIVIDAD")
            End If

            If Not DR_LEGAJO("SICOSS_CODIGO_SINIESTRADO") Is DBNull.Value Then
                PADRONrow27.CODIGO_SINIESTRADO = DR_LEGAJO("SICOSS_CODIGO_SINIESTRADO")
            End If

            ' Always written, as 0 when the record has no zone.
            PADRONrow27.CODIGO_ZONA = SICOSS_CODIGO_ZONA

            If Not DR_LEGAJO("SICOSS_PORC_APORTE_ADICIONAL_SS") Is DBNull.Value Then
                PADRONrow27.PORCENTAJE_APORTE_ADICIONAL_SS = DR_LEGAJO("SICOSS_PORC_APORTE_ADICIONAL_SS")
            End If

            If Not DR_LEGAJO("SICOSS_CODIGO_CONTRATACION") Is DBNull.Value Then
                PADRONrow27.CODIGO_CONTRATACION = DR_LEGAJO("SICOSS_CODIGO_CONTRATACION")
            End If

            If Not DR_LEGAJO("SICOSS_CODIGO_OS").ToString = "" Then
                ' Written as text, matching the empty-string test the check uses.
                PADRONrow27.CODIGO_OBRA_SOCIAL = DR_LEGAJO("SICOSS_CODIGO_OS").ToString
            End If

            If Not DR_LEGAJO("SICOSS_CORRESPONDE_REDUCCION") Is DBNull.Value Then
                PADRONrow27.CORRESPONDE_REDUCCION = DR_LEGAJO("SICOSS_CORRESPONDE_REDUCCION")
            End If

            If Not DR_LEGAJO("SICOSS_TRABAJADOR_CONVENCIONADO") Is DBNull.Value Then
                PADRONrow27.TRABAJADOR_CONVENCIONADO = DR_LEGAJO("SICOSS_TRABAJADOR_CONVENCIONADO")
            End If

            ' Unlike the neighbouring fields, TIPO_EMPLEADOR is not read from DR_LEGAJO. The row
            ' gets whatever value it holds at the time of the call.
            PADRONrow27.TIPO_EMPLEADOR = TIPO_EMPLEADOR

            ' ADHERENTES_OS, SICOSS_PORC_TD, SICOSS_SCVO and sicoss_omitir_931 are assigned
            ' without a null test, so the employee record is expected to hold a value in each.
            PADRONrow27.ADHERENTES_OS = DR_LEGAJO("ADHERENTES_OS")
            ' Slots run from oldest to newest. With a single status, only slot 1 carries a real
            ' code.
            PADRONrow27.CODIGO_SITUACION_REVISTA1 = SICOSS_SITUACION_REVISTA(1)
            PADRONrow27.DIA_SITUACION_REVISTA1 = SICOSS_DIA_REVISTA(1)
            PADRONrow27.CODIGO_SITUACION_REVISTA2 = SICOSS_SITUACION_REVISTA(2)
            PADRONrow27.DIA_SITUACION_REVISTA2 = SICOSS_DIA_REVISTA(2)
            PADRONrow27.CODIGO_SITUACION_REVISTA3 = SICOSS_SITUACION_REVISTA(3)
            PADRONrow27.DIA_SITUACION_REVISTA3 = SICOSS_DIA_REVISTA(3)

            ' Under unit 1, DIAS_TRABAJADOS equals DIAS_TOPES, but CANTIDAD_DIAS_TOPES below
            ' writes 30 as 0. The two columns can therefore differ for the same employee.
            PADRONrow27.DIAS_TRABAJADOS = DIAS_TRABAJADOS
            PADRONrow27.HORAS_TRABAJADAS_MES = HORAS_TRABAJADAS

            PADRONrow27.CANTIDAD_HORAS_EXTRAS = CANTIDAD_HORAS_EXTRAS

            PADRONrow27.PORCENTAJE_TAREA_DIFERENCIAL = DR_LEGAJO("SICOSS_PORC_TD")
            PADRONrow27.SCVO = DR_LEGAJO("SICOSS_SCVO")

            ' Columns REMUNERACION_TIPO1 to REMUNERACION_TIPO32 must exist. The type 0 bucket is
            ' not written.
            For i = 1 To 32
                ' The column name is built from the index; for example, i = 15 writes
                ' REMUNERACION_TIPO15. A renamed column therefore fails only at run time, here.
                PADRONrow27.Item("REMUNERACION_TIPO" & i) = REMUNERACION_TIPO(i)
            Next

            PADRONrow27.REMUNERACION_TOTAL = REMUNERACION_TOTAL
            For i = 1 To 9
                ' Only bases 1 to 9 are copied, as REMUNERACION1 to REMUNERACION9.
                PADRONrow27.Item("REMUNERACION" & i) = REMUNERACION(i)
            Next

            ' These come from the type buckets, which have no cap and no base flag. They include
            ' every type 15 and type 16 concept; for example, 8000 fixed plus 2000 variable gives
            ' LRT_TOTAL_PAGADO 10000.
            PADRONrow27.LRT_FIJO_PAGADO = REMUNERACION_TIPO(15)
            PADRONrow27.LRT_VARIABLE_PAGADO = REMUNERACION_TIPO(16)
            PADRONrow27.LRT_TOTAL_PAGADO = REMUNERACION_TIPO(15) + REMUNERACION_TIPO(16)

            ' SCVO_PAGADO is the type 21 bucket, separate from SCVO, which is copied from the
            ' employee record.
            PADRONrow27.SCVO_PAGADO = REMUNERACION_TIPO(21)

            ' OMITIR931 copies the flag the type 22, type 23 and all-types queries filter on. With
            ' 0, the type 22 and type 23 sums can be non-zero; with 1, only
            ' OTROS_DESCONTADOS_NO_RETENIDOS_929 can.
            PADRONrow27.OMITIR931 = DR_LEGAJO("sicoss_omitir_931")

            PADRONrow27.REMUNERATIVOS = REMUNERATIVOS_929
            PADRONrow27.DESCUENTO = DESCUENTOS_929
            PADRONrow27.SAC = SAC_929
            PADRONrow27.NO_REMUNERATIVOS = NO_REMUNERATIVOS_929
            PADRONrow27.REDONDEO = REDONDEO_929
            PADRONrow27.NO_IMPONIBLE_INDEMNIZACIONES = NO_IMPONIBLE_INDEMNIZACIONES_929
            PADRONrow27.TIPO_SICOSS_OTROS_NO_IMPONIBLES = TIPO_SICOSS_OTROS_NO_IMPONIBLES_929
            PADRONrow27.REMUNERACION_ESPERADA_9 = REMUNERACION_ESPERADA_9

            ' RENGLON is set to 0 for every row this method adds.
            PADRONrow27.RENGLON = 0

            ' The area description is cut to at most 50 characters.
            PADRONrow27.DEPENDENCIA = Strings.Left(oSJ_TABLA_AREAS.SELECT_DESCRIPCION(oSJ_TABLA_LEGAJOS.SELECT_CODIGO_AREA(legajo)), 50)

            PADRONrow27.FECHA_INGRESO = FECHA_INGRESO

            If FECHA_EGRESO <> New DateTime Then
                PADRONrow27.FECHA_EGRESO = FECHA_EGRESO
            Else
                ' An employee without an exit date gets a null FECHA_EGRESO rather than the marker
                ' date.
                PADRONrow27.FECHA_EGRESO = DBNull.Value
            End If

            ' A full DIAS_TOPES of 30 is written as 0; any other count is written as is.
            If DIAS_TOPES = 30 Then
                PADRONrow27.CANTIDAD_DIAS_TOPES = 0
            Else
                ' Example: an employee who worked 17 days of the month gets 17 here.
                PADRONrow27.CANTIDAD_DIAS_TOPES = DIAS_TOPES
            End If

            PADRONrow27.EXISTE_RECIBO = EXISTE_RECIBO
            PADRONrow27.FORMA_PAGO = SICOSS_FORMA_PAGO_ACTUAL
            ' May hold the New DateTime marker when no date was found. Unlike FECHA_EGRESO, it is
            ' not converted to null.
            PADRONrow27.FECHA_PAGO = FECHA_PAGO_ACTUAL

            ' The CBU is written only for method 3, the method the checks tie to a CBU. Otherwise
            ' the field holds 22 spaces.
            If SICOSS_FORMA_PAGO_ACTUAL = 3 Then
                If Not DR_LEGAJO("CR_CBU") Is DBNull.Value Then
                    ' The stored CBU text is copied as it is, with no padding to 22 characters.
                    PADRONrow27.CBU = DR_LEGAJO("CR_CBU").ToString
                Else
                    PADRONrow27.CBU = Space(22)
                End If
            Else
                PADRONrow27.CBU = Space(22)
            End If

            PADRONrow27.VALIDO = LEGAJO_VALIDO
            PADRONrow27.DESCRIPCION_ERROR = DESCRIPCION_ERROR.ToString

            ' Adds the one row for this employee. The only early return, for a missing status
            ' history, comes before this point, so each call adds at most one PADRON row.
            dtPADRON.AddPADRONRow(PADRONrow27)

        End Using
    End Sub

End Class
