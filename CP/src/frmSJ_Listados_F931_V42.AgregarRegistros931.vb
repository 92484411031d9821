' Builds one SICOSS form 931 row for a single legajo in the active year and month, adds it to
' dtPadron, and may add a warning row to dtLog. AgregarREGISTROS931 opens one connection and keeps
' the legajo's master row open in a reader. It then runs aggregate queries over the period's
' payslip concepts, each bound through AgregarParametrosSQL to REGISTRO_CUIT, SJ_ANIO_ACTIVADO,
' SJ_MES_ACTIVADO and the legajo. Sums per remuneration group are clamped against the
' SICOSS_REMUNERACION_MINIMO and SICOSS_REMUNERACION_MAXIMO arrays, then merged with family
' counts, the period's situation history and the time worked. The result is validated, and an
' invalid legajo is still added, with VALIDO false and a message in DESCRIPCION_ERROR.
Imports System.Data.SqlClient
Imports GalteMex

Partial Public Class frmSJ_Listados_F931_V42
    Inherits Form

    ''' <summary>
    ''' Gathers the 931 figures for one legajo in a fixed order: totals by SICOSS type, SAC months,
    ''' vacation days, overtime, clamped group totals, family, situation slots, time worked,
    ''' validation, per-kind totals, and finally the row. Earlier results feed later steps.
    ''' totales_por_tipo and the SAC and vacation quantities drive both the clamps and the
    ''' validation, and the newest situation code decides the zero-remuneration check. Nothing is
    ''' returned. The outputs are the row added to dtPadron and, when a clamp fired, one row added
    ''' to dtLog.
    ''' </summary>
    Private Sub AgregarREGISTROS931(legajo As Integer)

        ' Only one of these two becomes nonzero, chosen by the convenio's time unit further down;
        ' a time unit that matches no branch leaves both at 0.
        Dim dias_trabajados_mes As Decimal
        Dim horas_trabajadas_mes As Decimal

        ' The log row is filled in as the method runs, but it is added to dtLog only after the
        ' group loop and only if a clamp wrote EVENTO. Each clamp overwrites EVENTO, so when
        ' several groups are clamped only the last message survives.
        Dim rowLog As DataSetLISTADOS_SICOSS.LOGRow
        rowLog = dtLog.NewLOGRow
        rowLog.LEGAJO = legajo
        rowLog.NOMBRE = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)


        ' Number of remuneration groups. It is the upper bound of the group loop and matches the 0
        ' to 11 arrays below, whose index 0 is never filled.
        Const CONCEPTOS_POSIBLES_EN_GRUPOS_REMUNERACIONES As Integer = 11

        Dim cuil As String

        Dim remuneracion_total As Decimal
        remuneracion_total = 0
        ' For each group 1 to 11, holds the clamped ordinary part plus the clamped SAC part plus
        ' the clamped vacation part; it is exported as REMUNERACION1 to REMUNERACION11.
        Dim total_remunerativo(11) As Decimal
        For indice As Integer = 0 To 11
            total_remunerativo(indice) = 0
        Next
        ' Indexed directly by the TIPO_SICOSS value of the concepts (0 to 32), holding signed sums
        ' where discount concepts count negative. Only indexes 1 to 32 are exported.
        Dim totales_por_tipo(32) As Decimal
        For indice As Integer = 0 To 32
            totales_por_tipo(indice) = 0
        Next
        ' Raw, unclamped sums for group n. The first array holds ordinary concepts. Going by the
        ' queries, the second holds the SAC concepts (TIPO_SICOSS 11) and the third the vacation
        ' concepts (TIPO_SICOSS 14), whatever their names suggest.
        Dim conceptos_e_imputables_aportes(11) As Decimal
        Dim conceptos_e_imputables_contribuciones_obra_social(11) As Decimal
        Dim conceptos_e_imputables_contribuciones_rama(11) As Decimal
        For indice As Integer = 1 To 11
            conceptos_e_imputables_aportes(indice) = 0
            conceptos_e_imputables_contribuciones_obra_social(indice) = 0
            conceptos_e_imputables_contribuciones_rama(indice) = 0
        Next


        Dim agregar_conyuge As Boolean
        Dim cantidad_de_hijos As Short

        ' Up to three situation slots, used from index 1 and kept in date order, oldest first. A
        ' slot left unused keeps code "01" and day "00" and is exported with those values.
        Dim situacion_revista(3) As String
        Dim dia_situacion(3) As String

        Dim situacion_revista_actual As String
        ' Ends as the number of the slot that holds the newest situation of the period (1, 2 or
        ' 3), so situacion_revista(revista_actual) is the current code.
        Dim revista_actual As Integer = 0

        For i = 1 To 3
            situacion_revista(i) = "01"
            dia_situacion(i) = "00"
        Next

        ' SAC months, vacation days and overtime hours. The first two scale the SAC and vacation
        ' limits inside the group loop, and both are checked again during validation.
        Dim cantidad_meses_sac As Decimal = 0
        Dim cantidad_dias_vacaciones As Integer = 0
        Dim cantidad_HE As Short = 0

        ' This value is used only by the empty-CUIL check. The exported CUIL is read later from
        ' the master row.
        cuil = oSJ_TABLA_LEGAJOS.SELECT_CUIL(legajo)

        ' A single connection serves every query. Each aggregate command opens its own reader and
        ' closes it before the next command runs; rLegajo is the one reader that stays open.
        Using con As New SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)

            con.Open()

            ' LEEMOS EL SJ_TABLA_LEGAJOS PARA ALGUNOS DATOS

            Dim sql As String = "SELECT * 
            FROM SJ_TABLA_LEGAJOS 
            WHERE 
            REGISTRO_CUIT = @REGISTRO_CUIT AND 
            LEGAJO = @LEGAJO"

            ' rLegajo is moved to the legajo's master row for this CUIT and is never closed here.
            ' CODIGO_CATEGORIA, SICOSS_CODIGO_ZONA, the SICOSS codes and the exported name and
            ' CUIL are all read from it much later, so the legajo must exist in SJ_TABLA_LEGAJOS
            ' for those reads to find data.
            Dim rLegajo As SqlDataReader
            Using cmd As New SqlCommand(sql, con)
                AgregarParametrosSQL(cmd, legajo)
                rLegajo = cmd.ExecuteReader
                rLegajo.Read()
            End Using

            ' SUMA_REMUNERACION_TOTAL del legajo
            Dim sqlSUMA_REMUNERACION_TOTAL As String = "SELECT SUM(" & _
                "CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Descuento & " THEN MONTO " & _
                "ELSE -1 * MONTO END) AS SUMA_REMUNERACION_TOTAL " & _
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO AND " & _
                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREMT = 1"

            ' Signed sum of every concept flagged SICOSS_TIPOREMT = 1 across all liquidaciones of
            ' the legajo in the period. SUM over no rows yields NULL, which becomes 0. For
            ' example, concepts of 1000 and 200 plus a 150 discount give 1050.
            Using cmd As New SqlCommand(sqlSUMA_REMUNERACION_TOTAL, con)
                AgregarParametrosSQL(cmd, legajo)
                Dim rdlector = cmd.ExecuteReader
                If rdlector.Read Then
                    If Not IsDBNull(rdlector.Item("suma_remuneracion_total")) Then
                        remuneracion_total = Convert.ToDecimal(rdlector.Item("suma_remuneracion_total"))
                    Else
                        remuneracion_total = 0
                    End If
                Else
                    remuneracion_total = 0
                End If
                rdlector.Close()
            End Using

            ' SUMA de conceptos agrupados por tipo
            Dim sqlSUMA_TIPOREM As String = "SELECT SJ_TABLA_CONCEPTOS.TIPO_SICOSS, SUM(CASE WHEN SJ_TABLA_CONCEPTOS.TIPO <> " & TipoConcepto.Descuento & " THEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -1 * SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_TIPOREM FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.MES = @MES GROUP BY SJ_TABLA_CONCEPTOS.TIPO_SICOSS"
            ' Each grouped row is added into the slot named by its TIPO_SICOSS, so that value has
            ' to lie between 0 and 32 or the array index fails. For example, remunerative concepts
            ' of type 1 worth 500 and 300 plus a type 1 discount of 100 put 700 into slot 1.
            Using cmd As New SqlCommand(sqlSUMA_TIPOREM, con)
                AgregarParametrosSQL(cmd, legajo)
                Dim rdlector = cmd.ExecuteReader
                Do While rdlector.Read
                    totales_por_tipo(CInt(rdlector.Item("TIPO_SICOSS"))) += CDec(rdlector.Item("SUMA_TIPOREM"))
                Loop
                rdlector.Close()
            End Using

            ' BUSCAMOS LOS CASOS COMPLEMENTARIOS CON LOS LISTADOS
            ' DE SAC (cantidad meses cuando el concepto es de SAC)
            Dim sqlCANTIDAD_SAC As String = "SELECT SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD " & _
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO AND " & _
                "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 11

            ' cantidad_meses_sac is the total of the CANTIDAD field on SAC concepts (TIPO_SICOSS
            ' 11), read as months. A SAC line entered with CANTIDAD 6 scales the SAC limits to six
            ' twelfths of the monthly limit. A NULL sum or no row leaves 0.
            Using cmd As New SqlCommand(sqlCANTIDAD_SAC, con)
                AgregarParametrosSQL(cmd, legajo)
                Dim rdlector = cmd.ExecuteReader
                If rdlector.Read Then
                    If Not IsDBNull(rdlector.Item("suma_cantidad")) Then
                        cantidad_meses_sac = Convert.ToDecimal(rdlector.Item("suma_cantidad"))
                    Else
                        cantidad_meses_sac = 0
                    End If
                Else
                    cantidad_meses_sac = 0
                End If
                rdlector.Close()
            End Using

            Dim sqlCANTIDAD_VACACIONES = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD " & _
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO AND " & _
                "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 14

            ' Vacation days are the total CANTIDAD of TIPO_SICOSS 14 concepts. CInt rounds halves
            ' to the nearest even number, so 7.5 days becomes 8 and 6.5 becomes 6.
            Using cmd As New SqlCommand(sqlCANTIDAD_VACACIONES, con)
                AgregarParametrosSQL(cmd, legajo)
                Dim rdlector = cmd.ExecuteReader
                If rdlector.Read Then
                    If Not IsDBNull(rdlector.Item("suma_cantidad")) Then
                        cantidad_dias_vacaciones = CInt(rdlector.Item("suma_cantidad"))
                    Else
                        cantidad_dias_vacaciones = 0
                    End If
                Else
                    cantidad_dias_vacaciones = 0
                End If
                rdlector.Close()
            End Using

            Dim sqlCANTIDAD_HORAS_EXTRAS = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD " & _
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " & _
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO AND " & _
                "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 12

            ' Overtime hours are the total CANTIDAD of TIPO_SICOSS 12 concepts, read as Double so
            ' that the rounding rule below can be applied.
            Using cmd As New SqlCommand(sqlCANTIDAD_HORAS_EXTRAS, con)
                AgregarParametrosSQL(cmd, legajo)
                Dim valor As Double
                Dim rdlector = cmd.ExecuteReader
                If rdlector.Read Then
                    If Not IsDBNull(rdlector.Item("suma_cantidad")) Then
                        valor = CDbl(rdlector.Item("suma_cantidad"))
                    Else
                        valor = 0
                    End If
                Else
                    valor = 0
                End If

                ' Any nonzero total of 1 or less, such as 0.5, is reported as 1 hour. Above 1,
                ' CShort rounds to the nearest whole number with halves going to even, so 2.5
                ' becomes 2 and 3.5 becomes 4.
                If Not valor = 0 Then
                    If valor > 1 Then
                        cantidad_HE = CShort(valor)
                    Else
                        cantidad_HE = 1
                    End If
                Else
                    cantidad_HE = 0
                End If

                rdlector.Close()
            End Using

            ' HACEMOS UN ANALISIS POR LOS GRUPOS DE CONCEPTOS POSIBLES

            For tipo_remunerativo As Integer = 1 To CONCEPTOS_POSIBLES_EN_GRUPOS_REMUNERACIONES

                ' Group 10 is skipped entirely. Its raw and clamped sums therefore stay 0, and
                ' REMUNERACION10 is exported as 0.
                Const separadorGruposTipoRemunerativo As Integer = 10

                If tipo_remunerativo <> separadorGruposTipoRemunerativo Then

                    ' buscamos la suma de conceptos del grupo tipo_remunerativo que son imputables al aporte, entonces el flag esta activado
                    ' vemos por ej: sicoss_tiporem1 = True esto significa que es imputable a aportes.
                    Dim sqlSUMA_REMUNERATIVO As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Descuento & " THEN MONTO " & _
                    "ELSE -1 * MONTO END) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                    "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                    "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO AND " & _
                    "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & tipo_remunerativo & " = 1 AND " & _
                    "(SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 0 OR " & _
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 3 OR " & _
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 10 OR " & _
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 12 OR " & _
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 13 OR " & _
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 17 OR " & _
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 18 OR " & _
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 31 OR " & _
                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 32)"

                    ' Raw ordinary sum for group n. It covers concepts whose column SICOSS_TIPOREM
                    ' followed by n equals 1 and whose TIPO_SICOSS is 0, 3, 10, 12, 13, 17, 18, 31
                    ' or 32. The column name is built from the loop counter. SAC (11) and vacation
                    ' (14) concepts are summed separately so each can be clamped on its own
                    ' pro-rated scale.
                    Using cmd As New SqlCommand(sqlSUMA_REMUNERATIVO, con)
                        AgregarParametrosSQL(cmd, legajo)
                        Dim rdlector = cmd.ExecuteReader
                        If rdlector.Read Then
                            If Not IsDBNull(rdlector.Item("suma_monto")) Then
                                ' Item(0) is the same SUMA_MONTO column that was just checked by
                                ' name.
                                conceptos_e_imputables_aportes(tipo_remunerativo) = CDec(rdlector.Item(0))
                            Else
                                conceptos_e_imputables_aportes(tipo_remunerativo) = 0
                            End If
                        Else
                            conceptos_e_imputables_aportes(tipo_remunerativo) = 0
                        End If
                        rdlector.Close()
                    End Using


                    ' SUMA_REMUNERATIVO de conceptos de SAC
                    Dim sqlSUMA_REMUNERATIVO_CON_CONTRIBUCCION_Obra_Social As String = "SELECT SUM(" & _
                        "CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Descuento & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO " & _
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                        "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                        "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                        "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT And " & _
                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO And " & _
                        "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES And " & _
                        "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION And " & _
                        "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                        "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT And " & _
                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO And " & _
                        "SJ_LIQUIDACIONES_RECIBOS.MES = @MES And " & _
                        "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO And " & _
                        "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & tipo_remunerativo & " = 1 And " & _
                        "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 11"


                    ' SAC part of group n. It uses the same signed sum and the same SICOSS_TIPOREM
                    ' flag, restricted to TIPO_SICOSS 11.
                    Using cmd As New SqlCommand(sqlSUMA_REMUNERATIVO_CON_CONTRIBUCCION_Obra_Social, con)
                        AgregarParametrosSQL(cmd, legajo)
                        Dim rdlector = cmd.ExecuteReader
                        If rdlector.Read Then
                            If Not IsDBNull(rdlector.Item("suma_monto")) Then
                                conceptos_e_imputables_contribuciones_obra_social(tipo_remunerativo) = CDec(rdlector.Item(0))
                            Else
                                conceptos_e_imputables_contribuciones_obra_social(tipo_remunerativo) = 0
                            End If
                        Else
                            conceptos_e_imputables_contribuciones_obra_social(tipo_remunerativo) = 0
                        End If
                        rdlector.Close()
                    End Using


                    ' SUMA_REMUNERATIVO de conceptos de vacaciones
                    Dim sqlSUMA_REMUNERATIVO_CON_CONTRIBUCCION As String = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD, SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Descuento & " THEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " & _
                       "ELSE -1 * SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                       "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                       "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                       "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT And " & _
                       "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO And " & _
                       "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES And " & _
                       "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION And " & _
                       "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                       "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT And " & _
                       "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO And " & _
                       "SJ_LIQUIDACIONES_RECIBOS.MES = @MES And " & _
                       "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO And " & _
                       "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & tipo_remunerativo & " = 1 And " & _
                       "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 14"


                    ' Vacation part of group n, restricted to TIPO_SICOSS 14. Only SUMA_MONTO is
                    ' read; the day count used for the limits comes from cantidad_dias_vacaciones.
                    Using cmd As New SqlCommand(sqlSUMA_REMUNERATIVO_CON_CONTRIBUCCION, con)
                        AgregarParametrosSQL(cmd, legajo)
                        Dim rdlector = cmd.ExecuteReader
                        If rdlector.Read Then
                            If Not IsDBNull(rdlector.Item("suma_monto")) Then
                                conceptos_e_imputables_contribuciones_rama(tipo_remunerativo) = CDec(rdlector.Item("suma_monto"))
                            Else
                                conceptos_e_imputables_contribuciones_rama(tipo_remunerativo) = 0
                            End If
                        Else
                            conceptos_e_imputables_contribuciones_rama(tipo_remunerativo) = 0
                        End If
                        rdlector.Close()
                    End Using

                    ' The three clamped parts of group n. They are reset on every pass so that one
                    ' group's values never carry into the next.
                    Dim remunerativo_actual As Decimal = 0
                    Dim sac_actual As Decimal = 0
                    Dim vacaciones_actual As Decimal = 0

                    ' REMUNERATIVO ACTUAL

                    If SICOSS_REMUNERACION_MAXIMO(tipo_remunerativo) <> Decimal.MinValue Then
                        ' si me pase de la remuneracion_maxima quiere decir que topeo (y le cargare en el SICOSS la maxima remuneracion posible)
                        ' si no me pase y me supere la remuneracion_minima, quiero decir que cargo en el SICOSS lo que realmente se le pago.
                        If conceptos_e_imputables_aportes(tipo_remunerativo) <= SICOSS_REMUNERACION_MAXIMO(tipo_remunerativo) Then
                            ' Decimal.MinValue in either limit array means no limit for that
                            ' group. When only a maximum is set, the minimum is still compared,
                            ' but MinValue lets every amount pass. Example with max 100000 and min
                            ' 20000: raw 120000 reports 100000 with the "supera máximo" event, raw
                            ' 15000 reports 20000 with "inferior al mínimo", and raw 50000 is
                            ' kept. A group with no concepts at all still reports the minimum when
                            ' one is configured.
                            If conceptos_e_imputables_aportes(tipo_remunerativo) >= SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) Then
                                remunerativo_actual = conceptos_e_imputables_aportes(tipo_remunerativo)
                            Else
                                remunerativo_actual = SICOSS_REMUNERACION_MINIMO(tipo_remunerativo)
                                rowLog.EVENTO = "Sueldos " & tipo_remunerativo & " inferior al mínimo."
                            End If
                        Else
                            remunerativo_actual = SICOSS_REMUNERACION_MAXIMO(tipo_remunerativo)
                            rowLog.EVENTO = "Sueldos " & tipo_remunerativo & " mas adicionales supera máximo."
                        End If
                    Else ' si no existe remuneracion_maxima evaluo la minima
                        '   ,si me pase de la minima, cargo lo realmente pagado
                        '   ,si no me pasa, cargo lo minimo existente a pagar (que puede o no ser lo que pague) es decir la minima
                        If SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) <> Decimal.MinValue Then
                            If conceptos_e_imputables_aportes(tipo_remunerativo) >= SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) Then
                                remunerativo_actual = conceptos_e_imputables_aportes(tipo_remunerativo)
                            Else ' pague menos, cargo el minimo nuevamente aunque no paga todo el minimo
                                remunerativo_actual = SICOSS_REMUNERACION_MINIMO(tipo_remunerativo)
                                rowLog.EVENTO = "Sueldos " & tipo_remunerativo & " inferior al mínimo"
                            End If
                        Else ' No existe ni maximo ni minimo, cargo el importe pagado (puede ser cero)
                            remunerativo_actual = conceptos_e_imputables_aportes(tipo_remunerativo)
                        End If
                    End If

                    ' SAC ACTUAL

                    If SICOSS_REMUNERACION_MAXIMO(tipo_remunerativo) <> Decimal.MinValue Then
                        ' si me pase de la remuneracion_maxima quiere decir que topeo (y le cargare en el SICOSS la maxima remuneracion posible)
                        ' si no me pase y me supere la remuneracion_minima, quiero decir que cargo en el SICOSS lo que realmente se le pago.
                        If conceptos_e_imputables_contribuciones_obra_social(tipo_remunerativo) <= (SICOSS_REMUNERACION_MAXIMO(tipo_remunerativo) / 12) * cantidad_meses_sac Then
                            ' SAC limits are the monthly limits pro-rated by months, as limit / 12
                            ' * cantidad_meses_sac. With max 120000 and 6 months the cap is 60000,
                            ' so 70000 of SAC is reported as 60000. With 0 months both bounds
                            ' become 0, so when a maximum is set any positive SAC is reported as
                            ' 0. Validation later rejects SAC amounts that have no months.
                            If conceptos_e_imputables_contribuciones_obra_social(tipo_remunerativo) >= (SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) / 12) * cantidad_meses_sac Then
                                sac_actual = conceptos_e_imputables_contribuciones_obra_social(tipo_remunerativo)
                            Else
                                sac_actual = SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) / 12 * cantidad_meses_sac
                                rowLog.EVENTO = "Sac " & tipo_remunerativo & " inferior al mínimo."
                            End If
                        Else
                            sac_actual = SICOSS_REMUNERACION_MAXIMO(tipo_remunerativo) / 12 * cantidad_meses_sac
                            rowLog.EVENTO = "Sac " & tipo_remunerativo & " mas adicionales supera máximo."
                        End If
                    Else ' si no existe remuneracion_maxima evaluo la minima
                        '   ,si me pase de la minima, cargo lo realmente pagado
                        '   ,si no me pasa, cargo lo minimo existente a pagar (que puede o no ser lo que pague) es decir la minima
                        If SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) <> Decimal.MinValue Then
                            ' Same pro-rating when only a minimum is set. With min 24000 and 6
                            ' months the floor is 12000, so 9000 of SAC is reported as 12000 and
                            ' the event is logged.
                            If conceptos_e_imputables_contribuciones_obra_social(tipo_remunerativo) >= SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) / 12 * cantidad_meses_sac Then
                                sac_actual = conceptos_e_imputables_contribuciones_obra_social(tipo_remunerativo)
                            Else ' pague menos, cargo el minimo nuevamente aunque no paga todo el minimo
                                sac_actual = SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) / 12 * cantidad_meses_sac
                                rowLog.EVENTO = "Sac " & tipo_remunerativo & " inferior al mínimo."
                            End If
                        Else ' No existe ni maximo ni minimo, cargo el importe pagado (puede ser cero)
                            sac_actual = conceptos_e_imputables_contribuciones_obra_social(tipo_remunerativo)
                        End If
                    End If

                    ' VACACIONES ACTUAL

                    If SICOSS_REMUNERACION_MAXIMO(tipo_remunerativo) <> Decimal.MinValue Then
                        ' si me pase de la remuneracion_maxima quiere decir que topeo (y le cargare en el SICOSS la maxima remuneracion posible)
                        ' si no me pase y me supere la remuneracion_minima, quiero decir que cargo en el SICOSS lo que realmente se le pago.
                        If conceptos_e_imputables_contribuciones_rama(tipo_remunerativo) <= (SICOSS_REMUNERACION_MAXIMO(tipo_remunerativo) / 30) * cantidad_dias_vacaciones Then
                            ' Vacation limits are pro-rated per day, as limit / 30 *
                            ' cantidad_dias_vacaciones. With max 90000 and 10 days the cap is
                            ' 30000, so 35000 of vacation pay is reported as 30000. With 0 days
                            ' the bounds collapse to 0, just as for SAC.
                            If conceptos_e_imputables_contribuciones_rama(tipo_remunerativo) >= (SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) / 30) * cantidad_dias_vacaciones Then
                                vacaciones_actual = conceptos_e_imputables_contribuciones_rama(tipo_remunerativo)
                            Else
                                vacaciones_actual = SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) / 30 * cantidad_dias_vacaciones
                                rowLog.EVENTO = "Vacaciones " & tipo_remunerativo & " inferior al mínimo."
                            End If
                        Else
                            vacaciones_actual = SICOSS_REMUNERACION_MAXIMO(tipo_remunerativo) / 30 * cantidad_dias_vacaciones
                            rowLog.EVENTO = "Vacaciones " & tipo_remunerativo & " mas adicionales supera máximo."
                        End If
                    Else ' si no existe remuneracion_maxima evaluo la minima
                        '   ,si me pase de la minima, cargo lo realmente pagado
                        '   ,si no me pasa, cargo lo minimo existente a pagar (que puede o no ser lo que pague) es decir la minima
                        If SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) <> Decimal.MinValue Then
                            ' Only a minimum is set here. For example, min 60000 and 5 days give a
                            ' floor of 10000, so 8000 of vacation pay is reported as 10000 and the
                            ' event is logged.
                            If conceptos_e_imputables_contribuciones_rama(tipo_remunerativo) >= CDec(SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) / 30 * cantidad_dias_vacaciones) Then
                                vacaciones_actual = conceptos_e_imputables_contribuciones_rama(tipo_remunerativo)
                            Else ' pague menos, cargo el minimo nuevamente aunque no paga todo el minimo
                                vacaciones_actual = SICOSS_REMUNERACION_MINIMO(tipo_remunerativo) / 30 * cantidad_dias_vacaciones
                                rowLog.EVENTO = "Vacaciones " & tipo_remunerativo & " inferior al mínimo."
                            End If
                        Else ' No existe ni maximo ni minimo, cargo el importe pagado (puede ser cero)
                            vacaciones_actual = conceptos_e_imputables_contribuciones_rama(tipo_remunerativo)
                        End If
                    End If

                    ' TOTAL DE REMUNERACIONES DEL GRUPO ACTUALES (remunerativo + sac + vacaciones)

                    total_remunerativo(tipo_remunerativo) = remunerativo_actual + sac_actual + vacaciones_actual

                End If

            Next

            ' EVENTO stays DBNull unless some clamp assigned it, so the null test must come before
            ' the value is read. The row is added at most once per legajo, after all groups have
            ' been processed.
            If Not rowLog.IsNull("EVENTO") AndAlso rowLog("EVENTO").ToString <> "" Then
                dtLog.AddLOGRow(rowLog)
            End If

            ''''''''' FAMILIARES ''''''''''''''

            ' CONYUGE_POSIBLE como PARENTESCO = 2 (conyuge)

            Dim sqlCANTIDAD_FAMILIARES_POSIBLES_CONYUGE As String = "SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES " & _
                "WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO And TIPO_PARENTESCO = " & 2

            ' The spouse flag is true when at least one family row with TIPO_PARENTESCO 2 exists.
            ' The @ANIO and @MES parameters are bound but not used by this query.
            Using cmd As New SqlCommand(sqlCANTIDAD_FAMILIARES_POSIBLES_CONYUGE, con)
                AgregarParametrosSQL(cmd, legajo)
                If CInt(cmd.ExecuteScalar) > 0 Then
                    agregar_conyuge = True
                Else
                    agregar_conyuge = False
                End If
            End Using

            ' HIJOS_POSIBLES como PARENTESCO = 1 (hijos)

            Dim sqlCANTIDAD_FAMILIARES_POSIBLES_HIJOS As String = "SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES " & _
                "WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO And TIPO_PARENTESCO = " & 1

            ' Number of family rows with TIPO_PARENTESCO 1, converted to Short for the row; 0 when
            ' there are none.
            Using cmd As New SqlCommand(sqlCANTIDAD_FAMILIARES_POSIBLES_HIJOS, con)
                AgregarParametrosSQL(cmd, legajo)
                cantidad_de_hijos = CShort(cmd.ExecuteScalar)
            End Using

            ''''''''' SITUACIONES DE REVISTA DEL PERIODO ''''''''''''''

            Dim sqlSituacionesRevista As String = "SELECT * " & _
                "FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS " & _
                "WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO And " & _
                "YEAR(FECHA) * 100 + MONTH(FECHA) <= @PERIODO " & _
                "ORDER BY FECHA DESC"
            ' Reads the situation history up to the active period, newest first. At most the three
            ' newest rows are used, depending on whether each one started inside the active month.
            Using cmd As New SqlCommand(sqlSituacionesRevista, con)
                AgregarParametrosSQL(cmd, legajo)
                ' @PERIODO is year * 100 + month, the same shape as the YEAR(FECHA) * 100 +
                ' MONTH(FECHA) expression. Month 3 of year Y gives Y * 100 + 3, so every row dated
                ' in that month or earlier qualifies, whatever its day.
                cmd.Parameters.AddWithValue("@PERIODO", CInt(SJ_ANIO_ACTIVADO) * 100 + CInt(SJ_MES_ACTIVADO))
                Dim rdlector = cmd.ExecuteReader
                ' The first row is the newest situation dated on or before the period. The reads
                ' below expect at least one such history row to exist for the legajo.
                rdlector.Read()

                ' SITUACION 1
                situacion_revista(1) = Format(rdlector.Item("CODIGO"), "00")

                ' A change dated inside the active month keeps its own day of the month. Otherwise
                ' the day is "01", because that situation was already in force when the month
                ' began.
                If Year(rdlector.Item("fecha")) = SJ_ANIO_ACTIVADO And Month(rdlector.Item("FECHA")) = SJ_MES_ACTIVADO Then
                    dia_situacion(1) = Format(rdlector.Item("FECHA"), "dd")
                Else
                    dia_situacion(1) = "01"
                End If

                revista_actual = 1

                ' SITUACION 2
                If dia_situacion(1) > "01" Then

                    ' A newest situation starting after day 01 means an older one covered the
                    ' start of the month, so the next row is read. Format "dd" always gives two
                    ' digits, so the string comparison orders days correctly ("15" > "01"). The
                    ' older row takes slot 1 and the newer one moves to slot 2, which keeps the
                    ' slots in date order.
                    If rdlector.Read Then
                        ' SITUACION 1
                        situacion_revista_actual = situacion_revista(1)
                        Dim dia_situacion_actual = dia_situacion(1)

                        ' SITUACION 2
                        situacion_revista(1) = Format(rdlector.Item("CODIGO"), "00")

                        If Year(rdlector.Item("FECHA")) = SJ_ANIO_ACTIVADO And Month(rdlector.Item("FECHA")) = SJ_MES_ACTIVADO Then
                            dia_situacion(1) = Format(rdlector.Item("FECHA"), "dd")
                        Else
                            dia_situacion(1) = "01"
                        End If

                        ' SITUACION 2
                        situacion_revista(2) = situacion_revista_actual
                        dia_situacion(2) = dia_situacion_actual
                        ' Trace: situation A began in an earlier month and B began on day 15.
                        ' After this step slot 1 is A with "01", slot 2 is B with "15", and
                        ' revista_actual is 2, so B is the current code.
                        revista_actual = 2

                        ' If the second-newest situation also began mid-month, both move up one
                        ' slot and a third row is read into slot 1. No more rows are read after
                        ' that, so at most three situations are reported for the month.
                        If (dia_situacion(1) > "01") Then

                            ' SITUACION 1
                            Dim situacion_revista_actual_1 = situacion_revista(1)
                            Dim dia_situacion_actual_1 = dia_situacion(1)

                            ' SITUACION 2
                            Dim situacion_revista_actual_2 = situacion_revista(2)
                            Dim dia_situacion_actual_2 = dia_situacion(2)

                            ' When no older row exists, the slots keep what was already set. The
                            ' second-newest row stays in slot 1 with its mid-month day, and
                            ' revista_actual stays 2.
                            If rdlector.Read Then

                                ' SITUACION 3
                                situacion_revista(2) = situacion_revista_actual_1
                                dia_situacion(2) = dia_situacion_actual_1

                                situacion_revista(3) = situacion_revista_actual_2
                                dia_situacion(3) = dia_situacion_actual_2

                                revista_actual = 3

                                ' SITUACION 1
                                situacion_revista(1) = Format(rdlector.Item("CODIGO"), "00")

                                If Year(rdlector.Item("fecha")) = SJ_ANIO_ACTIVADO And Month(rdlector.Item("FECHA")) = SJ_MES_ACTIVADO Then
                                    dia_situacion(1) = Format(rdlector.Item("FECHA"), "dd")
                                Else
                                    dia_situacion(1) = "01"
                                End If

                            End If

                        End If

                    End If

                End If

                rdlector.Close()

            End Using

            ' The current code is the newest situation. It decides whether the zero-remuneration
            ' check below applies.
            situacion_revista_actual = situacion_revista(revista_actual)

            ' The time unit comes from the convenio of the legajo's category, read through
            ' CODIGO_CATEGORIA in rLegajo. Dia_30 delegates to DiasTrabajadosMes30. Horas and Dia
            ' sum the CANTIDAD of concepts flagged SICOSS_HORAS_TRABAJADAS or
            ' SICOSS_DIAS_TRABAJADOS.
            Dim codigoUnidadTiempo As Short = oSJ_TABLA_CONVENIOS.SELECT_SICOSS_UNIDAD_TIEMPO(oSJ_TABLA_CATEGORIAS.CODIGO_CONVENIO(CInt(rLegajo("CODIGO_CATEGORIA"))))
            If codigoUnidadTiempo = UnidadTiempo.Dia_30 Then
                dias_trabajados_mes = mSJ_FUNCIONES_LEGAJOS.DiasTrabajadosMes30(legajo, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO)
                horas_trabajadas_mes = 0
            ElseIf codigoUnidadTiempo = UnidadTiempo.Horas Then
                ' With the LEFT JOIN and the inner ISNULL, a concept missing from
                ' SJ_TABLA_CONCEPTOS counts as not flagged and is left out. The outer ISNULL makes
                ' the scalar 0 instead of NULL when nothing matches, so CDec always receives a
                ' number.
                Dim sqlHorasTrabajadas As String = "SELECT ISNULL(SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD), 0) AS HORAS_TRABAJADAS " & _
                                                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                                    "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                                                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO AND " & _
                                                    "ISNULL(SJ_TABLA_CONCEPTOS.SICOSS_HORAS_TRABAJADAS, 0) = 1"
                Using cmd As New SqlCommand(sqlHorasTrabajadas, con)
                    AgregarParametrosSQL(cmd, legajo)
                    horas_trabajadas_mes = CDec(cmd.ExecuteScalar)
                End Using
                dias_trabajados_mes = 0
            ElseIf codigoUnidadTiempo = UnidadTiempo.Dia Then
                ' Same query shape as for hours, but filtered on SICOSS_DIAS_TRABAJADOS. The
                ' column alias is HORAS_TRABAJADAS, although the value read here is days.
                Dim sqlDiasTrabajados As String = "SELECT ISNULL(SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD), 0) AS HORAS_TRABAJADAS " & _
                                                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                                    "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                                                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO AND " & _
                                                    "ISNULL(SJ_TABLA_CONCEPTOS.SICOSS_DIAS_TRABAJADOS, 0) = 1"
                Using cmd As New SqlCommand(sqlDiasTrabajados, con)
                    AgregarParametrosSQL(cmd, legajo)
                    dias_trabajados_mes = CDec(cmd.ExecuteScalar)
                End Using
                ' Day counts are capped at 30. For example, concepts totalling 31 days report 30.
                If dias_trabajados_mes > 30 Then dias_trabajados_mes = 30
                horas_trabajadas_mes = 0
            End If

            Dim codigoZona As Short
            ' A null zone becomes 0. Validation treats 0 as "zone not set" and rejects the legajo.
            If Not rLegajo.Item("SICOSS_CODIGO_ZONA") Is DBNull.Value Then
                codigoZona = CShort(rLegajo.Item("SICOSS_CODIGO_ZONA"))
            Else
                codigoZona = 0
            End If

            ' Agregamos al padron_931
            Dim todo_ok As Boolean = True
            Dim textoError As String = ""
            If cuil = "" Then
                textoError = "No tiene CUIL."
                todo_ok = False
            End If
            ' Slot 11 holds the SAC amount. SAC paid with no months would have shrunk the SAC
            ' limits to zero in the group loop, so it is rejected here.
            If todo_ok And totales_por_tipo(11) <> 0 And cantidad_meses_sac = 0 Then
                textoError = "Debe indicar la cantidad de meses trabajados en el campo " & _
                    "CANTIDAD del concepto de pago de SAC."
                todo_ok = False
            End If
            ' Slot 14 holds the vacation amount. Vacation pay with no days would have made the
            ' vacation limits zero in the same way.
            If todo_ok And totales_por_tipo(14) <> 0 And cantidad_dias_vacaciones = 0 Then
                textoError = "Debe indicar la cantidad de días de vacaciones en el " & _
                    "campo CANTIDAD del concepto de pago de Vacaciones."
                todo_ok = False
            End If

            ' SICOSS_tiporem
            If todo_ok And situacion_revista_actual = "01" AndAlso
                totales_por_tipo(10) +
                totales_por_tipo(11) +
                totales_por_tipo(12) +
                totales_por_tipo(14) +
                totales_por_tipo(17) +
                totales_por_tipo(18) = 0 Then
                ' This check applies only when the current situation is "01". It fails when types
                ' 10, 11, 12, 14, 17 and 18 sum to zero; for example, amounts of 100 and -100 in
                ' two of those slots also count as zero.
                textoError = "La suma de Sueldo + Adicionales + Premios + Importe Horas Extras + " & _
                    "SAC + Vacaciones arrojó cero."
                todo_ok = False
            End If

            If todo_ok And codigoZona = 0 Then
                textoError = "No estableció el código de zona."
                todo_ok = False
            End If
            If todo_ok AndAlso rLegajo.Item("SICOSS_CODIGO_SITUACION") Is DBNull.Value Then
                textoError = "Código de situación inválido."
                todo_ok = False
            End If
            If todo_ok AndAlso rLegajo.Item("SICOSS_CODIGO_CONDICION") Is DBNull.Value Then
                textoError = "Código de condición inválido."
                todo_ok = False
            End If
            If todo_ok AndAlso rLegajo.Item("SICOSS_CODIGO_ACTIVIDAD") Is DBNull.Value Then
                textoError = "Código de actividad inválido."
                todo_ok = False
            End If
            If todo_ok AndAlso rLegajo.Item("SICOSS_CODIGO_SINIESTRADO") Is DBNull.Value Then
                textoError = "Código de siniestrado."
                todo_ok = False
            End If
            If todo_ok AndAlso rLegajo.Item("SICOSS_PORC_APORTE_ADICIONAL_SS") Is DBNull.Value Then
                textoError = "Código de aporte adicional."
                todo_ok = False
            End If
            If todo_ok AndAlso rLegajo.Item("SICOSS_CODIGO_CONTRATACION") Is DBNull.Value Then
                textoError = "Código de contratación."
                todo_ok = False
            End If
            ' ToString on DBNull gives an empty string, so a null obra social code and a blank one
            ' both fail this check.
            If todo_ok AndAlso rLegajo.Item("SICOSS_CODIGO_OS").ToString = "" Then
                textoError = "Código de obra social inválido."
                todo_ok = False
            End If

            ' Totals by concept kind, used only to derive the expected remuneration and to fill
            ' the informational columns of the row.
            Dim remunerativo As Decimal = 0
            Dim descuento As Decimal = 0
            Dim sac As Decimal = 0
            Dim no_Remunerativo As Decimal = 0
            Dim redondeo As Decimal = 0
            Dim noImponibleIndemnizaciones As Decimal = 0
            Dim tipo_Sicoss_Otros_No_Imponibles As Decimal = 0
            Dim remuneracionOmitida931 As Decimal = 0
            Dim remuneracionEsperada As Decimal = 0

            Dim sqlREMUNERATIVO As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                    "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                    "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.Remunerativo & " AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            ' Remunerativo
            Using cmd As New SqlCommand(sqlREMUNERATIVO, con)
                ' These five per-kind sums filter the concept rows directly by CUIT, year, month
                ' and legajo, without the join to SJ_LIQUIDACIONES_RECIBOS used by the earlier
                ' queries. Their MONTO values are added unsigned; the discount total is subtracted
                ' later when the expected remuneration is computed.
                AgregarParametrosSQL(cmd, legajo)
                Dim rdlector = cmd.ExecuteReader
                If rdlector.Read Then
                    If Not rdlector.Item(0) Is DBNull.Value Then
                        remunerativo = CDec(rdlector.Item(0))
                    Else
                        remunerativo = 0
                    End If
                Else
                    remunerativo = 0
                End If
                rdlector.Close()
            End Using

            ' DESCUENTO
            Dim sqlDESCUENTO As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.Descuento & " AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            Using cmd As New SqlCommand(sqlDESCUENTO, con)
                AgregarParametrosSQL(cmd, legajo)
                Dim rdlector = cmd.ExecuteReader
                If rdlector.Read Then
                    If Not rdlector.Item(0) Is DBNull.Value Then
                        descuento = CDec(rdlector.Item(0))
                    Else
                        descuento = 0
                    End If
                Else
                    descuento = 0
                End If
                rdlector.Close()
            End Using

            ' SAC
            Dim sqlSAC As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.SAC & " AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            Using cmd As New SqlCommand(sqlSAC, con)
                AgregarParametrosSQL(cmd, legajo)
                Dim rdlector = cmd.ExecuteReader
                If rdlector.Read Then
                    If Not rdlector.Item(0) Is DBNull.Value Then
                        sac = CDec(rdlector.Item(0))
                    Else
                        sac = 0
                    End If
                Else
                    sac = 0
                End If
                rdlector.Close()
            End Using

            ' NO REMUNERATIVO
            Dim sqlNOREMUNERATIVO As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.No_Remunerativo & " AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            Using cmd As New SqlCommand(sqlNOREMUNERATIVO, con)
                AgregarParametrosSQL(cmd, legajo)
                Dim rdlector = cmd.ExecuteReader
                If rdlector.Read Then
                    If Not rdlector.Item(0) Is DBNull.Value Then
                        no_Remunerativo = CDec(rdlector.Item(0))
                    Else
                        no_Remunerativo = 0
                    End If
                Else
                    no_Remunerativo = 0
                End If
                rdlector.Close()
            End Using

            ' REDONDEO
            Dim sqlREDONDEO As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.Redondeo & " AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            Using cmd As New SqlCommand(sqlREDONDEO, con)
                AgregarParametrosSQL(cmd, legajo)
                Dim rdlector = cmd.ExecuteReader
                If rdlector.Read Then
                    If Not rdlector.Item(0) Is DBNull.Value Then
                        redondeo = CDec(rdlector.Item(0))
                    Else
                        redondeo = 0
                    End If
                Else
                    redondeo = 0
                End If
                rdlector.Close()
            End Using

            ' No imponible indemnizaciones
            Dim sqlNOREMUNERATIVO_NO_IMPONIBLE_INDEMNIZACIONES As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Descuento & " THEN MONTO ELSE -1 * MONTO END) " & _
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                "SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                "SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 0 AND " & _
                "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 22 & " AND " & _
                "(SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.Remunerativo & " OR " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.Descuento & " OR " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.SAC & " OR " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.No_Remunerativo & " OR " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.Redondeo & ") AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            ' Indemnity amounts: signed sum of TIPO_SICOSS 22 concepts of the five kinds, counted
            ' only while the legajo is not flagged SICOSS_OMITIR_931.
            Using cmd As New SqlCommand(sqlNOREMUNERATIVO_NO_IMPONIBLE_INDEMNIZACIONES, con)
                AgregarParametrosSQL(cmd, legajo)
                Dim rdlector = cmd.ExecuteReader
                If rdlector.Read Then
                    If Not rdlector.Item(0) Is DBNull.Value Then
                        noImponibleIndemnizaciones = CDec(rdlector.Item(0))
                    Else
                        noImponibleIndemnizaciones = 0
                    End If
                Else
                    noImponibleIndemnizaciones = 0
                End If
                rdlector.Close()
            End Using

            ' Remuneracion de legajos que se omiten en el 931
            Dim sqlOMITIDOS_931 As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Descuento & " THEN MONTO ELSE -1 * MONTO END) " & _
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                "SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                "SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 1 AND " & _
                "(SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.Remunerativo & " OR " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.Descuento & " OR " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.SAC & " OR " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.No_Remunerativo & " OR " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.Redondeo & ") AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            ' For a legajo flagged SICOSS_OMITIR_931 = 1, this takes the whole signed amount of
            ' the five kinds. In that case the type 22 and type 23 sums above and below are 0,
            ' because those queries require the flag to be 0.
            Using cmd As New SqlCommand(sqlOMITIDOS_931, con)
                AgregarParametrosSQL(cmd, legajo)
                Dim rdlector = cmd.ExecuteReader
                If rdlector.Read Then
                    If Not rdlector.Item(0) Is DBNull.Value Then
                        remuneracionOmitida931 = CDec(rdlector.Item(0))
                    Else
                        remuneracionOmitida931 = 0
                    End If
                Else
                    remuneracionOmitida931 = 0
                End If
                rdlector.Close()
            End Using

            ' Otros no imponibles
            Dim sqlOTROS_NO_IMPONIBLES As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Descuento & " THEN MONTO ELSE -1 * MONTO END) " & _
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                "SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                "SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 0 AND " & _
                "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 23 & " AND " & _
                "(SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.Remunerativo & " OR " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.Descuento & " OR " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.SAC & " OR " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.No_Remunerativo & " OR " & _
                "SJ_TABLA_CONCEPTOS.TIPO = " & TipoConcepto.Redondeo & ") AND " & _
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            ' Other non-taxable amounts: signed sum of TIPO_SICOSS 23 concepts, under the same
            ' non-omitted condition as the indemnities.
            Using cmd As New SqlCommand(sqlOTROS_NO_IMPONIBLES, con)
                AgregarParametrosSQL(cmd, legajo)
                Dim rdlector = cmd.ExecuteReader
                If rdlector.Read Then
                    If Not rdlector.Item(0) Is DBNull.Value Then
                        tipo_Sicoss_Otros_No_Imponibles = CDec(rdlector.Item(0))
                    Else
                        tipo_Sicoss_Otros_No_Imponibles = 0
                    End If
                Else
                    tipo_Sicoss_Otros_No_Imponibles = 0
                End If
                rdlector.Close()
            End Using


            ' no imponible 931
            Dim totalREMUNERATIVO_931 As Decimal = remunerativo - descuento + sac + no_Remunerativo + redondeo

            Dim totalSEAC_931 As Decimal = noImponibleIndemnizaciones + tipo_Sicoss_Otros_No_Imponibles + remuneracionOmitida931

            ' Net pay minus the non-taxable and omitted parts. Example: remunerativo 1000,
            ' descuento 100, sac 500, no_Remunerativo 200, redondeo 0.40, indemnities 50, omitted
            ' 0 and others 30 give 1000 - 100 + 500 + 200 + 0.40 - 50 - 0 - 30 = 1520.40. The
            ' result is exported as REMUNERACION_ESPERADA_9.
            remuneracionEsperada = remunerativo - descuento + sac + no_Remunerativo + redondeo - noImponibleIndemnizaciones - remuneracionOmitida931 - tipo_Sicoss_Otros_No_Imponibles

            Dim dr As Decimal = remuneracionEsperada - total_remunerativo(9)

            Dim rowPadron As DataSetLISTADOS_SICOSS.REGISTROS931Row
            rowPadron = dtPadron.NewREGISTROS931Row
            rowPadron.LEGAJO = legajo
            ' The exported CUIL and name come from the master row in rLegajo, not from the CUIL
            ' looked up at the start of the method.
            rowPadron.CUIL = rLegajo("cuil").ToString
            rowPadron.NOMBRE = rLegajo("nombre").ToString
            rowPadron.LOCALIDAD = rLegajo("sicoss_localidad").ToString
            rowPadron.CONYUGE = agregar_conyuge
            rowPadron.CANTIDAD_HIJOS = cantidad_de_hijos
            ' Each coded field is set only when the master row holds a value. A null leaves the
            ' column at its default; validation has already flagged the nulls that matter.
            If Not rLegajo.Item("SICOSS_CODIGO_SITUACION") Is DBNull.Value Then
                rowPadron.CODIGO_SITUACION = CShort(rLegajo("SICOSS_CODIGO_SITUACION"))
            End If
            If Not rLegajo.Item("SICOSS_CODIGO_CONDICION") Is DBNull.Value Then
                rowPadron.CODIGO_CONDICION = CShort(rLegajo("SICOSS_CODIGO_CONDICION"))
            End If
            If Not rLegajo.Item("SICOSS_CODIGO_ACTIVIDAD") Is DBNull.Value Then
                rowPadron.CODIGO_ACTIVIDAD = CShort(rLegajo("SICOSS_CODIGO_ACTIVIDAD"))
            End If
            If Not rLegajo.Item("SICOSS_CODIGO_SINIESTRADO") Is DBNull.Value Then
                rowPadron.CODIGO_SINIESTRADO = CShort(rLegajo("SICOSS_CODIGO_SINIESTRADO"))
            End If
            rowPadron.CODIGO_ZONA = codigoZona
            If Not rLegajo.Item("SICOSS_PORC_APORTE_ADICIONAL_SS") Is DBNull.Value Then
                rowPadron.PORCENTAJE_APORTE_ADICIONAL_SS = CDec(rLegajo("SICOSS_PORC_APORTE_ADICIONAL_SS"))
            End If
            If Not rLegajo.Item("SICOSS_CODIGO_CONTRATACION") Is DBNull.Value Then
                rowPadron.CODIGO_CONTRATACION = CShort(rLegajo("SICOSS_CODIGO_CONTRATACION"))
            End If
            If rLegajo("SICOSS_CODIGO_OS").ToString <> "" Then
                rowPadron.CODIGO_OBRA_SOCIAL = rLegajo("SICOSS_CODIGO_OS").ToString
            End If
            If Not rLegajo.Item("SICOSS_CORRESPONDE_REDUCCION") Is DBNull.Value Then
                rowPadron.CORRESPONDE_REDUCCION = CBool(rLegajo("SICOSS_CORRESPONDE_REDUCCION"))
            End If
            If Not rLegajo.Item("SICOSS_TRABAJADOR_CONVENCIONADO") Is DBNull.Value Then
                rowPadron.TRABAJADOR_CONVENCIONADO = CBool(rLegajo("SICOSS_TRABAJADOR_CONVENCIONADO"))
            End If
            rowPadron.TIPO_EMPLEADOR = TIPO_EMPLEADOR
            ' ADHERENTES_OS, SICOSS_PORC_TD, SICOSS_SCVO and sicoss_omitir_931 are converted
            ' without a null test, so the master row must hold values for them.
            rowPadron.ADHERENTES_OS = CShort(rLegajo("ADHERENTES_OS"))
            ' The slots are exported oldest first. Unused slots carry "01" and "00" from their
            ' initial values.
            rowPadron.CODIGO_SITUACION_REVISTA1 = situacion_revista(1)
            rowPadron.DIA_SITUACION_REVISTA1 = dia_situacion(1)
            rowPadron.CODIGO_SITUACION_REVISTA2 = situacion_revista(2)
            rowPadron.DIA_SITUACION_REVISTA2 = dia_situacion(2)
            rowPadron.CODIGO_SITUACION_REVISTA3 = situacion_revista(3)
            rowPadron.DIA_SITUACION_REVISTA3 = dia_situacion(3)
            rowPadron.DIAS_TRABAJADOS_MES = dias_trabajados_mes
            rowPadron.HORAS_TRABAJADAS_MES = horas_trabajadas_mes
            rowPadron.CANTIDAD_HORAS_EXTRAS = cantidad_HE
            rowPadron.PORCENTAJE_TAREA_DIFERENCIAL = CSng(rLegajo.Item("SICOSS_PORC_TD"))
            rowPadron.SCVO = CBool(rLegajo("SICOSS_SCVO"))
            ' Copies types 1 to 32 into the columns REMUNERACION_TIPO1 to REMUNERACION_TIPO32,
            ' with names built from the counter. Type 0 is summed but never exported.
            For i As Integer = 1 To 32
                rowPadron("REMUNERACION_TIPO" & i) = totales_por_tipo(i)
            Next
            rowPadron.REMUNERACION_TIPO31 = totales_por_tipo(31)
            rowPadron.REMUNERACION_TOTAL = remuneracion_total
            ' Copies the clamped group totals into REMUNERACION1 to REMUNERACION11; REMUNERACION10
            ' is always 0 because group 10 is skipped.
            For i As Integer = 1 To 11
                rowPadron("REMUNERACION" & i) = total_remunerativo(i)
            Next
            ' The LRT amounts come from types 15 (fixed) and 16 (variable), and their sum fills
            ' LRT_TOTAL_PAGADO. The SCVO amount comes from type 21.
            rowPadron.LRT_FIJO_PAGADO = totales_por_tipo(15)
            rowPadron.LRT_VARIABLE_PAGADO = totales_por_tipo(16)
            rowPadron.LRT_TOTAL_PAGADO = totales_por_tipo(15) +
                totales_por_tipo(16)
            rowPadron.SCVO_PAGADO = totales_por_tipo(21)
            rowPadron.OMITIR931 = CBool(rLegajo("sicoss_omitir_931"))
            ' These two fields carry the validation outcome, so every legajo appears in dtPadron
            ' whether it passed or not.
            rowPadron.VALIDO = todo_ok
            rowPadron.DESCRIPCION_ERROR = textoError
            rowPadron.REMUNERATIVOS = remunerativo
            rowPadron.DESCUENTO = descuento
            rowPadron.SAC = sac
            rowPadron.NO_REMUNERATIVOS = no_Remunerativo
            rowPadron.REDONDEO = redondeo
            rowPadron.NO_IMPONIBLE_INDEMNIZACIONES = noImponibleIndemnizaciones
            rowPadron.TIPO_SICOSS_OTROS_NO_IMPONIBLES = tipo_Sicoss_Otros_No_Imponibles
            rowPadron.REMUNERACION_ESPERADA_9 = remuneracionEsperada
            rowPadron.RENGLON = 0
            dtPadron.AddREGISTROS931Row(rowPadron)

        End Using

    End Sub

    Private Sub AgregarParametrosSQL(cmd As SqlCommand, legajo As Integer)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
        cmd.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
    End Sub

End Class
