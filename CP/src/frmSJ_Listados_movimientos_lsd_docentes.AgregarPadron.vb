' Builds one PADRON row per call for a legajo in the active year, month and liquidation, by
' reading the legajo record and adding up receipt concepts from SQL Server. PROCESO_ADD opens one
' connection and keeps the legajo reader open until the end while it runs a long series of
' aggregate queries, so the connection must allow several open result sets at once. Most amounts
' are summed by CUIL across every liquidation of the month up to the active one, with discount
' concepts negated wherever a CASE is used. Caps from oPARAMETROS are widened by paid vacation and
' SAC days and then applied per remuneration line. Payment form and date are taken from payment
' lists, the receipt or the liquidation, the situation history is folded into up to three dated
' slots, optional validation collects error texts, and the finished row is appended to dtPADRON.
Imports GalteMex
Imports GalteMex.mSJ_LIQUIDACIONES
Imports GalteMex.mTIPOS
Imports GalteMex.mSJ_TIPOS
Imports GalteMex.mSJ_LIQUIDACIONES_LISTAS_PAGO
Imports GalteMex.mSJ_TABLA_LEGAJOS

Partial Public Class frmSJ_Listados_movimientos_lsd_docentes

    ''' <summary>
    ''' Builds and appends one PADRON row for the given legajo in the period set by
    ''' SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO and SJ_LIQUIDACION_ACTIVADO within REGISTRO_CUIT. Those
    ''' shared values, oPARAMETROS, TIPO_EMPLEADOR and dtPADRON must be ready before the call.
    ''' Nothing checks whether a row for the same legajo already exists, so calling it twice for one
    ''' legajo adds two rows. Most amounts are gathered by the CUIL read from the legajo, so every
    ''' legajo sharing that CUIL in the same CUIT adds to the figures of this row.
    ''' </summary>
    Private Sub PROCESO_ADD(ByVal legajo As Long, ByVal recibo As Boolean)

        'VALORES MAXIMOS POR RENGLON
        'SE TOMA UN MES DE 30 DIAS
        Dim tope(11) As Decimal
        For i = 1 To 11
            If oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) <> Decimal.MinValue Then
                tope(i) = oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i)
            Else
                tope(i) = Decimal.MaxValue
            End If
        Next

        ' NewLOGRow creates a row with the LOG table schema but does not attach it to dtLog; only
        ' LEGAJO and NOMBRE are filled here.
        Dim Row_LOG As DataSetSM_Listados_libro_sueldos_digital.LOGRow
        Row_LOG = dtLog.NewLOGRow
        Row_LOG.LEGAJO = legajo
        Row_LOG.NOMBRE = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)


        ' Holds the single legajo record for the whole method. It is opened early and its columns
        ' are read again near the end for validation and for the PADRON row, so it must stay open
        ' while the other commands run on the same connection.
        Dim READER As SqlClient.SqlDataReader

        Dim CUIL As String
        ' Signed sum of the concepts flagged SICOSS_TIPOREMT = 1 across the CUIL's receipts of the
        ' month; it stays zero when there are none.
        Dim REMUNERACION_TOTAL As Decimal = 0
        Dim REMUNERACION(11) As Decimal
        For i = 0 To 11
            REMUNERACION(i) = 0
        Next
        ' Indexed directly by TIPO_SICOSS (0 to 32). Each slot gets the signed total of that type,
        ' and slots 1 to 32 are copied to REMUNERACION_TIPO1 through REMUNERACION_TIPO32 on the
        ' row.
        Dim REMUNERACION_TIPOS(32) As Decimal
        For i = 0 To 32
            REMUNERACION_TIPOS(i) = 0
        Next
        Dim PADRON_REMUNERACION_1 As Decimal() = New Decimal(11) {}
        Dim PADRON_REMUNERACION_2 As Decimal() = New Decimal(11) {}
        Dim PADRON_REMUNERACION_3 As Decimal() = New Decimal(11) {}
        Dim PADRON_REMUNERACION_4 As Decimal() = New Decimal(11) {}
        For i = 1 To 11
            PADRON_REMUNERACION_1(i) = 0
            PADRON_REMUNERACION_2(i) = 0
            PADRON_REMUNERACION_3(i) = 0
            PADRON_REMUNERACION_4(i) = 0
        Next

        ' Three situation slots, with index 0 unused, start as code "01" and day "00". After the
        ' history walk they run in date order, with slot 1 holding the earliest situation in force
        ' during the month.
        Dim PADRON_CODIGO_SITUACION_REVISTA As String() = New String(3) {}
        Dim PADRON_DIA_SITUACION_REVISTA As String() = New String(3) {}
        ' Counts how many slots the history walk filled (1 to 3); it picks the slot that becomes
        ' the cut-off situation.
        Dim CONTADOR_SITUACION_REVISTA As Integer = 0
        For i = 1 To 3
            PADRON_CODIGO_SITUACION_REVISTA(i) = "01"
            PADRON_DIA_SITUACION_REVISTA(i) = "00"
        Next

        ' _3 holds paid vacation days and _2 holds paid SAC days; both widen the caps. _1 holds
        ' the count from TIPO_SICOSS 12 concepts and is written to CANTIDAD_HORAS_EXTRAS.
        Dim VACACIONES_CANTIDAD_2 As Decimal = 0
        Dim VACACIONES_CANTIDAD_3 As Integer = 0
        Dim VACACIONES_CANTIDAD_1 As Short = 0

        ' Set according to the time unit of the convenio: one of the two is filled and the other
        ' stays 0. Both stay 0 for a unit other than 1, 2 or 3.
        Dim DIAS_TRABAJADOS_DIAS As Decimal
        Dim DIAS_TRABAJADOS_HORAS As Decimal

        ' This value is replaced at once by the CUIL column of the legajo record read below, and
        ' that column is the one every CUIL-keyed query uses.
        CUIL = oSJ_TABLA_LEGAJOS.SELECT_CUIL(legajo)

        ' Every command created in this method shares this connection while READER is still open,
        ' which SqlClient allows only when the connection string enables multiple active result
        ' sets. Disposing the connection at the end also ends READER.
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()

            ' The equality on LEGAJO already selects one legajo; TOP 1 with the ORDER BY only
            ' guarantees a single row.
            Dim SQL As String = "SELECT TOP 1 * 
            FROM SJ_TABLA_LEGAJOS 
            WHERE 
            REGISTRO_CUIT = @REGISTRO_CUIT AND 
            LEGAJO = @LEGAJO
            ORDER BY LEGAJO DESC"
            Using CMD As New SqlClient.SqlCommand(SQL, CN)
                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                ' The reader outlives the Using block. Disposing the command does not close a
                ' reader it produced, so READER stays usable until the connection is disposed.
                READER = CMD.ExecuteReader
                ' The result of Read is not checked, so the legajo must exist for REGISTRO_CUIT.
                ' With no row, the first column access below raises an exception.
                READER.Read()
            End Using
            CUIL = READER("CUIL").ToString
            ' Assigned without a DBNull check, so every legajo processed here needs an ingreso
            ' date.
            Dim LEGAJO_FECHA_INGRESO As Date = READER("FECHA_INGRESO")
            Dim LEGAJO_FECHA_EGRESO As Date
            ' A missing egreso date is stored as Nothing, which for Date is Date.MinValue. The
            ' row-building step tests for that value and writes DBNull instead.
            If READER("FECHA_EGRESO") IsNot DBNull.Value Then
                LEGAJO_FECHA_EGRESO = READER("FECHA_EGRESO")
            Else
                LEGAJO_FECHA_EGRESO = Nothing
            End If

            ' Its result gives the worked days when the convenio counts by days (unit 1). It also
            ' feeds CANTIDAD_DIAS_TOPES, which is 0 for a full 30-day month.
            Dim DIAS_TRABAJADOS_MES_30 As Integer = mSJ_FUNCIONES_LEGAJOS.DiasTrabajadosMes30(legajo, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO)

            Dim LEGAJO_FORMA_PAGO As SJ_TiposSicossFormaPagoENUM
            ' A null payment form becomes 0. The validation step reports that as missing when the
            ' legajo has a receipt in the active liquidation.
            If READER("SICOSS_FORMA_PAGO") IsNot DBNull.Value Then
                LEGAJO_FORMA_PAGO = READER("SICOSS_FORMA_PAGO")
            Else
                LEGAJO_FORMA_PAGO = 0
            End If

            ' Looks only at the active liquidation and at this legajo (not the CUIL) to learn
            ' whether a receipt exists and to read its payment date.
            SQL = "SELECT * 
            FROM SJ_LIQUIDACIONES_RECIBOS 
            WHERE 
            SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
            SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO  AND 
            SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND
            SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND 
            SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO"
            Dim RECIBO_FECHA_PAGO As Date
            Dim RECIBO_FORMA_PAGO As SJ_TiposSicossFormaPagoENUM
            ' Stays False when no receipt row is found. The two payment checks in the validation
            ' step run only when it is True.
            Dim EXISTE_RECIBO As Boolean
            Using CMD As New SqlClient.SqlCommand(SQL, CN)
                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                CMD.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                CMD.Parameters.AddWithValue("@LIQUIDACION", SJ_LIQUIDACION_ACTIVADO)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim READER_RECIBO As SqlClient.SqlDataReader = CMD.ExecuteReader
                If READER_RECIBO.Read Then
                    EXISTE_RECIBO = True
                    ' The receipt's payment date is read only when its payment form is set;
                    ' otherwise the date is left as Nothing. A receipt with a date but no form
                    ' therefore behaves as if it had no date.
                    If READER_RECIBO("SICOSS_FORMA_PAGO") IsNot DBNull.Value Then
                        RECIBO_FORMA_PAGO = READER_RECIBO("SICOSS_FORMA_PAGO")
                        If READER_RECIBO("FECHA_PAGO") IsNot DBNull.Value Then
                            RECIBO_FECHA_PAGO = READER_RECIBO("FECHA_PAGO")
                        Else
                            RECIBO_FECHA_PAGO = Nothing
                        End If
                    Else
                        RECIBO_FECHA_PAGO = Nothing
                    End If
                Else
                    RECIBO_FECHA_PAGO = Nothing
                End If
                READER_RECIBO.Close()
            End Using

            ' Finds the highest payment-list number that includes this legajo in the active
            ' liquidation. MAX returns one row even when no list matches, and that row carries
            ' NULL.
            SQL = "
            SELECT MAX(SJ_LIQUIDACIONES_LISTAS_PAGO.NUMERO) 
            FROM SJ_LIQUIDACIONES_LISTAS_PAGO
            INNER JOIN SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE ON SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.ANIO = SJ_LIQUIDACIONES_LISTAS_PAGO.ANIO AND SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.MES = SJ_LIQUIDACIONES_LISTAS_PAGO.MES AND SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LIQUIDACION = SJ_LIQUIDACIONES_LISTAS_PAGO.LIQUIDACION AND SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.NUMERO = SJ_LIQUIDACIONES_LISTAS_PAGO.NUMERO
            WHERE 
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.REGISTRO_CUIT = @REGISTRO_CUIT AND
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.ANIO = @ANIO  AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.MES = @MES AND
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LIQUIDACION = @LIQUIDACION AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LEGAJO = @LEGAJO"
            Dim LISTA_PAGO_NUMERO As Short
            Using CMD As New SqlClient.SqlCommand(SQL, CN)
                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                CMD.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                CMD.Parameters.AddWithValue("@LIQUIDACION", SJ_LIQUIDACION_ACTIVADO)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim READER_2 As SqlClient.SqlDataReader
                READER_2 = CMD.ExecuteReader
                If READER_2.Read Then
                    ' Short.MinValue marks "on no payment list". The two checks below use it to
                    ' fall back to the receipt or to the liquidation.
                    If READER_2(0) IsNot DBNull.Value Then
                        LISTA_PAGO_NUMERO = READER_2(0)
                    Else
                        LISTA_PAGO_NUMERO = Short.MinValue
                    End If
                End If
                READER_2.Close()
            End Using

            Dim LISTA_PAGO_FECHA_PAGO As Date
            Dim LISTA_PAGO_FORMA_PAGO As SJ_TiposSicossFormaPagoENUM
            ' Date and form come from the chosen payment list. Without a list the date stays
            ' Nothing, the form stays 0, and neither is read afterwards.
            If LISTA_PAGO_NUMERO <> Short.MinValue Then
                LISTA_PAGO_FECHA_PAGO = oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_FECHA_PAGO(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, LISTA_PAGO_NUMERO)
                LISTA_PAGO_FORMA_PAGO = oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_FORMA_PAGO(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, LISTA_PAGO_NUMERO)
            Else
                LISTA_PAGO_FECHA_PAGO = Nothing
            End If

            ' Payment form and date are chosen in this order: the payment list first, then the
            ' receipt's date with the legajo's form, then the liquidation's payment date with the
            ' legajo's form. For example, a legajo on no list whose receipt has no date gets
            ' oSJ_LIQUIDACIONES.FECHA_PAGO for the active liquidation and its own
            ' SICOSS_FORMA_PAGO. The form is narrowed to Byte here.
            Dim RECIBO_LISTA_FORMA_PAGO As Byte
            Dim RECIBO_LISTA_FECHA_PAGO As Date
            If LISTA_PAGO_NUMERO <> Short.MinValue Then
                RECIBO_LISTA_FORMA_PAGO = LISTA_PAGO_FORMA_PAGO
                RECIBO_LISTA_FECHA_PAGO = LISTA_PAGO_FECHA_PAGO
            Else
                ' Comparing with Nothing tests against Date.MinValue, the marker left when the
                ' receipt had no date or no payment form.
                If RECIBO_FECHA_PAGO <> Nothing Then
                    RECIBO_LISTA_FORMA_PAGO = LEGAJO_FORMA_PAGO
                    RECIBO_LISTA_FECHA_PAGO = RECIBO_FECHA_PAGO
                Else
                    RECIBO_LISTA_FORMA_PAGO = LEGAJO_FORMA_PAGO
                    RECIBO_LISTA_FECHA_PAGO = oSJ_LIQUIDACIONES.FECHA_PAGO(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
                End If
            End If

            'OBTENER EL IMPORTE TOTAL REMUNERATIVO DEL RECIBO
            Dim SQL_3 As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TiposRecibosConceptosEnum.tDescuento & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_REMUNERACION_TOTAL FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREMT = 1"
            ' The query above keeps concepts whose SICOSS_TIPOREMT is 1, from all receipts of the
            ' CUIL in the active month and CUIT with LIQUIDACION up to the active one, and negates
            ' discount concepts. For example, liquidation 1 with 1000 remunerative and liquidation
            ' 2 with 500 remunerative and 100 discount give 1400.
            Dim READER_3 As SqlClient.SqlDataReader
            Using CMD_3 As New SqlClient.SqlCommand(SQL_3, CN)
                CMD_3.Parameters.AddWithValue("@CUIL", CUIL)
                READER_3 = CMD_3.ExecuteReader
                If READER_3.Read Then
                    ' SUM over no rows yields NULL, which is treated as 0 here.
                    If Not IsDBNull(READER_3("suma_remuneracion_total")) Then
                        REMUNERACION_TOTAL = Convert.ToDecimal(READER_3("suma_remuneracion_total"))
                    Else
                        REMUNERACION_TOTAL = 0
                    End If
                Else
                    REMUNERACION_TOTAL = 0
                End If
                READER_3.Close()
            End Using

            'OBTENEMOS TODOS LOS TIPOS DE REMUNERACION EN PESOS DEL RECIBO
            SQL_3 = "SELECT SJ_TABLA_CONCEPTOS.TIPO_SICOSS, SUM(CASE WHEN SJ_TABLA_CONCEPTOS.TIPO <> " & TiposRecibosConceptosEnum.tDescuento & " THEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -1 * SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_TIPOREM FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL GROUP BY SJ_TABLA_CONCEPTOS.TIPO_SICOSS"
            ' Same receipt scope as the total above, grouped by TIPO_SICOSS, so each row carries
            ' one type and its signed total.
            Using CMD_3 As New SqlClient.SqlCommand(SQL_3, CN)
                CMD_3.Parameters.AddWithValue("@CUIL", CUIL)
                READER_3 = CMD_3.ExecuteReader
                Do While READER_3.Read
                    ' TIPO_SICOSS must be non-null and between 0 and 32. A null raises a cast
                    ' error and any other number falls outside REMUNERACION_TIPOS. GROUP BY yields
                    ' each type once, so the += adds to a zero slot.
                    REMUNERACION_TIPOS(CInt(READER_3("TIPO_SICOSS"))) += CDec(READER_3("SUMA_TIPOREM"))
                Loop
                READER_3.Close()
            End Using

            'OBTENER LA CANTIDAD DE DIAS DE VACACIONES PAGADOS
            'NOTA: ESTA MANO HECHO, ACEPTA LA POSIBILIDAD DE UN SOLO CONCEPTO DE PAGO DE VACACIONES POR RECIBO
            SQL_3 = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & TiposConceptosSICOSSEnum.tVacaciones
            ' Total quantity of the concepts whose TIPO_SICOSS equals the vacation enum value,
            ' over the same CUIL and liquidation scope. The CANTIDAD field carries the paid days.
            Using CMD_3 As New SqlClient.SqlCommand(SQL_3, CN)
                CMD_3.Parameters.AddWithValue("@CUIL", CUIL)
                READER_3 = CMD_3.ExecuteReader
                If READER_3.Read Then
                    If Not IsDBNull(READER_3("SUMA_CANTIDAD")) Then
                        ' The SUM is converted implicitly to Integer, which rounds half to even,
                        ' so 7.5 days become 8 and 6.5 days become 6.
                        VACACIONES_CANTIDAD_3 = READER_3("SUMA_CANTIDAD")
                        ' Only the configured caps 1 to 9 are widened, by one thirtieth of the
                        ' monthly cap per vacation day; caps 10 and 11 keep their base value. For
                        ' example, a cap of 300000 with 10 days becomes 300000 + 10000 * 10 =
                        ' 400000.
                        For i = 1 To 9
                            If oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) <> Decimal.MinValue Then
                                tope(i) += (oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) / 30) * VACACIONES_CANTIDAD_3
                            End If
                        Next
                    Else
                        VACACIONES_CANTIDAD_3 = 0
                    End If
                Else
                    VACACIONES_CANTIDAD_3 = 0
                End If
                READER_3.Close()
            End Using

            'OBTENER LA CANTIDAD DE DIAS DE SAC PAGADOS
            'NOTA: ESTA MANO HECHO, ACEPTA LA POSIBILIDAD DE UN SOLO CONCEPTO DE PAGO DE SAC POR RECIBO
            SQL_3 = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & TiposConceptosSICOSSEnum.tSAC
            ' Same quantity total for SAC-type concepts. When the sum is null or no row is read,
            ' VACACIONES_CANTIDAD_2 keeps its initial 0 and no cap changes.
            Using CMD_3 As New SqlClient.SqlCommand(SQL_3, CN)
                CMD_3.Parameters.AddWithValue("@CUIL", CUIL)
                READER_3 = CMD_3.ExecuteReader
                If READER_3.Read Then
                    If Not IsDBNull(READER_3("SUMA_CANTIDAD")) Then
                        VACACIONES_CANTIDAD_2 = CInt(READER_3("SUMA_CANTIDAD"))
                        ' Each configured cap 1 to 9 grows by one 360th of its monthly value per
                        ' SAC day. With a cap of 360000 and 180 days, 1000 * 180 = 180000 is
                        ' added, on top of any vacation widening.
                        For i = 1 To 9
                            If oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) <> Decimal.MinValue Then
                                tope(i) += (oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) / 360) * VACACIONES_CANTIDAD_2
                            End If
                        Next
                    End If
                End If
                READER_3.Close()
            End Using

            'OBTENER LA CANTIDAD DE DIAS TRABAJADOS
            SQL_3 = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 12
            Using CMD_3 As New SqlClient.SqlCommand(SQL_3, CN)
                CMD_3.Parameters.AddWithValue("@CUIL", CUIL)
                READER_3 = CMD_3.ExecuteReader
                Dim nRET As Double
                If READER_3.Read Then
                    If Not IsDBNull(READER_3("suma_cantidad")) Then
                        nRET = READER_3("suma_cantidad")
                    Else
                        nRET = 0
                    End If
                Else
                    nRET = 0
                End If
                ' A total above 1 goes through CShort, which rounds half to even, so 8.5 gives 8.
                ' Any other non-zero total, including fractions such as 0.5 and negative totals,
                ' becomes 1. A zero total stays 0.
                If nRET <> 0 Then
                    If nRET > 1 Then
                        VACACIONES_CANTIDAD_1 = CShort(nRET)
                    Else
                        VACACIONES_CANTIDAD_1 = 1
                    End If
                Else
                    VACACIONES_CANTIDAD_1 = 0
                End If
                READER_3.Close()
            End Using

            For div_padron = 1 To 11

                Dim SUMA_MONTO As Decimal
                If div_padron <> 10 Then

                    'REMUNERACION_1, 2, 3, 4 Y LUEGO 5, 6, ETC
                    SQL_3 = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TiposRecibosConceptosEnum.tDescuento & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & div_padron & " = 1 AND (SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 0 & " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 3 & " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 10 & " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 12 & " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 13 & " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 17 & " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 18 & " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 25 & " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 26 & " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 32 & " )"
                    ' The flag column name is built from the loop counter, so SJ_TABLA_CONCEPTOS
                    ' needs SICOSS_TIPOREM1 to SICOSS_TIPOREM9 and SICOSS_TIPOREM11. The signed
                    ' sum keeps concepts flagged for this line whose TIPO_SICOSS is 0, 3, 10, 12,
                    ' 13, 17, 18, 25, 26 or 32.
                    Using CMD_3 As New SqlClient.SqlCommand(SQL_3, CN)
                        CMD_3.Parameters.AddWithValue("@CUIL", CUIL)

                        READER_3 = CMD_3.ExecuteReader()
                        If READER_3.Read Then
                            If Not IsDBNull(READER_3("suma_monto")) Then
                                ' The null test uses the column name but the value is read by
                                ' ordinal; both point to the single SUMA_MONTO column.
                                SUMA_MONTO = READER_3(0)
                            Else
                                SUMA_MONTO = 0
                            End If
                        Else
                            SUMA_MONTO = 0
                        End If
                        READER_3.Close()
                    End Using

                    ' Partial total 1 for this line. It is always assigned, since each branch
                    ' above sets SUMA_MONTO.
                    PADRON_REMUNERACION_1(div_padron) = SUMA_MONTO

                    Dim SUMA_DESCUENTOS As Decimal
                    'descuentos_1, 2, 3, 4 Y LUEGO 5, 6, ETC
                    SQL_3 = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TiposRecibosConceptosEnum.tDescuento & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & div_padron & " = 1 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 11"
                    ' Partial total 2: the signed sum of this line's flagged concepts of
                    ' TIPO_SICOSS 11, the type that the validation step pairs with SAC days.
                    Using CMD_3 As New SqlClient.SqlCommand(SQL_3, CN)
                        CMD_3.Parameters.AddWithValue("@CUIL", CUIL)

                        READER_3 = CMD_3.ExecuteReader()
                        If READER_3.Read Then
                            If Not IsDBNull(READER_3("suma_monto")) Then
                                SUMA_DESCUENTOS = READER_3(0)
                            Else
                                SUMA_DESCUENTOS = 0
                            End If
                        Else
                            SUMA_DESCUENTOS = 0
                        End If
                        READER_3.Close()
                    End Using

                    PADRON_REMUNERACION_2(div_padron) = SUMA_DESCUENTOS
                    Dim SUMA_MONTO_2 As Decimal

                    SQL_3 = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD, SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TiposRecibosConceptosEnum.tDescuento & " THEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -1 * SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT And SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO And SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & div_padron & " = 1 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 14"
                    ' Partial total 3: the flagged concepts of TIPO_SICOSS 14, the type that the
                    ' validation step pairs with vacation days. SUM(CANTIDAD) is also selected but
                    ' only SUMA_MONTO is read.
                    Using CMD_3 As New SqlClient.SqlCommand(SQL_3, CN)
                        CMD_3.Parameters.AddWithValue("@CUIL", CUIL)
                        READER_3 = CMD_3.ExecuteReader
                        If READER_3.Read Then

                            If Not IsDBNull(READER_3("suma_monto")) Then
                                SUMA_MONTO_2 = READER_3("suma_monto")
                            Else
                                SUMA_MONTO_2 = 0
                            End If

                        Else
                            SUMA_MONTO_2 = 0
                        End If
                        READER_3.Close()
                    End Using

                    PADRON_REMUNERACION_3(div_padron) = SUMA_MONTO_2

                    If div_padron = 11 Then
                        SQL_3 = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TiposRecibosConceptosEnum.tDescuento & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & div_padron & " = 1 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 31
                        Using CMD_3 As New SqlClient.SqlCommand(SQL_3, CN)
                            CMD_3.Parameters.AddWithValue("@CUIL", CUIL)
                            READER_3 = CMD_3.ExecuteReader
                            If READER_3.Read Then
                                If Not IsDBNull(READER_3("suma_monto")) Then
                                    PADRON_REMUNERACION_4(div_padron) = READER_3(0)
                                Else
                                    PADRON_REMUNERACION_4(div_padron) = 0
                                End If
                            Else
                                PADRON_REMUNERACION_4(div_padron) = 0
                            End If
                            READER_3.Close()
                        End Using
                    End If

                    If oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(div_padron) <> Decimal.MinValue Then
                        If PADRON_REMUNERACION_1(div_padron) + PADRON_REMUNERACION_2(div_padron) + PADRON_REMUNERACION_3(div_padron) < tope(div_padron) Then
                            REMUNERACION(div_padron) = PADRON_REMUNERACION_1(div_padron) + PADRON_REMUNERACION_2(div_padron) + PADRON_REMUNERACION_3(div_padron)
                        Else
                            REMUNERACION(div_padron) = tope(div_padron)
                        End If
                    Else
                        REMUNERACION(div_padron) = PADRON_REMUNERACION_1(div_padron) + PADRON_REMUNERACION_2(div_padron) + PADRON_REMUNERACION_3(div_padron)
                    End If

                End If
            Next

            'BUSCAR CONFIRMACION DE CONYUGE
            Dim SQL_4 As String
            ' Counts spouse entries over every legajo with this CUIL in the CUIT; any count above
            ' zero sets CONYUGE.
            SQL_4 = "SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_FAMILIARES.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_FAMILIARES.LEGAJO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS.CUIL = @CUIL AND SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_PARENTESCO = " & TipoFamiliarEnum.Conyuge
            Dim CONYUGE As Boolean
            Using CMD_4 As New SqlClient.SqlCommand(SQL_4, CN)
                CMD_4.Parameters.AddWithValue("@CUIL", CUIL)
                If CInt(CMD_4.ExecuteScalar) > 0 Then
                    CONYUGE = True
                Else
                    CONYUGE = False
                End If
            End Using

            'BUSCAR CANTIDAD DE HIJOS
            SQL_4 = "SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_FAMILIARES.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_FAMILIARES.LEGAJO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS.CUIL = @CUIL AND SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_PARENTESCO = " & TipoFamiliarEnum.Hijo
            ' Children are counted the same way, and the scalar count is converted implicitly to
            ' Short.
            Dim CANTIDAD_HIJOS As Short
            Using CMD_5 As New SqlClient.SqlCommand(SQL_4, CN)
                CMD_5.Parameters.AddWithValue("@CUIL", CUIL)
                CANTIDAD_HIJOS = CMD_5.ExecuteScalar
            End Using

            'NOTA: ESTO NO ME CONVENCE PARA NADA
            PADRON_CODIGO_SITUACION_REVISTA(2) = "  "
            ' Slots 2 and 3 are blanked to two spaces before the walk. They stay blank unless a
            ' situation change in the month fills them, and their days keep the initial "00".
            PADRON_CODIGO_SITUACION_REVISTA(3) = "  "

            ' The year and month of each entry are written as "YYYY/MM" text and compared with the
            ' active period. Both sides have fixed widths, so text order matches date order.
            ' Newest entries come first.
            SQL_4 = "SELECT * FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND LTRIM(STR(YEAR(FECHA))) + '/' + RIGHT('00' + LTRIM(STR(MONTH(FECHA))), 2) <= @PERIODO_ACTIVADO ORDER BY FECHA DESC"

            Using CMD_14 As New SqlClient.SqlCommand(SQL_4, CN)
                CMD_14.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD_14.Parameters.AddWithValue("@LEGAJO", legajo)
                CMD_14.Parameters.AddWithValue("@FECHA_INGRESO", LEGAJO_FECHA_INGRESO)
                ' Builds the same "YYYY/MM" text; for example, year 2017 and month 3 become
                ' "2017/03".
                CMD_14.Parameters.AddWithValue("@PERIODO_ACTIVADO", Format(SJ_ANIO_ACTIVADO, "0000") & "/" & Format(SJ_MES_ACTIVADO, "00"))

                Dim READER_14 As SqlClient.SqlDataReader = CMD_14.ExecuteReader
                ' The result is not checked, so the legajo needs at least one situation entry
                ' dated in or before the active month; otherwise reading CODIGO below fails.
                READER_14.Read()

                ' The newest entry fills slot 1. Its code is formatted to two digits, so a stored
                ' 1 becomes "01".
                PADRON_CODIGO_SITUACION_REVISTA(1) = Format(READER_14("CODIGO"), "00")

                ' An entry dated inside the active month gives its own day; an older entry counts
                ' from day "01".
                If Year(READER_14("fecha")) = SJ_ANIO_ACTIVADO And Month(READER_14("FECHA")) = SJ_MES_ACTIVADO Then
                    PADRON_DIA_SITUACION_REVISTA(1) = Format(READER_14("FECHA"), "dd")
                Else
                    PADRON_DIA_SITUACION_REVISTA(1) = "01"
                End If

                CONTADOR_SITUACION_REVISTA = 1

                ' Day strings here always have two digits, so comparing text with "01" follows
                ' numeric order. A slot-1 day after the 1st means the month began under an earlier
                ' situation, so older entries must be read.
                If PADRON_DIA_SITUACION_REVISTA(1) > "01" Then
                    ' Walks older entries until slot 1 starts on the 1st or the history runs out.
                    ' If it runs out, slot 1 keeps its later day.
                    Do While PADRON_DIA_SITUACION_REVISTA(1) > "01" AndAlso READER_14.Read
                        ' An older entry with the same code as slot 1 is skipped, so slot 1 keeps
                        ' the later date of that run of equal codes.
                        If Format(READER_14("CODIGO"), "00") = PADRON_CODIGO_SITUACION_REVISTA(1) Then
                            'CONTINUAR
                        Else
                            ' On a code change the current slot 1 moves to slot 2 and the older
                            ' entry becomes slot 1, which keeps the slots in date order.
                            Dim CODIGO_SITUACION_REVISTA_ANTERIOR As String = PADRON_CODIGO_SITUACION_REVISTA(1)
                            Dim DIA_SITUACION_REVISTA_ANTERIOR As String = PADRON_DIA_SITUACION_REVISTA(1)
                            PADRON_CODIGO_SITUACION_REVISTA(1) = Format(READER_14("CODIGO"), "00")
                            If Year(READER_14("FECHA")) = SJ_ANIO_ACTIVADO And Month(READER_14("FECHA")) = SJ_MES_ACTIVADO Then
                                PADRON_DIA_SITUACION_REVISTA(1) = Format(READER_14("FECHA"), "dd")
                            Else
                                PADRON_DIA_SITUACION_REVISTA(1) = "01"
                            End If
                            PADRON_CODIGO_SITUACION_REVISTA(2) = CODIGO_SITUACION_REVISTA_ANTERIOR
                            PADRON_DIA_SITUACION_REVISTA(2) = DIA_SITUACION_REVISTA_ANTERIOR
                            CONTADOR_SITUACION_REVISTA = 2
                            ' If the new slot 1 still starts after the 1st, one more change can be
                            ' recorded, which pushes entries into slot 3.
                            If PADRON_DIA_SITUACION_REVISTA(1) > "01" Then
                                'BUSCAMOS LOS CAMBIOS ANTERIORES A LA FECHA DE INGRESO
                                Dim CODIGO_SITUACION_REVISTA_ANTERIOR_1 As String = PADRON_CODIGO_SITUACION_REVISTA(1)
                                ' Snapshot of slots 1 and 2 as they stand before the inner walk; a
                                ' code change found inside it writes these snapshots into slots 2
                                ' and 3.
                                Dim DIA_SITUACION_REVISTA_ANTERIOR_1 As String = PADRON_DIA_SITUACION_REVISTA(1)

                                Dim CODIGO_SITUACION_REVISTA_ANTERIOR_2 As String = PADRON_CODIGO_SITUACION_REVISTA(2)
                                Dim DIA_SITUACION_REVISTA_ANTERIOR_2 As String = PADRON_DIA_SITUACION_REVISTA(2)
                                Do While PADRON_DIA_SITUACION_REVISTA(1) > "01" AndAlso READER_14.Read
                                    If Format(READER_14("CODIGO"), "00") = PADRON_CODIGO_SITUACION_REVISTA(1) Then
                                        'CONTINUAR
                                    Else
                                        ' Trace for active month 2017/03 with entries, newest
                                        ' first, of code 20 on the 15th, code 30 on the 5th and
                                        ' code 20 on 10 January. Slot 1 becomes code 20 day 15. It
                                        ' then becomes code 30 day 05, with code 20 day 15 in slot
                                        ' 2. Finally slot 1 is code 20 day 01, slot 2 is code 30
                                        ' day 05, slot 3 is code 20 day 15, and CONTADOR ends at
                                        ' 3.
                                        PADRON_CODIGO_SITUACION_REVISTA(2) = CODIGO_SITUACION_REVISTA_ANTERIOR_1
                                        PADRON_DIA_SITUACION_REVISTA(2) = DIA_SITUACION_REVISTA_ANTERIOR_1
                                        PADRON_CODIGO_SITUACION_REVISTA(3) = CODIGO_SITUACION_REVISTA_ANTERIOR_2
                                        PADRON_DIA_SITUACION_REVISTA(3) = DIA_SITUACION_REVISTA_ANTERIOR_2
                                        CONTADOR_SITUACION_REVISTA = 3
                                        PADRON_CODIGO_SITUACION_REVISTA(1) = Format(READER_14("CODIGO"), "00")
                                        If Year(READER_14("FECHA")) = SJ_ANIO_ACTIVADO And Month(READER_14("FECHA")) = SJ_MES_ACTIVADO Then
                                            PADRON_DIA_SITUACION_REVISTA(1) = Format(READER_14("FECHA"), "dd")
                                        Else
                                            PADRON_DIA_SITUACION_REVISTA(1) = "01"
                                        End If
                                    End If
                                Loop
                            End If
                        End If
                    Loop
                End If
                ' After the walk, slot CONTADOR_SITUACION_REVISTA holds the latest situation of
                ' the month (in the trace above, code 20 from day 15), and that code is reported
                ' as the cut-off situation.
                READER_14.Close()
            End Using

            'SITUACION DE REVISTA AL CORTE
            Dim PADRON_CODIGO_SITUACION_CORTE As String

            'NO HAY SITUACION DE CORTE EN EL PERIODO 201610 - AL 201710
            PADRON_CODIGO_SITUACION_CORTE = PADRON_CODIGO_SITUACION_REVISTA(CONTADOR_SITUACION_REVISTA)

            'DIAS U HORAS TRABAJADOS SEGUN LA UNIDAD DE TIEMPO DEL CONVENIO
            Dim UNIDAD_TIEMPO As Short = oSJ_TABLA_CONVENIOS.SELECT_SICOSS_UNIDAD_TIEMPO(oSJ_TABLA_CATEGORIAS.CODIGO_CONVENIO(CInt(READER("CODIGO_CATEGORIA"))))
            ' The time unit comes from the convenio of the legajo's category: 1 uses the
            ' 30-day-month count, 2 sums hours and 3 sums days. Any other value leaves both at 0.
            If UNIDAD_TIEMPO = 1 Then
                DIAS_TRABAJADOS_DIAS = DIAS_TRABAJADOS_MES_30
                DIAS_TRABAJADOS_HORAS = 0
            ElseIf UNIDAD_TIEMPO = 2 Then
                DIAS_TRABAJADOS_DIAS = 0
                ' Unlike the amount queries, this one filters by legajo rather than CUIL and has
                ' no LIQUIDACION limit, so every liquidation of the month counts. The ISNULL on
                ' the flag drops concepts missing from SJ_TABLA_CONCEPTOS or not flagged, and
                ' ISNULL on the SUM returns 0 instead of NULL.
                Dim SQL_HORAS As String = "SELECT ISNULL(SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD), 0) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND ISNULL(SJ_TABLA_CONCEPTOS.SICOSS_HORAS_TRABAJADAS, 0) = 1"
                Using CMD_HORAS As New SqlClient.SqlCommand(SQL_HORAS, CN)
                    DIAS_TRABAJADOS_HORAS = CDec(CMD_HORAS.ExecuteScalar)
                End Using
            ElseIf UNIDAD_TIEMPO = 3 Then
                ' Same scope as the hours query, adding CANTIDAD of the concepts flagged
                ' SICOSS_DIAS_TRABAJADOS.
                Dim SQL_DIAS As String = "SELECT ISNULL(SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD), 0) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND ISNULL(SJ_TABLA_CONCEPTOS.SICOSS_DIAS_TRABAJADOS, 0) = 1"
                Using CMD_DIAS As New SqlClient.SqlCommand(SQL_DIAS, CN)
                    DIAS_TRABAJADOS_DIAS = CDec(CMD_DIAS.ExecuteScalar)
                End Using
                ' Days are capped at 30, so 34 summed days are reported as 30.
                If DIAS_TRABAJADOS_DIAS > 30 Then
                    DIAS_TRABAJADOS_DIAS = 30
                End If
                DIAS_TRABAJADOS_HORAS = 0
            End If

            Dim SICOSS_ZONA As Short
            ' A missing zone becomes 0, which the validation step reports.
            If READER("SICOSS_CODIGO_ZONA") IsNot DBNull.Value Then
                SICOSS_ZONA = READER("SICOSS_CODIGO_ZONA")
            Else
                SICOSS_ZONA = 0
            End If

            Dim CUMPLE_VALIDACION_SICOSS As Boolean = True
            Dim DESCRIPCION_ERROR_SICOSS As New Text.StringBuilder

            ' Validation runs only while this menu option is checked; otherwise VALIDO stays True
            ' and DESCRIPCION_ERROR stays empty. Every check runs, so all problems are listed,
            ' each ending in a line break.
            If ExcluirLegajoConErroresToolStripMenuItem.Checked = True Then
                If CUIL = "" Then
                    DESCRIPCION_ERROR_SICOSS.Append("No tiene CUIL." & vbCrLf)
                    CUMPLE_VALIDACION_SICOSS = False
                End If
                ' Type 14 amounts with no vacation days recorded in CANTIDAD are flagged. And
                ' evaluates both sides, which does no harm here.
                If REMUNERACION_TIPOS(14) <> 0 And VACACIONES_CANTIDAD_3 = 0 Then
                    DESCRIPCION_ERROR_SICOSS.Append("Debe indicar la cantidad de días de vacaciones pagadas en el campo CANTIDAD de cada concepto de pago de Vacaciones." & vbCrLf)
                    CUMPLE_VALIDACION_SICOSS = False
                End If
                ' Same rule for type 11 amounts and SAC days.
                If REMUNERACION_TIPOS(11) <> 0 And VACACIONES_CANTIDAD_2 = 0 Then
                    DESCRIPCION_ERROR_SICOSS.Append("Debe indicar la cantidad de días de SAC pagados en el campo CANTIDAD de cada concepto de pago de SAC." & vbCrLf)
                    CUMPLE_VALIDACION_SICOSS = False
                End If
                If SICOSS_ZONA = 0 Then
                    DESCRIPCION_ERROR_SICOSS.Append("No estableció el código de zona." & vbCrLf)
                    CUMPLE_VALIDACION_SICOSS = False
                End If
                ' The situation, condition, activity, siniestrado, aporte adicional and
                ' contratación codes only need to be non-null in the legajo record to pass.
                If READER("SICOSS_CODIGO_SITUACION") Is DBNull.Value Then
                    DESCRIPCION_ERROR_SICOSS.Append("Código de situación inválido." & vbCrLf)
                    CUMPLE_VALIDACION_SICOSS = False
                End If
                If READER("SICOSS_CODIGO_CONDICION") Is DBNull.Value Then
                    DESCRIPCION_ERROR_SICOSS.Append("Código de condición inválido." & vbCrLf)
                    CUMPLE_VALIDACION_SICOSS = False
                End If
                If READER("SICOSS_CODIGO_ACTIVIDAD") Is DBNull.Value Then
                    DESCRIPCION_ERROR_SICOSS.Append("Código de actividad inválido." & vbCrLf)
                    CUMPLE_VALIDACION_SICOSS = False
                End If
                If READER("SICOSS_CODIGO_SINIESTRADO") Is DBNull.Value Then
                    DESCRIPCION_ERROR_SICOSS.Append("Código de siniestrado." & vbCrLf)
                    CUMPLE_VALIDACION_SICOSS = False
                End If
                If READER("SICOSS_PORC_APORTE_ADICIONAL_SS") Is DBNull.Value Then
                    DESCRIPCION_ERROR_SICOSS.Append("Código de aporte adicional." & vbCrLf)
                    CUMPLE_VALIDACION_SICOSS = False
                End If
                If READER("SICOSS_CODIGO_CONTRATACION") Is DBNull.Value Then
                    DESCRIPCION_ERROR_SICOSS.Append("Código de contratación." & vbCrLf)
                    CUMPLE_VALIDACION_SICOSS = False
                End If
                ' ToString turns DBNull into an empty string, so both a null and an empty obra
                ' social code fail.
                If READER("SICOSS_CODIGO_OS").ToString = "" Then
                    DESCRIPCION_ERROR_SICOSS.Append("Código de obra social inválido." & vbCrLf)
                    CUMPLE_VALIDACION_SICOSS = False
                End If
                ' Form 0 means that neither the payment list nor the legajo supplied a payment
                ' form.
                If EXISTE_RECIBO Then
                    If RECIBO_LISTA_FORMA_PAGO = 0 Then
                        DESCRIPCION_ERROR_SICOSS.Append("No estableció la forma de pago en el legajo." & vbCrLf)
                        CUMPLE_VALIDACION_SICOSS = False
                    End If
                End If
                ' Compared with Date.MinValue, whichever source the resolved date came from.
                If EXISTE_RECIBO Then
                    If RECIBO_LISTA_FECHA_PAGO = Nothing Then
                        DESCRIPCION_ERROR_SICOSS.Append("No estableció la fecha de pago en el recibo." & vbCrLf)
                        CUMPLE_VALIDACION_SICOSS = False
                    End If
                End If
                ' Form 3 needs a CBU on the legajo, and this check applies even when no receipt
                ' exists.
                If RECIBO_LISTA_FORMA_PAGO = 3 Then
                    If READER("CR_CBU") Is DBNull.Value Then
                        DESCRIPCION_ERROR_SICOSS.Append("La forma de pago está establecida como acreditación pero la CBU no fue informada." & vbCrLf)
                        CUMPLE_VALIDACION_SICOSS = False
                    End If
                End If
            End If

            'GRABAR EL LEGAJO EN EL PADRON

            '"CC"
            Dim REMUNERATIVOS As Decimal = 0
            ' The five amounts below are unsigned SUM(MONTO) totals filtered by
            ' SJ_TABLA_CONCEPTOS.TIPO over the same CUIL and liquidation scope. The discount total
            ' is positive and is subtracted later.
            Dim DESCUENTO As Decimal = 0
            Dim SAC As Decimal = 0
            Dim NO_REMUNERATIVOS As Decimal = 0
            Dim REDONDEO As Decimal = 0

            ' The three non-taxable amounts are signed sums, so discount concepts reduce them.
            Dim NO_IMPONIBLE_INDEMNIZACIONES As Decimal = 0

            '"P2"
            Dim TIPO_SICOSS_OTROS_NO_IMPONIBLES As Decimal = 0

            Dim NO_IMPONIBLE_REMUNERACION_TAREA_CRITICA As Decimal = 0

            ' Computed as REMUNERATIVOS - DESCUENTO + SAC + NO_REMUNERATIVOS + REDONDEO -
            ' NO_IMPONIBLE_INDEMNIZACIONES - NO_IMPONIBLE_REMUNERACION_TAREA_CRITICA -
            ' TIPO_SICOSS_OTROS_NO_IMPONIBLES. For example, 100000 - 17000 + 0 + 5000 + 0 - 0 - 0
            ' - 2000 = 86000.
            Dim REMUNERACION_ESPERADA_9 As Decimal = 0

            'SUMA DE REMUNERATIVOS TIPO
            Dim SQL_IMPORTES_especificos As String
            Dim READER_IMPORTES_especificos As SqlClient.SqlDataReader

            ' The period keys are taken from the receipt-concept table while the CUIL comes from
            ' the receipt header; the join ties both to the same receipt.
            SQL_IMPORTES_especificos = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND  SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND  SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND  SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND  SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tRemunerativo
            Using CMD_IMPORTES_especificos As New SqlClient.SqlCommand(SQL_IMPORTES_especificos, CN)
                CMD_IMPORTES_especificos.Parameters.AddWithValue("@CUIL", CUIL)
                READER_IMPORTES_especificos = CMD_IMPORTES_especificos.ExecuteReader
                If READER_IMPORTES_especificos.Read Then
                    If READER_IMPORTES_especificos(0) IsNot DBNull.Value Then
                        REMUNERATIVOS = READER_IMPORTES_especificos(0)
                    Else
                        REMUNERATIVOS = 0
                    End If
                Else
                    REMUNERATIVOS = 0
                End If
                READER_IMPORTES_especificos.Close()
            End Using

            'SUMA DE DESCUENTOS TIPO
            SQL_IMPORTES_especificos = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND  SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND  SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND  SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND  SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tDescuento
            ' DESCUENTO is collected as a positive total, and the formula subtracts it.
            Using CMD_IMPORTES_especificos As New SqlClient.SqlCommand(SQL_IMPORTES_especificos, CN)
                CMD_IMPORTES_especificos.Parameters.AddWithValue("@CUIL", CUIL)
                READER_IMPORTES_especificos = CMD_IMPORTES_especificos.ExecuteReader
                If READER_IMPORTES_especificos.Read Then
                    If READER_IMPORTES_especificos(0) IsNot DBNull.Value Then
                        DESCUENTO = READER_IMPORTES_especificos(0)
                    Else
                        DESCUENTO = 0
                    End If
                Else
                    DESCUENTO = 0
                End If
                READER_IMPORTES_especificos.Close()
            End Using

            'SUMA DE SAC TIPO
            SQL_IMPORTES_especificos = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND  SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND  SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND  SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND  SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tSAC
            ' SAC total by the concept table's TIPO, unsigned, over the same scope.
            Using CMD_IMPORTES_especificos As New SqlClient.SqlCommand(SQL_IMPORTES_especificos, CN)
                CMD_IMPORTES_especificos.Parameters.AddWithValue("@CUIL", CUIL)
                READER_IMPORTES_especificos = CMD_IMPORTES_especificos.ExecuteReader
                If READER_IMPORTES_especificos.Read Then
                    If READER_IMPORTES_especificos(0) IsNot DBNull.Value Then
                        SAC = READER_IMPORTES_especificos(0)
                    Else
                        SAC = 0
                    End If
                Else
                    SAC = 0
                End If
                READER_IMPORTES_especificos.Close()
            End Using

            'SUMA DE NO REMUNERATIVOS TIPO
            SQL_IMPORTES_especificos = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND  SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND  SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND  SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND  SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tNoRemunerativo
            ' Non-remunerative total by the concept table's TIPO, unsigned, over the same scope.
            Using CMD_IMPORTES_especificos As New SqlClient.SqlCommand(SQL_IMPORTES_especificos, CN)
                CMD_IMPORTES_especificos.Parameters.AddWithValue("@CUIL", CUIL)
                READER_IMPORTES_especificos = CMD_IMPORTES_especificos.ExecuteReader
                If READER_IMPORTES_especificos.Read Then
                    If READER_IMPORTES_especificos(0) IsNot DBNull.Value Then
                        NO_REMUNERATIVOS = READER_IMPORTES_especificos(0)
                    Else
                        NO_REMUNERATIVOS = 0
                    End If
                Else
                    NO_REMUNERATIVOS = 0
                End If
                READER_IMPORTES_especificos.Close()
            End Using

            'SUMA DE REDONDEO TIPO
            SQL_IMPORTES_especificos = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND  SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND  SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND  SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND  SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tRedondeo
            ' Rounding total, added as is in the formula, so a negative rounding amount lowers it.
            Using CMD_IMPORTES_especificos As New SqlClient.SqlCommand(SQL_IMPORTES_especificos, CN)
                CMD_IMPORTES_especificos.Parameters.AddWithValue("@CUIL", CUIL)
                READER_IMPORTES_especificos = CMD_IMPORTES_especificos.ExecuteReader
                If READER_IMPORTES_especificos.Read Then
                    If READER_IMPORTES_especificos(0) IsNot DBNull.Value Then
                        REDONDEO = READER_IMPORTES_especificos(0)
                    Else
                        REDONDEO = 0
                    End If
                Else
                    REDONDEO = 0
                End If
                READER_IMPORTES_especificos.Close()
            End Using

            'SUMA DE INDEMNIZACIONES
            SQL_IMPORTES_especificos = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TiposRecibosConceptosEnum.tDescuento & " THEN MONTO ELSE -1 * MONTO END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND  SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND  SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND  SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND  SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 22 & " AND (SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tRemunerativo & " OR SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tDescuento & " OR SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tSAC & " OR SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tNoRemunerativo & " OR SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tRedondeo & ")"
            ' Signed total of TIPO_SICOSS 22 concepts of the five receipt kinds, counted only for
            ' legajos whose SICOSS_OMITIR_931 is 0. The join on SJ_TABLA_LEGAJOS uses the legajo
            ' stored on each receipt concept.
            Using CMD_IMPORTES_especificos As New SqlClient.SqlCommand(SQL_IMPORTES_especificos, CN)
                CMD_IMPORTES_especificos.Parameters.AddWithValue("@CUIL", CUIL)
                READER_IMPORTES_especificos = CMD_IMPORTES_especificos.ExecuteReader
                If READER_IMPORTES_especificos.Read Then
                    If READER_IMPORTES_especificos(0) IsNot DBNull.Value Then
                        NO_IMPONIBLE_INDEMNIZACIONES = READER_IMPORTES_especificos(0)
                    Else
                        NO_IMPONIBLE_INDEMNIZACIONES = 0
                    End If
                Else
                    NO_IMPONIBLE_INDEMNIZACIONES = 0
                End If
                READER_IMPORTES_especificos.Close()
            End Using

            ' For legajos with SICOSS_OMITIR_931 = 1, every concept of the five kinds is taken,
            ' whatever its TIPO_SICOSS. When the receipt-concept TIPO matches the concept table's
            ' TIPO and all of the CUIL's receipts belong to such legajos, this equals the first
            ' five terms of the formula, so REMUNERACION_ESPERADA_9 comes out as 0.
            SQL_IMPORTES_especificos = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TiposRecibosConceptosEnum.tDescuento & " THEN MONTO ELSE -1 * MONTO END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND  SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND  SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND  SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND  SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 1 AND (SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tRemunerativo & " OR SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tDescuento & " OR SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tSAC & " OR SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tNoRemunerativo & " OR SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tRedondeo & ")"
            Using CMD_IMPORTES_especificos As New SqlClient.SqlCommand(SQL_IMPORTES_especificos, CN)
                CMD_IMPORTES_especificos.Parameters.AddWithValue("@CUIL", CUIL)
                READER_IMPORTES_especificos = CMD_IMPORTES_especificos.ExecuteReader
                If READER_IMPORTES_especificos.Read Then
                    If READER_IMPORTES_especificos(0) IsNot DBNull.Value Then
                        NO_IMPONIBLE_REMUNERACION_TAREA_CRITICA = READER_IMPORTES_especificos(0)
                    Else
                        NO_IMPONIBLE_REMUNERACION_TAREA_CRITICA = 0
                    End If
                Else
                    NO_IMPONIBLE_REMUNERACION_TAREA_CRITICA = 0
                End If
                READER_IMPORTES_especificos.Close()
            End Using

            'SUMA DE CODIGO OTROS NO IMPONIBLES
            SQL_IMPORTES_especificos = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TiposRecibosConceptosEnum.tDescuento & " THEN MONTO ELSE -1 * MONTO END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND  SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND  SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND  SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND  SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & SJ_LIQUIDACION_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 23 & " AND (SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tRemunerativo & " OR SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tDescuento & " OR SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tSAC & " OR SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tNoRemunerativo & " OR SJ_TABLA_CONCEPTOS.TIPO = " & TiposRecibosConceptosEnum.tRedondeo & ")"
            ' Other non-taxable amounts: TIPO_SICOSS 23, with the same SICOSS_OMITIR_931 = 0 rule
            ' as indemnities.
            Using CMD_IMPORTES_especificos As New SqlClient.SqlCommand(SQL_IMPORTES_especificos, CN)
                CMD_IMPORTES_especificos.Parameters.AddWithValue("@CUIL", CUIL)
                READER_IMPORTES_especificos = CMD_IMPORTES_especificos.ExecuteReader
                If READER_IMPORTES_especificos.Read Then
                    If READER_IMPORTES_especificos(0) IsNot DBNull.Value Then
                        TIPO_SICOSS_OTROS_NO_IMPONIBLES = READER_IMPORTES_especificos(0)
                    Else
                        TIPO_SICOSS_OTROS_NO_IMPONIBLES = 0
                    End If
                Else
                    TIPO_SICOSS_OTROS_NO_IMPONIBLES = 0
                End If
                READER_IMPORTES_especificos.Close()
            End Using

            'SUMAMOS NO IMPONIBLES
            REMUNERACION_ESPERADA_9 = REMUNERATIVOS - DESCUENTO + SAC + NO_REMUNERATIVOS + REDONDEO - NO_IMPONIBLE_INDEMNIZACIONES - NO_IMPONIBLE_REMUNERACION_TAREA_CRITICA - TIPO_SICOSS_OTROS_NO_IMPONIBLES

            ' NewPADRONRow gives a detached row with the table's schema; it joins dtPADRON only at
            ' AddPADRONRow below.
            Dim R As DataSetSM_Listados_libro_sueldos_digital.PADRONRow
            R = dtPADRON.NewPADRONRow
            With R
                .LEGAJO = legajo
                ' CUIL and NOMBRE come from the legajo record, not from the SELECT_NOMBRE call
                ' used for the log row.
                .CUIL = READER("cuil").ToString
                .NOMBRE = READER("nombre").ToString
                .LOCALIDAD = READER("sicoss_localidad").ToString
                .CONYUGE = CONYUGE
                .CANTIDAD_HIJOS = CANTIDAD_HIJOS

                ' The legajo's own situation code is only tested for presence; the value written
                ' is the cut-off code from the history walk.
                If READER("SICOSS_CODIGO_SITUACION") IsNot DBNull.Value Then
                    .CODIGO_SITUACION = PADRON_CODIGO_SITUACION_CORTE
                End If

                If READER("SICOSS_CODIGO_CONDICION") IsNot DBNull.Value Then
                    .CODIGO_CONDICION = READER("SICOSS_CODIGO_CONDICION")
                End If
                If READER("SICOSS_CODIGO_ACTIVIDAD") IsNot DBNull.Value Then
                    .CODIGO_ACTIVIDAD = READER("SICOSS_CODIGO_ACTIVIDAD")
                End If
                If READER("SICOSS_CODIGO_SINIESTRADO") IsNot DBNull.Value Then
                    .CODIGO_SINIESTRADO = READER("SICOSS_CODIGO_SINIESTRADO")
                End If
                .CODIGO_ZONA = SICOSS_ZONA
                If READER("SICOSS_PORC_APORTE_ADICIONAL_SS") IsNot DBNull.Value Then
                    .PORCENTAJE_APORTE_ADICIONAL_SS = READER("SICOSS_PORC_APORTE_ADICIONAL_SS")
                End If
                If READER("SICOSS_CODIGO_CONTRATACION") IsNot DBNull.Value Then
                    .CODIGO_CONTRATACION = READER("SICOSS_CODIGO_CONTRATACION")
                End If
                If READER("SICOSS_CODIGO_OS").ToString <> "" Then
                    .CODIGO_OBRA_SOCIAL = READER("SICOSS_CODIGO_OS").ToString()
                End If
                If READER("SICOSS_CORRESPONDE_REDUCCION") IsNot DBNull.Value Then
                    .CORRESPONDE_REDUCCION = READER("SICOSS_CORRESPONDE_REDUCCION")
                End If
                If READER("SICOSS_TRABAJADOR_CONVENCIONADO") IsNot DBNull.Value Then
                    .TRABAJADOR_CONVENCIONADO = READER("SICOSS_TRABAJADOR_CONVENCIONADO")
                End If
                .TIPO_EMPLEADOR = TIPO_EMPLEADOR
                ' ADHERENTES_OS, SICOSS_PORC_TD, SICOSS_SCVO and SICOSS_OMITIR_931 are copied
                ' without DBNull checks, so the legajo needs values in all of them.
                .ADHERENTES_OS = READER("ADHERENTES_OS")

                ' Slots not filled by a change keep two spaces as the code and "00" as the day.
                .CODIGO_SITUACION_REVISTA1 = PADRON_CODIGO_SITUACION_REVISTA(1)
                .DIA_SITUACION_REVISTA1 = PADRON_DIA_SITUACION_REVISTA(1)
                .CODIGO_SITUACION_REVISTA2 = PADRON_CODIGO_SITUACION_REVISTA(2)
                .DIA_SITUACION_REVISTA2 = PADRON_DIA_SITUACION_REVISTA(2)
                .CODIGO_SITUACION_REVISTA3 = PADRON_CODIGO_SITUACION_REVISTA(3)
                .DIA_SITUACION_REVISTA3 = PADRON_DIA_SITUACION_REVISTA(3)

                .DIAS_TRABAJADOS = DIAS_TRABAJADOS_DIAS
                .HORAS_TRABAJADAS_MES = DIAS_TRABAJADOS_HORAS
                ' Receives the TIPO_SICOSS 12 count computed earlier, after its rounding and its
                ' minimum of 1 for any non-zero total.
                .CANTIDAD_HORAS_EXTRAS = VACACIONES_CANTIDAD_1
                .PORCENTAJE_TAREA_DIFERENCIAL = READER("SICOSS_PORC_TD")
                .SCVO = READER("SICOSS_SCVO")

                ' Slot 0 of REMUNERACION_TIPOS is not copied; the row has columns
                ' REMUNERACION_TIPO1 to REMUNERACION_TIPO32, looked up by name.
                For i = 1 To 32
                    .Item("REMUNERACION_TIPO" & i) = REMUNERACION_TIPOS(i)
                Next
                .REMUNERACION_TOTAL = REMUNERACION_TOTAL
                For i = 1 To 9
                    .Item("REMUNERACION" & i) = REMUNERACION(i)
                Next

                ' Types 15 and 16 fill the LRT fields and their sum, and type 21 fills
                ' SCVO_PAGADO.
                .LRT_FIJO_PAGADO = REMUNERACION_TIPOS(15)
                .LRT_VARIABLE_PAGADO = REMUNERACION_TIPOS(16)
                .LRT_TOTAL_PAGADO = REMUNERACION_TIPOS(15) + REMUNERACION_TIPOS(16)

                .SCVO_PAGADO = REMUNERACION_TIPOS(21)

                .OMITIR931 = READER("sicoss_omitir_931")
                .REMUNERATIVOS = REMUNERATIVOS
                .DESCUENTO = DESCUENTO
                .SAC = SAC
                .NO_REMUNERATIVOS = NO_REMUNERATIVOS
                .REDONDEO = REDONDEO

                .NO_IMPONIBLE_INDEMNIZACIONES = NO_IMPONIBLE_INDEMNIZACIONES
                .TIPO_SICOSS_OTROS_NO_IMPONIBLES = TIPO_SICOSS_OTROS_NO_IMPONIBLES

                .REMUNERACION_ESPERADA_9 = REMUNERACION_ESPERADA_9

                .RENGLON = 0

                ' The area description is cut to its first 50 characters; Strings.Left returns
                ' shorter strings unchanged.
                .DEPENDENCIA = Strings.Left(oSJ_TABLA_AREAS.SELECT_DESCRIPCION(oSJ_TABLA_LEGAJOS.SELECT_CODIGO_AREA(legajo)), 50)

                .FECHA_INGRESO = LEGAJO_FECHA_INGRESO
                ' Date.MinValue, the marker for a missing egreso date, is written as DBNull.
                If LEGAJO_FECHA_EGRESO <> Nothing Then
                    .FECHA_EGRESO = LEGAJO_FECHA_EGRESO
                Else
                    .FECHA_EGRESO = DBNull.Value
                End If

                ' A full 30-day month is reported as 0, and any other count as it is, for example
                ' 18.
                If DIAS_TRABAJADOS_MES_30 = 30 Then
                    .CANTIDAD_DIAS_TOPES = 0
                Else
                    .CANTIDAD_DIAS_TOPES = DIAS_TRABAJADOS_MES_30
                End If

                .EXISTE_RECIBO = EXISTE_RECIBO
                .FORMA_PAGO = RECIBO_LISTA_FORMA_PAGO
                .FECHA_PAGO = RECIBO_LISTA_FECHA_PAGO
                ' The CBU is written only for payment form 3 with a CBU on file; otherwise 22
                ' spaces fill the field.
                If RECIBO_LISTA_FORMA_PAGO = 3 Then
                    If READER("CR_CBU") IsNot DBNull.Value Then
                        .CBU = READER("CR_CBU").ToString
                    Else
                        .CBU = Space(22)
                    End If
                Else
                    .CBU = Space(22)
                End If
                ' Validation outcome, which stays True with no checks run when the menu option is
                ' off.
                .VALIDO = CUMPLE_VALIDACION_SICOSS
                .DESCRIPCION_ERROR = DESCRIPCION_ERROR_SICOSS.ToString
            End With
            ' Each call that gets this far appends exactly one row.
            dtPADRON.AddPADRONRow(R)

        End Using

    End Sub

End Class
