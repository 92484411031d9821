' Builds one 931 detail row for one employee number in the active year and month. It reads the
' employee master row, then runs a chain of aggregate queries on one open connection over that
' employee's liquidated receipt concepts, family records and status history, and appends the
' result to dtPadron. Amounts for remuneration numbers 1 to 9 are clamped to the per-number
' SICOSS_REMUNERACION_MINIMO and SICOSS_REMUNERACION_MAXIMO limits. The last clamp message goes
' into a log row, which is added to dtLog only when a clamp happened. Validation runs after all
' figures are gathered and sets VALIDO and DESCRIPCION_ERROR without blocking the row.
' REGISTRO_CUIT, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO and TIPO_EMPLEADOR must be set before the call.
Imports GalteMex
Partial Public Class frmSJ_Listados_F931_V41
    Inherits Form

    ''' <summary>
    ''' Adds one REGISTROS931 row to dtPadron for the given employee number and at most one LOG row
    ''' to dtLog. The receipt-concept queries filter by REGISTRO_CUIT, employee and the active year
    ''' and month; the master, family and history queries filter by REGISTRO_CUIT and employee only.
    ''' </summary>
    Private Sub AgregarREGISTROS931(ByVal legajo As Integer, recibo As Boolean)
        ' The log row is created first so that every clamp in the loop below can write EVENTO into
        ' it; it joins dtLog after the loop only if EVENTO ended up non-empty.
        Dim filaLog As DataSetLISTADOS_SICOSS.LOGRow = dtLog.NewLOGRow
        ' Declared with upper bound 9 (ten slots) so remuneration numbers 1 to 9 can be used
        ' directly as indexes; slot 0 of the per-number arrays is never filled or read.
        Dim remuneraciones(9) As Decimal
        ' Indexed directly by a concept's TIPO_SICOSS value, so every code found must lie between
        ' 0 and 31. Only slots 1 to 24 are copied to REMUNERACION_TIPO columns, and several slots
        ' also feed validation and the LRT and SCVO totals.
        Dim remuneraciones_tipo(31) As Decimal
        Dim remuremunera_primera_quincena(9) As Decimal
        Dim remuremunera_segunda_quincena(9) As Decimal
        Dim remuremunera_vacaciones(9) As Decimal
        ' Holds up to three status changes within the month in slots 1 to 3. Codes default to "01"
        ' and days to "00", so unused slots still hold two-character text when copied to the row.
        Dim listaSituacionesRevista(3) As String
        Dim listaFechasRevista(3) As String
        ' Number of status slots filled by the history step; the highest filled slot holds the
        ' most recent status.
        Dim cantidadSituaciones As Integer = 0
        Dim CUIL As String
        Dim remuneracion_total As Decimal = 0
        Dim cantidad_dias_trabajados_mes As Decimal
        Dim cantidad_horas_trabajadas_mes As Decimal
        ' Holds the CANTIDAD total of TIPO_SICOSS 11 concepts and is used as a count of months:
        ' the SAC limits below are scaled by this value over 12.
        Dim cantidad_horas_sac As Decimal
        Dim cantidad_dias_vacaciones As Integer = 0
        Dim cantidad_horas_extas As Short = 0
        filaLog.LEGAJO = legajo
        ' The name comes from a separate lookup; the log row carries only the employee number,
        ' this name and the last event.
        filaLog.NOMBRE = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)

        ' Zeroes every accumulator slot. remuneraciones_tipo is added to once per query row below,
        ' so it must start at zero.
        For t As Integer = 0 To 9
            remuneraciones(t) = 0
        Next
        For t As Integer = 0 To 31
            remuneraciones_tipo(t) = 0
        Next
        For i As Integer = 1 To 9
            remuremunera_primera_quincena(i) = 0
            remuremunera_segunda_quincena(i) = 0
            remuremunera_vacaciones(i) = 0
        Next
        ' Slot 1 is always overwritten by the history step; slots 2 and 3 change only when extra
        ' status changes fall inside the active month.
        For i As Integer = 1 To 3
            listaSituacionesRevista(i) = "01"
            listaFechasRevista(i) = "00"
        Next
        cantidadSituaciones = 0
        cantidad_horas_sac = 0
        cantidad_dias_vacaciones = 0
        ' This CUIL lookup drives the "No tiene CUIL." check, while the row's CUIL column is taken
        ' from the master row dr.
        CUIL = oSJ_TABLA_LEGAJOS.SELECT_CUIL(legajo)
        ' All queries below share this one connection, which stays open until the row has been
        ' added.
        Using cnLegajo As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnLegajo.Open()

            ' Reads the master row for this employee. dr stays on it and supplies category, zone,
            ' SICOSS codes, obra social and flags until the end of the method, so the employee
            ' must exist in SJ_TABLA_LEGAJOS for this REGISTRO_CUIT.
            Dim SQL As String = "SELECT * 
            FROM SJ_TABLA_LEGAJOS 
            WHERE 
            REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
            LEGAJO = " & legajo
            Dim dr As SqlClient.SqlDataReader
            Using cm As New SqlClient.SqlCommand(SQL, cnLegajo)
                dr = cm.ExecuteReader
                dr.Read()
            End Using

            ' Totals concepts marked SICOSS_TIPOREMT = 1 for the month: TIPO 2 amounts are
            ' subtracted and all other types added. For example, a 100000 line and a 3000 TIPO 2
            ' line give 97000. Receipts of every LIQUIDACION number in the month are summed
            ' together.
            Dim SQLsuma_remuneracion_total As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & 2 & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_REMUNERACION_TOTAL FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREMT = 1"
            Using cm As New SqlClient.SqlCommand(SQLsuma_remuneracion_total, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                ' A SUM with no matching rows still returns one row holding NULL, so the DBNull
                ' branch is the usual zero case; the no-row branch is a further guard. The same
                ' pattern repeats in the queries below.
                If dr1.Read() Then
                    If Not IsDBNull(dr1.Item("suma_remuneracion_total")) Then
                        remuneracion_total = Convert.ToDecimal(dr1.Item("suma_remuneracion_total"))
                    Else
                        remuneracion_total = 0
                    End If
                Else
                    remuneracion_total = 0
                End If
                dr1.Close()
            End Using

            ' Returns one row per TIPO_SICOSS with the signed sum of its concepts. It covers all
            ' concepts, whatever their SICOSS_TIPOREMT flags.
            Dim SQLtipo As String = "SELECT SJ_TABLA_CONCEPTOS.TIPO_SICOSS, SUM(CASE WHEN SJ_TABLA_CONCEPTOS.TIPO <> " & 2 & " THEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -1 * SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_TIPOREM FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " GROUP BY SJ_TABLA_CONCEPTOS.TIPO_SICOSS"
            Using cm As New SqlClient.SqlCommand(SQLtipo, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                While dr1.Read
                    ' Adds into the slot named by TIPO_SICOSS. GROUP BY yields each code once, so
                    ' each slot receives a single signed sum on top of its zero start.
                    remuneraciones_tipo(CInt(dr1.Item("TIPO_SICOSS"))) =
                    remuneraciones_tipo(CInt(dr1.Item("TIPO_SICOSS"))) +
                    CDec(dr1.Item("SUMA_TIPOREM"))
                End While
                dr1.Close()
            End Using

            ' Sums CANTIDAD on TIPO_SICOSS 11 concepts. Validation later reads this total as
            ' months worked for SAC.
            Dim SQLsac_cantidad As String = "SELECT SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 11
            Using cm As New SqlClient.SqlCommand(SQLsac_cantidad, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr1.Read() Then
                    If Not IsDBNull(dr1.Item("suma_cantidad")) Then
                        ' Kept as Decimal so a fractional month count such as 5.5 prorates the SAC
                        ' limits exactly.
                        cantidad_horas_sac = Convert.ToDecimal(dr1.Item("suma_cantidad"))
                    Else
                        cantidad_horas_sac = 0
                    End If
                Else
                    cantidad_horas_sac = 0
                End If
                dr1.Close()
            End Using
            ' Sums CANTIDAD on TIPO_SICOSS 14 concepts and reads it as vacation days. CInt rounds
            ' a fractional total to the nearest integer, with halves going to the even value, so
            ' 10.5 becomes 10.
            Dim SQLvacaciones_cantidad As String = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 14
            Using cm As New SqlClient.SqlCommand(SQLvacaciones_cantidad, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr1.Read() Then
                    If Not IsDBNull(dr1.Item("suma_cantidad")) Then
                        cantidad_dias_vacaciones = CInt(dr1.Item("suma_cantidad"))
                    Else
                        cantidad_dias_vacaciones = 0
                    End If
                Else
                    cantidad_dias_vacaciones = 0
                End If
                dr1.Close()
            End Using
            ' Sums the overtime quantity from TIPO_SICOSS 12 concepts.
            Dim SQLhorasextras_cantidad As String = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 12
            Using cm As New SqlClient.SqlCommand(SQLhorasextras_cantidad, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr1.Read() Then
                    ' Read as Double so a fractional hour total survives until the rounding below.
                    Dim cantidad As Double
                    If Not IsDBNull(dr1.Item("suma_cantidad")) Then
                        cantidad = CDbl(dr1.Item("suma_cantidad"))
                    Else
                        cantidad = 0
                    End If
                    ' A zero total stays 0. Any other total not above 1, including fractions such
                    ' as 0.5, becomes 1, so a small quantity is not reported as none. Totals above
                    ' 1 are rounded by CShort to the nearest integer with halves to even, so 2.5
                    ' gives 2 and 3.5 gives 4.
                    If cantidad <> 0 Then
                        If cantidad > 1 Then
                            cantidad_horas_extas = CShort(cantidad)
                        Else
                            cantidad_horas_extas = 1
                        End If
                    Else
                        cantidad_horas_extas = 0
                    End If
                Else
                    cantidad_horas_extas = 0
                End If
                dr1.Close()
            End Using

            ' For each remuneration number r, three signed sums are taken from concepts whose
            ' SICOSS_TIPOREM{r} flag is 1. Each sum is clamped to that number's limits, and the
            ' three results are added into remuneraciones(r).
            For r As Integer = 1 To 9
                ' Regular part: concepts whose TIPO_SICOSS is 0, 3, 10, 12, 13, 17 or 18. The flag
                ' column name is built from r, so SJ_TABLA_CONCEPTOS must have SICOSS_TIPOREM1 to
                ' SICOSS_TIPOREM9.
                Dim SQLprimera_quincena_monto As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & 2 & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & r & " = 1 AND (SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 0 OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 3" &
                " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 10" &
                " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 12" &
                " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 13" &
                " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 17" &
                " OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 18)"
                Using cm As New SqlClient.SqlCommand(SQLprimera_quincena_monto, cnLegajo)
                    Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                    If dr1.Read() Then
                        If Not IsDBNull(dr1.Item("suma_monto")) Then
                            ' GetValue(0) reads the same SUMA_MONTO value checked on the line
                            ' above, since it is the only column in the result.
                            remuremunera_primera_quincena(r) = CDec(dr1.GetValue(0))
                        Else
                            remuremunera_primera_quincena(r) = 0
                        End If
                    Else
                        remuremunera_primera_quincena(r) = 0
                    End If
                End Using
                ' SAC part: TIPO_SICOSS 11 concepts flagged for this r.
                Dim SQLsac_monto As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & 2 & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & r & " = 1 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 11"
                Using cm As New SqlClient.SqlCommand(SQLsac_monto, cnLegajo)
                    Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                    If dr1.Read() Then
                        If Not IsDBNull(dr1.Item("suma_monto")) Then
                            remuremunera_segunda_quincena(r) = CDec(dr1.GetValue(0))
                        Else
                            remuremunera_segunda_quincena(r) = 0
                        End If
                    Else
                        remuremunera_segunda_quincena(r) = 0
                    End If
                    dr1.Close()
                End Using
                ' Vacation part: TIPO_SICOSS 14 concepts flagged for this r. Only SUMA_MONTO is
                ' read here, because the day count was already taken before the loop.
                Dim SQLvacaciones_monto As String = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD, SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & 2 & " THEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -1 * SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & r & " = 1 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 14"
                Using cm As New SqlClient.SqlCommand(SQLvacaciones_monto, cnLegajo)
                    Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                    If dr1.Read() Then
                        If Not IsDBNull(dr1.Item("suma_monto")) Then
                            remuremunera_vacaciones(r) = CDec(dr1.Item("suma_monto"))
                        Else
                            remuremunera_vacaciones(r) = 0
                        End If
                    Else
                        remuremunera_vacaciones(r) = 0
                    End If
                    dr1.Close()
                End Using
                ' Per-number results after clamping, reset to zero for each r.
                Dim remuremunera_1_9 As Decimal = 0
                Dim remuremunera_sac As Decimal = 0
                Dim remuremunera_vaca As Decimal = 0
                ' A limit of -1 means no limit on that side. With a maximum set, the amount is
                ' capped at the maximum and otherwise raised to the minimum; with only a minimum
                ' set, it is only raised. Example: maximum 500000, minimum 20000 and a regular
                ' amount of 620000 give 500000 and log the "supera máximo" event.
                If SICOSS_REMUNERACION_MAXIMO(r) <> -1 Then
                    If remuremunera_primera_quincena(r) <= SICOSS_REMUNERACION_MAXIMO(r) Then
                        If remuremunera_primera_quincena(r) >= SICOSS_REMUNERACION_MINIMO(r) Then
                            remuremunera_1_9 = remuremunera_primera_quincena(r)
                        Else
                            remuremunera_1_9 = SICOSS_REMUNERACION_MINIMO(r)
                            ' Each clamp overwrites EVENTO, so only the last clamp of the whole
                            ' loop reaches the log. The event text names the remuneration number.
                            filaLog.EVENTO = "Sueldos " & r & " inferior al mínimo."
                        End If
                    Else
                        remuremunera_1_9 = SICOSS_REMUNERACION_MAXIMO(r)
                        filaLog.EVENTO = "Sueldos " & r & " mas adicionales supera máximo."
                    End If
                Else
                    If SICOSS_REMUNERACION_MINIMO(r) <> -1 Then
                        If remuremunera_primera_quincena(r) >= SICOSS_REMUNERACION_MINIMO(r) Then
                            remuremunera_1_9 = remuremunera_primera_quincena(r)
                        Else
                            remuremunera_1_9 = SICOSS_REMUNERACION_MINIMO(r)
                            filaLog.EVENTO = "Sueldos " & r & " inferior al mínimo"
                        End If
                    Else
                        remuremunera_1_9 = remuremunera_primera_quincena(r)
                    End If
                End If
                ' SAC limits are the monthly limits prorated by cantidad_horas_sac over 12: a
                ' maximum of 120000 with 6 months gives a cap of 60000. When a maximum is set and
                ' the month count is 0, both bounds are 0, so any positive SAC amount becomes 0
                ' and is logged as over the maximum.
                If SICOSS_REMUNERACION_MAXIMO(r) <> -1 Then
                    If remuremunera_segunda_quincena(r) <= SICOSS_REMUNERACION_MAXIMO(r) / 12 * cantidad_horas_sac Then
                        If remuremunera_segunda_quincena(r) >= SICOSS_REMUNERACION_MINIMO(r) / 12 * cantidad_horas_sac Then
                            remuremunera_sac = remuremunera_segunda_quincena(r)
                        Else
                            remuremunera_sac = SICOSS_REMUNERACION_MINIMO(r) / 12 * cantidad_horas_sac
                            filaLog.EVENTO = "Sac " & r & " inferior al mínimo."
                        End If
                    Else
                        remuremunera_sac = SICOSS_REMUNERACION_MAXIMO(r) / 12 * cantidad_horas_sac
                        filaLog.EVENTO = "Sac " & r & " mas adicionales supera máximo."
                    End If
                Else
                    If SICOSS_REMUNERACION_MINIMO(r) <> -1 Then
                        If remuremunera_segunda_quincena(r) >= SICOSS_REMUNERACION_MINIMO(r) / 12 * cantidad_horas_sac Then
                            remuremunera_sac = remuremunera_segunda_quincena(r)
                        Else
                            remuremunera_sac = SICOSS_REMUNERACION_MINIMO(r) / 12 * cantidad_horas_sac
                            filaLog.EVENTO = "Sac " & r & " inferior al mínimo."
                        End If
                    Else
                        remuremunera_sac = remuremunera_segunda_quincena(r)
                    End If
                End If
                ' Vacation limits are the monthly limits prorated per day on a 30-day month: a
                ' maximum of 90000 with 10 days gives a cap of 30000. As with SAC, zero days with
                ' a maximum set turns any positive vacation amount into 0.
                If SICOSS_REMUNERACION_MAXIMO(r) <> -1 Then
                    If remuremunera_vacaciones(r) <= SICOSS_REMUNERACION_MAXIMO(r) / 30 * cantidad_dias_vacaciones Then
                        If remuremunera_vacaciones(r) >= SICOSS_REMUNERACION_MINIMO(r) / 30 * cantidad_dias_vacaciones Then
                            remuremunera_vaca = remuremunera_vacaciones(r)
                        Else
                            remuremunera_vaca = SICOSS_REMUNERACION_MINIMO(r) / 30 * cantidad_dias_vacaciones
                            filaLog.EVENTO = "Vacaciones " & r & " inferior al mínimo."
                        End If
                    Else
                        remuremunera_vaca = SICOSS_REMUNERACION_MAXIMO(r) / 30 * cantidad_dias_vacaciones
                        filaLog.EVENTO = "Vacaciones " & r & " mas adicionales supera máximo."
                    End If
                Else
                    If SICOSS_REMUNERACION_MINIMO(r) <> -1 Then
                        If remuremunera_vacaciones(r) >= SICOSS_REMUNERACION_MINIMO(r) / 30 * cantidad_dias_vacaciones Then
                            remuremunera_vaca = remuremunera_vacaciones(r)
                        Else
                            remuremunera_vaca = SICOSS_REMUNERACION_MINIMO(r) / 30 * cantidad_dias_vacaciones
                            filaLog.EVENTO = "Vacaciones " & r & " inferior al mínimo."
                        End If
                    Else
                        remuremunera_vaca = remuremunera_vacaciones(r)
                    End If
                End If
                ' This value goes to REMUNERACION{r}. For example, regular 400000, SAC 0 and
                ' vacation 30000 give 430000.
                remuneraciones(r) = remuremunera_1_9 + remuremunera_sac + remuremunera_vaca
            Next
            ' On a fresh row an unset EVENTO reads as DBNull, whose text is empty, so the log row
            ' is added only when at least one clamp happened.
            If filaLog("EVENTO").ToString <> "" Then dtLog.Rows.Add(filaLog)
            ' The spouse flag is True when any family record has TIPO_PARENTESCO 2.
            Dim SQLconyuge As String = "SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & legajo & " AND TIPO_PARENTESCO = " & 2
            Dim conyuge As Boolean
            Using cm As New SqlClient.SqlCommand(SQLconyuge, cnLegajo)
                If CInt(cm.ExecuteScalar) > 0 Then
                    conyuge = True
                Else
                    conyuge = False
                End If
            End Using
            ' The children count is the number of family records with TIPO_PARENTESCO 1, narrowed
            ' to Short.
            Dim SQLhijos As String = "SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & legajo & " AND TIPO_PARENTESCO = " & 1
            Dim cantidad_hijos As Short
            Using cm As New SqlClient.SqlCommand(SQLhijos, cnLegajo)
                cantidad_hijos = CShort(cm.ExecuteScalar)
            End Using
            ' Rows are ordered by FECHA descending. The month comparison is made on year * 100 +
            ' month of FECHA.
            Dim SQLhistorial As String = "SELECT * FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & legajo & " AND YEAR(FECHA) * 100 + MONTH(FECHA) <= " & CInt(SJ_ANIO_ACTIVADO) * 100 + CInt(SJ_MES_ACTIVADO) & " ORDER BY FECHA DESC"
            Using cm As New SqlClient.SqlCommand(SQLhistorial, cnLegajo)
                Dim drHistorial As SqlClient.SqlDataReader = cm.ExecuteReader
                ' At least one history row on or before the active month is required. The first
                ' row fills slot 1, and its day is kept only when it began inside the active
                ' month; otherwise the status counts from day "01".
                drHistorial.Read()
                ' Format with "00" pads the code to two digits (5 becomes "05"), so it matches the
                ' "01" literal tested further down.
                listaSituacionesRevista(1) = Format(drHistorial.Item("CODIGO"), "00")
                If Year(CDate(drHistorial.Item("fecha"))) = SJ_ANIO_ACTIVADO And _
                     Month(CDate(drHistorial.Item("FECHA"))) = SJ_MES_ACTIVADO Then
                    ' The day of the month as two digits, so the 3rd gives "03".
                    listaFechasRevista(1) = Format(drHistorial.Item("FECHA"), "dd")
                Else
                    listaFechasRevista(1) = "01"
                End If
                cantidadSituaciones = 1
                ' Each further row that also falls in the active month is an earlier change, so it
                ' takes slot 1 and the filled slots move up one place. Example: rows (code 13, day
                ' 15) and (code 05, day 3) in the month, then an older row, give slot 1 = 05/"03",
                ' slot 2 = 13/"15", two situations and a current status of "13".
                If drHistorial.Read() Then
                    If Year(CDate(drHistorial.Item("FECHA"))) = SJ_ANIO_ACTIVADO And _
                                         Month(CDate(drHistorial.Item("FECHA"))) = SJ_MES_ACTIVADO Then
                        Dim temp1 As String = listaSituacionesRevista(1)
                        Dim temp2 As String = listaFechasRevista(1)
                        listaSituacionesRevista(1) = Format(drHistorial.Item("CODIGO"), "00")
                        listaFechasRevista(1) = Format(drHistorial.Item("FECHA"), "dd")
                        listaSituacionesRevista(2) = temp1
                        listaFechasRevista(2) = temp2
                        cantidadSituaciones = 2
                    End If
                    ' A third in-month row shifts once more to fill all three slots; a fourth or
                    ' later in-month change is not read.
                    If drHistorial.Read() Then
                        If Year(CDate(drHistorial.Item("FECHA"))) = SJ_ANIO_ACTIVADO And _
                                                                 Month(CDate(drHistorial.Item("FECHA"))) = SJ_MES_ACTIVADO Then
                            Dim temp1 As String = listaSituacionesRevista(1)
                            Dim temp2 As String = listaFechasRevista(1)
                            Dim temp3 As String = listaSituacionesRevista(2)
                            Dim temp4 As String = listaFechasRevista(2)
                            listaSituacionesRevista(1) = Format(drHistorial.Item("CODIGO"), "00")
                            listaFechasRevista(1) = Format(drHistorial.Item("FECHA"), "dd")
                            listaSituacionesRevista(2) = temp1
                            listaFechasRevista(2) = temp2
                            listaSituacionesRevista(3) = temp3
                            listaFechasRevista(3) = temp4
                            cantidadSituaciones = 3
                        End If
                    End If
                End If
                drHistorial.Close()
            End Using
            ' The most recent status sits in the highest filled slot, and it decides below whether
            ' the zero-amount check applies.
            Dim situacionRevista As String = listaSituacionesRevista(cantidadSituaciones)
            ' The time unit comes from the convenio of the employee's category. Unit 1 uses the
            ' 30-day worked-days function, unit 2 reports hours from concepts flagged
            ' SICOSS_HORAS_TRABAJADAS, and unit 3 reports days from concepts flagged
            ' SICOSS_DIAS_TRABAJADOS. Any other value leaves both counts at their default of 0.
            Dim conCodigoUnidadTiempo As Short = oSJ_TABLA_CONVENIOS.SELECT_SICOSS_UNIDAD_TIEMPO(oSJ_TABLA_CATEGORIAS.CODIGO_CONVENIO(CInt(dr("CODIGO_CATEGORIA"))))
            If conCodigoUnidadTiempo = 1 Then
                cantidad_dias_trabajados_mes = mSJ_FUNCIONES_LEGAJOS.DiasTrabajadosMes30(legajo, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO)
                cantidad_horas_trabajadas_mes = 0
            ElseIf conCodigoUnidadTiempo = 2 Then
                ' Because of the LEFT JOIN with ISNULL(...,0) = 1, receipt concepts with no match
                ' in SJ_TABLA_CONCEPTOS are not counted. ISNULL around SUM makes ExecuteScalar
                ' return 0 instead of DBNull when nothing matches.
                Dim SQLhorastrabajadas_cantidad As String = "SELECT ISNULL(SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD), 0) AS HORAS_TRABAJADAS FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND ISNULL(SJ_TABLA_CONCEPTOS.SICOSS_HORAS_TRABAJADAS, 0) = 1"
                Using cm As New SqlClient.SqlCommand(SQLhorastrabajadas_cantidad, cnLegajo)
                    cantidad_horas_trabajadas_mes = CDec(cm.ExecuteScalar)
                End Using
                cantidad_dias_trabajados_mes = 0
            ElseIf conCodigoUnidadTiempo = 3 Then
                Dim SQLdiastrabajados_cantidad As String = "SELECT ISNULL(SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD), 0) AS HORAS_TRABAJADAS FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND ISNULL(SJ_TABLA_CONCEPTOS.SICOSS_DIAS_TRABAJADOS, 0) = 1"
                Using cm As New SqlClient.SqlCommand(SQLdiastrabajados_cantidad, cnLegajo)
                    cantidad_dias_trabajados_mes = CDec(cm.ExecuteScalar)
                End Using
                ' Day totals are capped at 30: concepts of 20 and 15 days add up to 35 and are
                ' reported as 30.
                If cantidad_dias_trabajados_mes > 30 Then cantidad_dias_trabajados_mes = 30
                cantidad_horas_trabajadas_mes = 0
            End If

            Dim conZonaCodigo As Short
            ' A null zone becomes 0, which validation below treats as unset.
            If dr("SICOSS_CODIGO_ZONA") IsNot DBNull.Value Then
                conZonaCodigo = CShort(dr("SICOSS_CODIGO_ZONA"))
            Else
                conZonaCodigo = 0
            End If

            ' Checks run in order, and each later check is skipped once valido is False, so
            ' MotivoInvalido keeps the first failure. For example, an employee with no CUIL and no
            ' zone is reported only as missing the CUIL. The row is added either way.
            Dim valido As Boolean = True
            Dim MotivoInvalido As String = ""
            If CUIL = "" Then
                MotivoInvalido = "No tiene CUIL."
                valido = False
            End If
            ' A non-zero TIPO_SICOSS 11 total with no month count in CANTIDAD is rejected, because
            ' the SAC limits above are scaled by that count.
            If valido And remuneraciones_tipo(11) <> 0 And cantidad_horas_sac = 0 Then
                MotivoInvalido = "Debe indicar la cantidad de meses trabajados en el campo CANTIDAD del concepto de pago de SAC."
                valido = False
            End If
            ' The same rule applies to vacations: amounts under TIPO_SICOSS 14 need a day count,
            ' which scales the vacation limits.
            If valido And remuneraciones_tipo(14) <> 0 And cantidad_dias_vacaciones = 0 Then
                MotivoInvalido = "Debe indicar la cantidad de días de vacaciones en el campo CANTIDAD del concepto de pago de Vacaciones."
                valido = False
            End If
            If valido Then
                ' Only for status "01": slots 10, 11, 12, 14, 17 and 18 must not add up to zero.
                ' Other slots do not count, and since the slots hold signed sums, amounts that
                ' cancel each other out also fail.
                If situacionRevista = "01" Then
                    If remuneraciones_tipo(10) +
                       remuneraciones_tipo(11) +
                       remuneraciones_tipo(12) +
                       remuneraciones_tipo(14) +
                       remuneraciones_tipo(17) +
                       remuneraciones_tipo(18) = 0 Then
                        MotivoInvalido = "La suma de Sueldo + Adicionales + Premios + Importe Horas Extras + SAC + Vacaciones arrojó cero."
                        valido = False
                    End If
                End If
            End If

            ' conZonaCodigo is 0 both for a null zone and for a stored 0, and both count as
            ' missing.
            If valido And conZonaCodigo = 0 Then
                MotivoInvalido = "No estableció el código de zona."
                valido = False
            End If
            ' These master code fields are tested for null here and copied below only when
            ' present, so an invalid row can leave those columns unset.
            If valido AndAlso dr("SICOSS_CODIGO_SITUACION") Is DBNull.Value Then
                MotivoInvalido = "Código de situación inválido."
                valido = False
            End If
            If valido AndAlso dr("SICOSS_CODIGO_CONDICION") Is DBNull.Value Then
                MotivoInvalido = "Código de condición inválido."
                valido = False
            End If
            If valido AndAlso dr("SICOSS_CODIGO_ACTIVIDAD") Is DBNull.Value Then
                MotivoInvalido = "Código de actividad inválido."
                valido = False
            End If
            If valido AndAlso dr("SICOSS_CODIGO_SINIESTRADO") Is DBNull.Value Then
                MotivoInvalido = "Código de siniestrado."
                valido = False
            End If
            If valido AndAlso dr("SICOSS_PORC_APORTE_ADICIONAL_SS") Is DBNull.Value Then
                MotivoInvalido = "Código de aporte adicional."
                valido = False
            End If
            If valido AndAlso dr("SICOSS_CODIGO_CONTRATACION") Is DBNull.Value Then
                MotivoInvalido = "Código de contratación."
                valido = False
            End If
            ' ToString turns a null obra social into empty text, so a null code and a blank code
            ' fail alike.
            If valido AndAlso dr("SICOSS_CODIGO_OS").ToString = "" Then
                MotivoInvalido = "Código de obra social inválido."
                valido = False
            End If
            Dim remunerativos As Decimal = 0
            Dim descuento As Decimal = 0
            Dim sac As Decimal = 0
            Dim no_remunerativos As Decimal = 0
            Dim redondeo As Decimal = 0
            Dim no_imponible_indemnizaciones As Decimal = 0
            Dim tipoSicossOtrosNoImponibles As Decimal = 0
            Dim omision_931 As Decimal = 0
            ' Each of the five totals below sums raw MONTO for one concept TIPO from 1 to 5, with
            ' no sign flip and no join to SJ_LIQUIDACIONES_RECIBOS; the neto formula applies the
            ' signs.
            Dim SQLremunerativos As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & 1 & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo
            Using cm As New SqlClient.SqlCommand(SQLremunerativos, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr1.Read() Then
                    If Not dr1.Item(0) Is DBNull.Value Then
                        remunerativos = CDec(dr1.Item(0))
                    Else
                        remunerativos = 0
                    End If
                Else
                    remunerativos = 0
                End If
                dr1.Close()
            End Using
            Dim SQLdescuento As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & 2 & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo
            Using cm As New SqlClient.SqlCommand(SQLdescuento, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr1.Read() Then
                    If Not dr1.Item(0) Is DBNull.Value Then
                        descuento = CDec(dr1.Item(0))
                    Else
                        descuento = 0
                    End If
                Else
                    descuento = 0
                End If
                dr1.Close()
            End Using
            Dim SQLsac As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & 3 & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo
            Using cm As New SqlClient.SqlCommand(SQLsac, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr1.Read() Then
                    If Not dr1.Item(0) Is DBNull.Value Then
                        sac = CDec(dr1.Item(0))
                    Else
                        sac = 0
                    End If
                Else
                    sac = 0
                End If
                dr1.Close()
            End Using
            Dim SQLno_remunerativos As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & 4 & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo
            Using cm As New SqlClient.SqlCommand(SQLno_remunerativos, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr1.Read() Then
                    If Not dr1.Item(0) Is DBNull.Value Then
                        no_remunerativos = CDec(dr1.Item(0))
                    Else
                        no_remunerativos = 0
                    End If
                Else
                    no_remunerativos = 0
                End If
                dr1.Close()
            End Using
            Dim SQLredondeo As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & 5 & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo
            Using cm As New SqlClient.SqlCommand(SQLredondeo, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr1.Read() Then
                    If Not dr1.Item(0) Is DBNull.Value Then
                        redondeo = CDec(dr1.Item(0))
                    Else
                        redondeo = 0
                    End If
                Else
                    redondeo = 0
                End If
                dr1.Close()
            End Using

            ' Signed total of TIPO_SICOSS 22 concepts of types 1 to 5, counted only when the
            ' employee's SICOSS_OMITIR_931 is 0.
            Dim SQLno_imponible_indemnizaciones As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & 2 & " THEN MONTO ELSE -1 * MONTO END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 22 & " AND (SJ_TABLA_CONCEPTOS.TIPO = " & 1 & " OR SJ_TABLA_CONCEPTOS.TIPO = " & 2 & " OR SJ_TABLA_CONCEPTOS.TIPO = " & 3 & " OR SJ_TABLA_CONCEPTOS.TIPO = " & 4 & " OR SJ_TABLA_CONCEPTOS.TIPO = " & 5 & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo
            Using cm As New SqlClient.SqlCommand(SQLno_imponible_indemnizaciones, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr1.Read() Then
                    If Not dr1.Item(0) Is DBNull.Value Then
                        no_imponible_indemnizaciones = CDec(dr1.Item(0))
                    Else
                        no_imponible_indemnizaciones = 0
                    End If
                Else
                    no_imponible_indemnizaciones = 0
                End If
                dr1.Close()
            End Using
            ' For an employee with SICOSS_OMITIR_931 = 1, this is the signed total of all type 1
            ' to 5 concepts; for others it is 0. Because the flag filters are opposite,
            ' omision_931 and the TIPO_SICOSS 22 and 23 totals are never both non-zero for one
            ' employee.
            Dim SQLomision_931 As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & 2 & " THEN MONTO ELSE -1 * MONTO END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 1 AND (SJ_TABLA_CONCEPTOS.TIPO = " & 1 & " OR SJ_TABLA_CONCEPTOS.TIPO = " & 2 & " OR SJ_TABLA_CONCEPTOS.TIPO = " & 3 & " OR SJ_TABLA_CONCEPTOS.TIPO = " & 4 & " OR SJ_TABLA_CONCEPTOS.TIPO = " & 5 & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo
            Using cm As New SqlClient.SqlCommand(SQLomision_931, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr1.Read() Then
                    If Not dr1.Item(0) Is DBNull.Value Then
                        omision_931 = CDec(dr1.Item(0))
                    Else
                        omision_931 = 0
                    End If
                Else
                    omision_931 = 0
                End If
                dr1.Close()
            End Using
            ' Signed total of TIPO_SICOSS 23 concepts, under the same flag and type filters as the
            ' TIPO_SICOSS 22 query.
            Dim SQLno_imponible_otros_no_imponibles As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & 2 & " THEN MONTO ELSE -1 * MONTO END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 23 & " AND (SJ_TABLA_CONCEPTOS.TIPO = " & 1 & " OR SJ_TABLA_CONCEPTOS.TIPO = " & 2 & " OR SJ_TABLA_CONCEPTOS.TIPO = " & 3 & " OR SJ_TABLA_CONCEPTOS.TIPO = " & 4 & " OR SJ_TABLA_CONCEPTOS.TIPO = " & 5 & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo
            Using cm As New SqlClient.SqlCommand(SQLno_imponible_otros_no_imponibles, cnLegajo)
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr1.Read() Then
                    If Not dr1.Item(0) Is DBNull.Value Then
                        tipoSicossOtrosNoImponibles = CDec(dr1.Item(0))
                    Else
                        tipoSicossOtrosNoImponibles = 0
                    End If
                Else
                    tipoSicossOtrosNoImponibles = 0
                End If
                dr1.Close()
            End Using
            ' Example: remunerativos 100000, descuento 17000, no_remunerativos 5000 and all else 0
            ' give 88000. For an employee flagged to omit, omision_931 repeats those signed type 1
            ' to 5 amounts, so neto comes out 0 whenever each receipt concept's own TIPO matches
            ' its concept's TIPO.
            Dim neto As Decimal = remunerativos - descuento + sac + no_remunerativos + redondeo - no_imponible_indemnizaciones - omision_931 - tipoSicossOtrosNoImponibles

            ' The row is filled from dr, the local totals and the arrays. Nullable master codes
            ' are set only when present and otherwise stay DBNull.
            Dim filaDTPadron As DataSetLISTADOS_SICOSS.REGISTROS931Row = dtPadron.NewREGISTROS931Row
            With filaDTPadron
                .LEGAJO = legajo
                ' CUIL and name here come from the master row, not from the lookups used for
                ' validation and the log.
                .CUIL = dr("cuil").ToString
                .NOMBRE = dr("nombre").ToString
                .LOCALIDAD = dr("sicoss_localidad").ToString
                .CONYUGE = conyuge
                .CANTIDAD_HIJOS = cantidad_hijos
                If dr("SICOSS_CODIGO_SITUACION") IsNot DBNull.Value Then
                    .CODIGO_SITUACION = CShort(dr("SICOSS_CODIGO_SITUACION"))
                End If
                If dr("SICOSS_CODIGO_CONDICION") IsNot DBNull.Value Then
                    .CODIGO_CONDICION = CShort(dr("SICOSS_CODIGO_CONDICION"))
                End If
                If dr("SICOSS_CODIGO_ACTIVIDAD") IsNot DBNull.Value Then
                    .CODIGO_ACTIVIDAD = CShort(dr("SICOSS_CODIGO_ACTIVIDAD"))
                End If
                If dr("SICOSS_CODIGO_SINIESTRADO") IsNot DBNull.Value Then
                    .CODIGO_SINIESTRADO = CShort(dr("SICOSS_CODIGO_SINIESTRADO"))
                End If
                .CODIGO_ZONA = conZonaCodigo
                If dr("SICOSS_PORC_APORTE_ADICIONAL_SS") IsNot DBNull.Value Then
                    .PORCENTAJE_APORTE_ADICIONAL_SS = CDec(dr("SICOSS_PORC_APORTE_ADICIONAL_SS"))
                End If
                If dr("SICOSS_CODIGO_CONTRATACION") IsNot DBNull.Value Then
                    .CODIGO_CONTRATACION = CShort(dr("SICOSS_CODIGO_CONTRATACION"))
                End If
                If dr("SICOSS_CODIGO_OS").ToString <> "" Then
                    .CODIGO_OBRA_SOCIAL = dr("SICOSS_CODIGO_OS").ToString
                End If
                If dr("SICOSS_CORRESPONDE_REDUCCION") IsNot DBNull.Value Then
                    .CORRESPONDE_REDUCCION = CBool(dr("SICOSS_CORRESPONDE_REDUCCION"))
                End If
                If dr("SICOSS_TRABAJADOR_CONVENCIONADO") IsNot DBNull.Value Then
                    .TRABAJADOR_CONVENCIONADO = CBool(dr("SICOSS_TRABAJADOR_CONVENCIONADO"))
                End If
                .TIPO_EMPLEADOR = TIPO_EMPLEADOR
                ' ADHERENTES_OS, SICOSS_PORC_TD, SICOSS_SCVO and sicoss_omitir_931 are converted
                ' without a null check, so the master row must hold values for them.
                .ADHERENTES_OS = CShort(dr("ADHERENTES_OS"))
                ' Slots 2 and 3 keep their "01" and "00" defaults when fewer changes occurred in
                ' the month.
                .CODIGO_SITUACION_REVISTA1 = listaSituacionesRevista(1)
                .DIA_SITUACION_REVISTA1 = listaFechasRevista(1)
                .CODIGO_SITUACION_REVISTA2 = listaSituacionesRevista(2)
                .DIA_SITUACION_REVISTA2 = listaFechasRevista(2)
                .CODIGO_SITUACION_REVISTA3 = listaSituacionesRevista(3)
                .DIA_SITUACION_REVISTA3 = listaFechasRevista(3)
                .DIAS_TRABAJADOS_MES = cantidad_dias_trabajados_mes
                .HORAS_TRABAJADAS_MES = cantidad_horas_trabajadas_mes
                .CANTIDAD_HORAS_EXTRAS = cantidad_horas_extas
                .PORCENTAJE_TAREA_DIFERENCIAL = CSng(dr("SICOSS_PORC_TD"))
                .SCVO = CBool(dr("SICOSS_SCVO"))
                ' Copies slots 1 to 24 into the columns REMUNERACION_TIPO1 to REMUNERACION_TIPO24
                ' by name; slots 0 and 25 to 31 are not exported.
                For t As Integer = 1 To 24
                    filaDTPadron.Item("REMUNERACION_TIPO" & t) = remuneraciones_tipo(t)
                Next
                .REMUNERACION_TOTAL = remuneracion_total
                ' The clamped totals for each remuneration number go to REMUNERACION1 to
                ' REMUNERACION9.
                For r As Integer = 1 To 9
                    filaDTPadron.Item("REMUNERACION" & r) = remuneraciones(r)
                Next
                ' LRT fixed and variable come from the TIPO_SICOSS 15 and 16 slots, with their sum
                ' as the total; SCVO_PAGADO comes from slot 21.
                .LRT_FIJO_PAGADO = remuneraciones_tipo(15)
                .LRT_VARIABLE_PAGADO = remuneraciones_tipo(16)
                .LRT_TOTAL_PAGADO = remuneraciones_tipo(15) + remuneraciones_tipo(16)
                .SCVO_PAGADO = remuneraciones_tipo(21)
                .OMITIR931 = CBool(dr("sicoss_omitir_931"))
                ' Holds True with empty text, or False with the first validation failure.
                .VALIDO = valido
                .DESCRIPCION_ERROR = MotivoInvalido
                .REMUNERATIVOS = remunerativos
                .DESCUENTO = descuento
                .SAC = sac
                .NO_REMUNERATIVOS = no_remunerativos
                .REDONDEO = redondeo
                .NO_IMPONIBLE_INDEMNIZACIONES = no_imponible_indemnizaciones
                .TIPO_SICOSS_OTROS_NO_IMPONIBLES = tipoSicossOtrosNoImponibles
                ' The computed neto is stored as REMUNERACION_ESPERADA_9.
                .REMUNERACION_ESPERADA_9 = neto
                ' RENGLON starts at 0 for every row added here.
                .RENGLON = 0
                ' The row is added whether or not validation passed.
                dtPadron.Rows.Add(filaDTPadron)
            End With
        End Using
    End Sub
End Class
