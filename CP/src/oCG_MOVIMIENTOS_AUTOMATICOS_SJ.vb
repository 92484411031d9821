' Builds the monthly salary and contribution journal entries for one company register and one
' period in an in-memory dataset, shows them in a report, and writes the balanced ones to the
' ledger in a single transaction. Inicializa must run first. It fixes ANIO and MES, creates an
' empty dsASIENTOS and restarts the temporary entry counter that both calculation functions share.
' Each calculation first confirms that a liquidation exists. It then adds one ASIENTOS row, sums
' receipt concepts by type and account into IMPUTACIONES lines, and adds a counterpart line on a
' fixed account. Finally it nets each line to one side and marks the entry VALIDO only when its
' debits equal its credits. Failures come back as a False result with a message in LAST_ERROR.
' CREATE_REPORT binds the whole dataset to a report, and GRABAR_ASIENTOS saves only the VALIDO
' entries, under fresh ledger numbers.
Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Every member is Shared, so the process holds one set of period, dataset and counter. Two callers
''' working on different periods at the same time would overwrite each other's ANIO, MES and
''' dsASIENTOS.
''' </summary>
Public Class oCG_MOVIMIENTOS_AUTOMATICOS_SJ
    ''' <summary>
    ''' The period set by Inicializa. It is bound as a query parameter in every concept query, and
    ''' it also builds the entry date and description.
    ''' </summary>
    Private Shared ANIO As Int16
    Private Shared MES As Int16
    ''' <summary>
    ''' Holds every entry built since the last Inicializa. ASIENTOS rows carry the temporary NUMERO,
    ''' and IMPUTACIONES rows are found by the pair (NUMERO, REGISTRO_CUENTA). CREATE_REPORT and
    ''' GRABAR_ASIENTOS read this dataset directly.
    ''' </summary>
    Public Shared dsASIENTOS As DataSetCG_Movimientos_automaticos_sj_grabar
    ''' <summary>
    ''' The temporary entry number inside dsASIENTOS. It grows only when a calculation finds a
    ''' liquidation, and it ties IMPUTACIONES rows to their ASIENTOS row until GRABAR_ASIENTOS asks
    ''' the ledger for real numbers.
    ''' </summary>
    Private Shared NUMERO_ASIENTO As Int32

    ''' <summary>
    ''' The message of the most recent failure. Nothing in this class clears it, so it only
    ''' describes the call that just returned False.
    ''' </summary>
    Public Shared LAST_ERROR As String
    ''' <summary>
    ''' Call this before either calculation. Replacing dsASIENTOS discards any entries built
    ''' earlier, and setting NUMERO_ASIENTO to 0 makes the next entry number 1.
    ''' </summary>
    Public Shared Sub Inicializa(ByVal pAnio As Int16, ByVal pMes As Int16)
        ANIO = pAnio
        MES = pMes
        dsASIENTOS = New DataSetCG_Movimientos_automaticos_sj_grabar
        NUMERO_ASIENTO = 0
    End Sub
    ''' <summary>
    ''' Returns True only when a salary entry was built and its lines balance. It returns False in
    ''' three cases: no liquidation exists, a concept or the Neto account points to an unknown
    ''' account code, or the final debit and credit sums differ. An early return for an unknown code
    ''' leaves the ASIENTOS row and any lines built so far in dsASIENTOS, without assigning VALIDO.
    ''' </summary>
    Public Shared Function CalculoAsientoSueldos() As Boolean
        ' Set on the failure paths that do not return at once. The function returns its negation
        ' after the connection is disposed.
        Dim bError As Boolean
        bError = False
        ' This connection serves only the existence check. The concept queries below run through
        ' SqlDataAdapter objects built from the connection string, which open their own
        ' connections.
        Using CON As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CON.Open()
            Dim bFound As Boolean
            ' Any SJ_LIQUIDACIONES row for the register and period is enough. Without one, no
            ' entry is created and NUMERO_ASIENTO keeps its value.
            Using CMD As New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", CON)
                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@ANIO", ANIO)
                CMD.Parameters.AddWithValue("@MES", MES)
                ' COUNT(*) always yields exactly one row, so ExecuteScalar returns a number, which
                ' is zero when nothing matches.
                bFound = CType(CMD.ExecuteScalar, Integer) > 0
            End Using
            If bFound Then
                Dim drIMPUTACION As DataSetCG_Movimientos_automaticos_sj_grabar.IMPUTACIONESRow
                ' The line counter for this entry only. Each new account line takes the next
                ' value, so lines are numbered in the order their accounts first appear across all
                ' the passes below.
                Dim PROXIMO_RENGLON As Int32
                PROXIMO_RENGLON = 0
                ' The next temporary number is claimed before any line exists, because every line
                ' lookup below is keyed on it.
                NUMERO_ASIENTO = NUMERO_ASIENTO + 1
                Dim drASIENTO As DataSetCG_Movimientos_automaticos_sj_grabar.ASIENTOSRow
                drASIENTO = dsASIENTOS.ASIENTOS.NewASIENTOSRow
                drASIENTO.NUMERO = NUMERO_ASIENTO
                drASIENTO.TIPO_AUTOMATICO = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.SueldosDevengados
                drASIENTO.ANIO = ANIO
                drASIENTO.MES = MES
                ' Day 0 of the following month rolls back to the last day of MES. For MES = 12 the
                ' month argument is 13, which DateSerial carries into the next year before
                ' stepping back to the last day of month 12 of ANIO.
                drASIENTO.FECHA = DateSerial(ANIO, MES + 1, 0)
                ' Format pads the month to two digits, so MES = 3 writes "03" before the slash and
                ' the year.
                drASIENTO.DESCRIPCION = "SUELDOS MES " & Format(MES, "00") & "/" & ANIO.ToString
                ' The header row is added before its lines exist. An early return below therefore
                ' leaves this entry in dsASIENTOS with an incomplete set of lines.
                dsASIENTOS.ASIENTOS.AddASIENTOSRow(drASIENTO)
                Dim SQL_QUERY As String

                ' Totals MONTO for each concept and account pair of one concept type, for this
                ' register and period. The INNER JOIN matches on the mapping table's own
                ' CODIGO_CONCEPTO, so only concepts that have a mapping for REGISTRO_CUIT produce
                ' rows. Amounts of unmapped concepts are left out of the entry.
                SQL_QUERY = "SELECT SJ_TABLA_CONCEPTOS.CODIGO AS CODIGO_CONCEPTO, " &
               "SJ_TABLA_CONCEPTOS.DESCRIPCION AS DESCRIPCION_CONCEPTO, " &
               "SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA, " &
               "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS TOTAL_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
               "LEFT JOIN SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS ON SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
               "INNER JOIN SJ_TABLA_CONCEPTOS ON  SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO " &
               "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = @TIPO " &
               "GROUP BY SJ_TABLA_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA " &
               "ORDER BY SJ_TABLA_CONCEPTOS.CODIGO"
                ' Fill opens and closes the adapter's own connection around the query,
                ' independently of CON.
                Using DA As New SqlDataAdapter(SQL_QUERY, CADENA_CONEXION_SQLSERVER)
                    DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    DA.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
                    DA.SelectCommand.Parameters.AddWithValue("@MES", MES)
                    ' This first pass takes the remunerative concepts. The SQL text is the same in
                    ' every pass, and only the @TIPO value bound here changes.
                    DA.SelectCommand.Parameters.AddWithValue("@TIPO", mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo)
                    Dim DT As New DataTable
                    ' Fill adds one DataRow per grouped result. An empty result skips the loop and
                    ' adds no lines for this type.
                    DA.Fill(DT)
                    ' Rows arrive ordered by concept code, and that order decides which new
                    ' account gets the next line number.
                    For IND As Integer = 0 To DT.Rows.Count - 1
                        Dim dr As DataRow
                        dr = DT.Rows(IND)
                        Dim CODIGO_CUENTA As String
                        CODIGO_CUENTA = dr.Item("CODIGO_CUENTA").ToString
                        ' The first unknown code ends the whole calculation. LAST_ERROR names the
                        ' code, the concept code and the concept description so that the mapping
                        ' can be corrected.
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA & " asignado para " & dr.Item("CODIGO_CONCEPTO").ToString & " - " & dr.Item("DESCRIPCION_CONCEPTO").ToString & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA As Int32
                        ' A line is identified by this internal account key, not by the code. The
                        ' lookup below finds an existing line by entry number and key.
                        REGISTRO_CUENTA = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA)
                        ' When a line already exists, it is reused. Every concept from this pass
                        ' or any later pass that maps to the same account therefore accumulates on
                        ' one line.
                        drIMPUTACION = dsASIENTOS.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO, REGISTRO_CUENTA)
                        If drIMPUTACION Is Nothing Then
                            ' Incremented only when a new line is created, so reused lines keep
                            ' the number they got first.
                            PROXIMO_RENGLON = PROXIMO_RENGLON + 1
                            drIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                            drIMPUTACION.NUMERO = NUMERO_ASIENTO
                            drIMPUTACION.RENGLON = PROXIMO_RENGLON
                            drIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA
                            drIMPUTACION.CODIGO = CODIGO_CUENTA
                            drIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA)
                            drIMPUTACION.IMPORTE_DEBE = 0
                            drIMPUTACION.IMPORTE_HABER = 0
                            ' Both sides start at zero so the additions below can always
                            ' accumulate onto the line.
                            dsASIENTOS.IMPUTACIONES.Rows.Add(drIMPUTACION)

                        End If
                        ' A positive total adds to DEBE. A zero or negative total adds its
                        ' absolute value to HABER, so -40 adds 40 to HABER and zero changes
                        ' nothing.
                        If CType(dr.Item("TOTAL_MONTO"), Decimal) > 0 Then
                            drIMPUTACION.IMPORTE_DEBE = drIMPUTACION.IMPORTE_DEBE + CType(dr.Item("TOTAL_MONTO"), Decimal)
                        Else
                            drIMPUTACION.IMPORTE_HABER = drIMPUTACION.IMPORTE_HABER + CType(dr.Item("TOTAL_MONTO"), Decimal) * -1
                        End If
                    Next
                End Using


                ' The query repeats the first pass exactly. The @TIPO value bound below selects
                ' the discount concepts instead.
                SQL_QUERY = "SELECT SJ_TABLA_CONCEPTOS.CODIGO AS CODIGO_CONCEPTO, " &
               "SJ_TABLA_CONCEPTOS.DESCRIPCION AS DESCRIPCION_CONCEPTO, " &
               "SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA, " &
               "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS TOTAL_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
               "LEFT JOIN SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS ON SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
               "INNER JOIN SJ_TABLA_CONCEPTOS ON  SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO " &
               "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = @TIPO " &
               "GROUP BY SJ_TABLA_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA " &
               "ORDER BY SJ_TABLA_CONCEPTOS.CODIGO"
                Using DA As New SqlDataAdapter(SQL_QUERY, CADENA_CONEXION_SQLSERVER)
                    DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    DA.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
                    DA.SelectCommand.Parameters.AddWithValue("@MES", MES)
                    DA.SelectCommand.Parameters.AddWithValue("@TIPO", mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento)
                    Dim DT As New DataTable
                    DA.Fill(DT)
                    For IND As Integer = 0 To DT.Rows.Count - 1
                        Dim dr As DataRow
                        dr = DT.Rows(IND)
                        Dim CODIGO_CUENTA As String
                        CODIGO_CUENTA = dr.Item("CODIGO_CUENTA").ToString
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA & " asignado para " & dr.Item("CODIGO_CONCEPTO").ToString & " - " & dr.Item("DESCRIPCION_CONCEPTO").ToString & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA As Int32
                        REGISTRO_CUENTA = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA)
                        drIMPUTACION = dsASIENTOS.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO, REGISTRO_CUENTA)
                        If drIMPUTACION Is Nothing Then
                            PROXIMO_RENGLON = PROXIMO_RENGLON + 1
                            drIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                            drIMPUTACION.NUMERO = NUMERO_ASIENTO
                            drIMPUTACION.RENGLON = PROXIMO_RENGLON
                            drIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA
                            drIMPUTACION.CODIGO = CODIGO_CUENTA
                            drIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA)
                            drIMPUTACION.IMPORTE_DEBE = 0
                            drIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS.IMPUTACIONES.Rows.Add(drIMPUTACION)

                        End If
                        ' Discount concepts use the opposite sign rule. A positive amount
                        ' goes to HABER, and a negative one goes to DEBE as its absolute value.
                        ' Lines whose accounts were already used above are reused, so both sign
                        ' rules can land on the same line.
                        If CType(dr.Item("TOTAL_MONTO"), Decimal) > 0 Then
                            ' For example, a remunerative total of 1000 and a discount total of
                            ' 150 on different accounts give DEBE 1000 on one line and HABER 150
                            ' on the other.
                            drIMPUTACION.IMPORTE_HABER = drIMPUTACION.IMPORTE_HABER + CType(dr.Item("TOTAL_MONTO"), Decimal)
                        Else
                            drIMPUTACION.IMPORTE_DEBE = drIMPUTACION.IMPORTE_DEBE + CType(dr.Item("TOTAL_MONTO"), Decimal) * -1
                        End If
                    Next
                End Using


                ' The passes for SAC, NoRemunerativo, Redondeo and AsignacionFamiliar
                ' post like the remunerative one, with
                ' positive to DEBE and negative to HABER. Only @TIPO differs.
                SQL_QUERY = "SELECT SJ_TABLA_CONCEPTOS.CODIGO AS CODIGO_CONCEPTO, " &
              "SJ_TABLA_CONCEPTOS.DESCRIPCION AS DESCRIPCION_CONCEPTO, " &
              "SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA, " &
              "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS TOTAL_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
              "LEFT JOIN SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS ON SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
              "INNER JOIN SJ_TABLA_CONCEPTOS ON  SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO " &
              "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
              "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
              "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
              "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = @TIPO " &
              "GROUP BY SJ_TABLA_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA " &
              "ORDER BY SJ_TABLA_CONCEPTOS.CODIGO"
                ' drIMPUTACION and PROXIMO_RENGLON are shared with the earlier passes, so line
                ' numbering continues from where the discount pass stopped.
                Using DA As New SqlDataAdapter(SQL_QUERY, CADENA_CONEXION_SQLSERVER)
                    DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    DA.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
                    DA.SelectCommand.Parameters.AddWithValue("@MES", MES)
                    ' Contribucion concepts are not among the types these passes request. They are
                    ' handled by CalculoAsientoContribuciones.
                    DA.SelectCommand.Parameters.AddWithValue("@TIPO", mSJ_TIPOS.SJ_TiposConceptoENUM.SAC)
                    Dim DT As New DataTable
                    DA.Fill(DT)
                    For IND As Integer = 0 To DT.Rows.Count - 1
                        Dim dr As DataRow
                        dr = DT.Rows(IND)
                        Dim CODIGO_CUENTA As String
                        CODIGO_CUENTA = dr.Item("CODIGO_CUENTA").ToString
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA & " asignado para " & dr.Item("CODIGO_CONCEPTO").ToString & " - " & dr.Item("DESCRIPCION_CONCEPTO").ToString & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA As Int32
                        REGISTRO_CUENTA = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA)
                        drIMPUTACION = dsASIENTOS.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO, REGISTRO_CUENTA)
                        If drIMPUTACION Is Nothing Then
                            PROXIMO_RENGLON = PROXIMO_RENGLON + 1
                            drIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                            drIMPUTACION.NUMERO = NUMERO_ASIENTO
                            drIMPUTACION.RENGLON = PROXIMO_RENGLON
                            drIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA
                            drIMPUTACION.CODIGO = CODIGO_CUENTA
                            drIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA)
                            drIMPUTACION.IMPORTE_DEBE = 0
                            drIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS.IMPUTACIONES.Rows.Add(drIMPUTACION)

                        End If
                        If CType(dr.Item("TOTAL_MONTO"), Decimal) > 0 Then
                            drIMPUTACION.IMPORTE_DEBE = drIMPUTACION.IMPORTE_DEBE + CType(dr.Item("TOTAL_MONTO"), Decimal)
                        Else
                            drIMPUTACION.IMPORTE_HABER = drIMPUTACION.IMPORTE_HABER + CType(dr.Item("TOTAL_MONTO"), Decimal) * -1
                        End If
                    Next
                End Using

                SQL_QUERY = "SELECT SJ_TABLA_CONCEPTOS.CODIGO AS CODIGO_CONCEPTO, " &
               "SJ_TABLA_CONCEPTOS.DESCRIPCION AS DESCRIPCION_CONCEPTO, " &
               "SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA, " &
               "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS TOTAL_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
               "LEFT JOIN SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS ON SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
               "INNER JOIN SJ_TABLA_CONCEPTOS ON  SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO " &
               "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = @TIPO " &
               "GROUP BY SJ_TABLA_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA " &
               "ORDER BY SJ_TABLA_CONCEPTOS.CODIGO"
                Using DA As New SqlDataAdapter(SQL_QUERY, CADENA_CONEXION_SQLSERVER)
                    DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    DA.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
                    DA.SelectCommand.Parameters.AddWithValue("@MES", MES)
                    DA.SelectCommand.Parameters.AddWithValue("@TIPO", mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo)
                    Dim DT As New DataTable
                    DA.Fill(DT)
                    For IND As Integer = 0 To DT.Rows.Count - 1
                        Dim dr As DataRow
                        dr = DT.Rows(IND)
                        Dim CODIGO_CUENTA As String
                        CODIGO_CUENTA = dr.Item("CODIGO_CUENTA").ToString
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA & " asignado para " & dr.Item("CODIGO_CONCEPTO").ToString & " - " & dr.Item("DESCRIPCION_CONCEPTO").ToString & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA As Int32
                        REGISTRO_CUENTA = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA)
                        drIMPUTACION = dsASIENTOS.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO, REGISTRO_CUENTA)
                        If drIMPUTACION Is Nothing Then
                            PROXIMO_RENGLON = PROXIMO_RENGLON + 1
                            drIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                            drIMPUTACION.NUMERO = NUMERO_ASIENTO
                            drIMPUTACION.RENGLON = PROXIMO_RENGLON
                            drIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA
                            drIMPUTACION.CODIGO = CODIGO_CUENTA
                            drIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA)
                            drIMPUTACION.IMPORTE_DEBE = 0
                            drIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS.IMPUTACIONES.Rows.Add(drIMPUTACION)

                        End If
                        If CType(dr.Item("TOTAL_MONTO"), Decimal) > 0 Then
                            drIMPUTACION.IMPORTE_DEBE = drIMPUTACION.IMPORTE_DEBE + CType(dr.Item("TOTAL_MONTO"), Decimal)
                        Else
                            drIMPUTACION.IMPORTE_HABER = drIMPUTACION.IMPORTE_HABER + CType(dr.Item("TOTAL_MONTO"), Decimal) * -1
                        End If
                    Next
                End Using


                SQL_QUERY = "SELECT SJ_TABLA_CONCEPTOS.CODIGO AS CODIGO_CONCEPTO, " &
               "SJ_TABLA_CONCEPTOS.DESCRIPCION AS DESCRIPCION_CONCEPTO, " &
               "SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA, " &
               "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS TOTAL_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
               "LEFT JOIN SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS ON SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
               "INNER JOIN SJ_TABLA_CONCEPTOS ON  SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO " &
               "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = @TIPO " &
               "GROUP BY SJ_TABLA_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA " &
               "ORDER BY SJ_TABLA_CONCEPTOS.CODIGO"
                Using DA As New SqlDataAdapter(SQL_QUERY, CADENA_CONEXION_SQLSERVER)
                    DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    DA.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
                    DA.SelectCommand.Parameters.AddWithValue("@MES", MES)
                    ' Rounding totals can be negative. Such totals reach HABER as their absolute
                    ' value, following the remunerative rule described above.
                    DA.SelectCommand.Parameters.AddWithValue("@TIPO", mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo)
                    Dim DT As New DataTable
                    DA.Fill(DT)
                    For IND As Integer = 0 To DT.Rows.Count - 1
                        Dim dr As DataRow
                        dr = DT.Rows(IND)
                        Dim CODIGO_CUENTA As String
                        CODIGO_CUENTA = dr.Item("CODIGO_CUENTA").ToString
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA & " asignado para " & dr.Item("CODIGO_CONCEPTO").ToString & " - " & dr.Item("DESCRIPCION_CONCEPTO").ToString & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA As Int32
                        REGISTRO_CUENTA = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA)
                        drIMPUTACION = dsASIENTOS.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO, REGISTRO_CUENTA)
                        If drIMPUTACION Is Nothing Then
                            PROXIMO_RENGLON = PROXIMO_RENGLON + 1
                            drIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                            drIMPUTACION.NUMERO = NUMERO_ASIENTO
                            drIMPUTACION.RENGLON = PROXIMO_RENGLON
                            drIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA
                            drIMPUTACION.CODIGO = CODIGO_CUENTA
                            drIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA)
                            drIMPUTACION.IMPORTE_DEBE = 0
                            drIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS.IMPUTACIONES.Rows.Add(drIMPUTACION)

                        End If
                        If CType(dr.Item("TOTAL_MONTO"), Decimal) > 0 Then
                            drIMPUTACION.IMPORTE_DEBE = drIMPUTACION.IMPORTE_DEBE + CType(dr.Item("TOTAL_MONTO"), Decimal)
                        Else
                            drIMPUTACION.IMPORTE_HABER = drIMPUTACION.IMPORTE_HABER + CType(dr.Item("TOTAL_MONTO"), Decimal) * -1
                        End If
                    Next
                End Using

                SQL_QUERY = "SELECT SJ_TABLA_CONCEPTOS.CODIGO AS CODIGO_CONCEPTO, " &
               "SJ_TABLA_CONCEPTOS.DESCRIPCION AS DESCRIPCION_CONCEPTO, " &
               "SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA, " &
               "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS TOTAL_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
               "LEFT JOIN SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS ON SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
               "INNER JOIN SJ_TABLA_CONCEPTOS ON  SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO " &
               "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
               "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = @TIPO " &
               "GROUP BY SJ_TABLA_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA " &
               "ORDER BY SJ_TABLA_CONCEPTOS.CODIGO"
                Using DA As New SqlDataAdapter(SQL_QUERY, CADENA_CONEXION_SQLSERVER)
                    DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    DA.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
                    DA.SelectCommand.Parameters.AddWithValue("@MES", MES)
                    DA.SelectCommand.Parameters.AddWithValue("@TIPO", mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar)
                    Dim DT As New DataTable
                    DA.Fill(DT)
                    For IND As Integer = 0 To DT.Rows.Count - 1
                        Dim dr As DataRow
                        dr = DT.Rows(IND)
                        Dim CODIGO_CUENTA As String
                        CODIGO_CUENTA = dr.Item("CODIGO_CUENTA").ToString
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA & " asignado para " & dr.Item("CODIGO_CONCEPTO").ToString & " - " & dr.Item("DESCRIPCION_CONCEPTO").ToString & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA As Int32
                        REGISTRO_CUENTA = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA)
                        drIMPUTACION = dsASIENTOS.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO, REGISTRO_CUENTA)
                        If drIMPUTACION Is Nothing Then
                            PROXIMO_RENGLON = PROXIMO_RENGLON + 1
                            drIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                            drIMPUTACION.NUMERO = NUMERO_ASIENTO
                            drIMPUTACION.RENGLON = PROXIMO_RENGLON
                            drIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA
                            drIMPUTACION.CODIGO = CODIGO_CUENTA
                            drIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA)
                            drIMPUTACION.IMPORTE_DEBE = 0
                            drIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS.IMPUTACIONES.Rows.Add(drIMPUTACION)

                        End If
                        If CType(dr.Item("TOTAL_MONTO"), Decimal) > 0 Then
                            drIMPUTACION.IMPORTE_DEBE = drIMPUTACION.IMPORTE_DEBE + CType(dr.Item("TOTAL_MONTO"), Decimal)
                        Else
                            drIMPUTACION.IMPORTE_HABER = drIMPUTACION.IMPORTE_HABER + CType(dr.Item("TOTAL_MONTO"), Decimal) * -1
                        End If
                    Next
                End Using

                SQL_QUERY = "SELECT SJ_TABLA_CONCEPTOS.CODIGO AS CODIGO_CONCEPTO, " &
              "SJ_TABLA_CONCEPTOS.DESCRIPCION AS DESCRIPCION_CONCEPTO, " &
              "SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA, " &
              "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS TOTAL_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
              "LEFT JOIN SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS ON SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
              "INNER JOIN SJ_TABLA_CONCEPTOS ON  SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO " &
              "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
              "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
              "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
              "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = @TIPO " &
              "GROUP BY SJ_TABLA_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA " &
              "ORDER BY SJ_TABLA_CONCEPTOS.CODIGO"
                Using DA As New SqlDataAdapter(SQL_QUERY, CADENA_CONEXION_SQLSERVER)
                    DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    DA.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
                    DA.SelectCommand.Parameters.AddWithValue("@MES", MES)
                    ' Retentions form the last pass, so any account first seen here is numbered
                    ' after every account seen in the earlier passes.
                    DA.SelectCommand.Parameters.AddWithValue("@TIPO", mSJ_TIPOS.SJ_TiposConceptoENUM.Retencion)
                    Dim DT As New DataTable
                    DA.Fill(DT)
                    For IND As Integer = 0 To DT.Rows.Count - 1
                        Dim dr As DataRow
                        dr = DT.Rows(IND)
                        Dim CODIGO_CUENTA As String
                        CODIGO_CUENTA = dr.Item("CODIGO_CUENTA").ToString
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA & " asignado para " & dr.Item("CODIGO_CONCEPTO").ToString & " - " & dr.Item("DESCRIPCION_CONCEPTO").ToString & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA As Int32
                        REGISTRO_CUENTA = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA)
                        drIMPUTACION = dsASIENTOS.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO, REGISTRO_CUENTA)
                        If drIMPUTACION Is Nothing Then
                            PROXIMO_RENGLON = PROXIMO_RENGLON + 1
                            drIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                            drIMPUTACION.NUMERO = NUMERO_ASIENTO
                            drIMPUTACION.RENGLON = PROXIMO_RENGLON
                            drIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA
                            drIMPUTACION.CODIGO = CODIGO_CUENTA
                            drIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA)
                            drIMPUTACION.IMPORTE_DEBE = 0
                            drIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS.IMPUTACIONES.Rows.Add(drIMPUTACION)

                        End If
                        ' This pass uses the same sign rule as the discount concepts:
                        ' positive to HABER, negative to DEBE.
                        If CType(dr.Item("TOTAL_MONTO"), Decimal) > 0 Then
                            drIMPUTACION.IMPORTE_HABER = drIMPUTACION.IMPORTE_HABER + CType(dr.Item("TOTAL_MONTO"), Decimal)
                        Else
                            drIMPUTACION.IMPORTE_DEBE = drIMPUTACION.IMPORTE_DEBE + CType(dr.Item("TOTAL_MONTO"), Decimal) * -1
                        End If
                    Next
                End Using

                ' These totals cover all the concept lines built so far and decide the amount of
                ' the counterpart line.
                Dim TOTAL_DEBE, TOTAL_HABER As Decimal
                TOTAL_DEBE = 0
                TOTAL_HABER = 0

                ' Walks every row in IMPUTACIONES, not only the rows of NUMERO_ASIENTO. If another
                ' entry was built earlier since Inicializa, its amounts also enter these totals,
                ' so the counterpart amount depends on the order of calls.
                For Each drIMPUTACION In dsASIENTOS.IMPUTACIONES
                    TOTAL_DEBE = TOTAL_DEBE + drIMPUTACION.IMPORTE_DEBE
                    TOTAL_HABER = TOTAL_HABER + drIMPUTACION.IMPORTE_HABER
                Next
                'ESTA ES LA CUENTA DONDE SE HACE EL AJUSTE
                Dim CODIGO_CUENTA_AJUSTE As String
                ' The Neto fixed imputation supplies the account that absorbs the difference
                ' between all debits and all credits.
                CODIGO_CUENTA_AJUSTE = oSJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS.SELECT_CODIGO(mSJ_TIPOS.SJ_TiposImputacionContableFijosENUM.Neto)
                If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_AJUSTE) Then
                    LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_AJUSTE & " asignado para el importe NETO es inexistente."
                    Return False
                End If
                Dim REGISTRO_CUENTA_AJUSTE As Int32
                REGISTRO_CUENTA_AJUSTE = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_AJUSTE)
                ' The counter moves even when the Neto account already has a line, which leaves a
                ' gap in RENGLON. GRABAR_ASIENTOS renumbers lines from 1 in RENGLON order, so the
                ' gap never reaches the ledger.
                PROXIMO_RENGLON = PROXIMO_RENGLON + 1
                drIMPUTACION = dsASIENTOS.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO, REGISTRO_CUENTA_AJUSTE)
                ' If some concept already maps to the Neto account, no counterpart amount is
                ' posted here. The balance check below then decides whether the entry is valid.
                If drIMPUTACION Is Nothing Then
                    drIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                    drIMPUTACION.NUMERO = NUMERO_ASIENTO
                    drIMPUTACION.RENGLON = PROXIMO_RENGLON
                    drIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_AJUSTE
                    drIMPUTACION.CODIGO = CODIGO_CUENTA_AJUSTE
                    drIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_AJUSTE)
                    drIMPUTACION.IMPORTE_DEBE = 0
                    drIMPUTACION.IMPORTE_HABER = 0

                    ' Example: debit totals of 1000 and credit totals of 150 give a difference of
                    ' 850, posted to HABER. When credits exceed debits, the negated difference
                    ' goes to DEBE. A zero difference leaves both sides at 0.
                    If (TOTAL_DEBE - TOTAL_HABER) > 0 Then
                        drIMPUTACION.IMPORTE_HABER = TOTAL_DEBE - TOTAL_HABER
                    Else
                        drIMPUTACION.IMPORTE_DEBE = (TOTAL_DEBE - TOTAL_HABER) * -1
                    End If
                    ' Unlike the concept lines, which are added at zero and then accumulated, this
                    ' line is added only after its amount is set.
                    dsASIENTOS.IMPUTACIONES.AddIMPUTACIONESRow(drIMPUTACION)

                End If

                ' Reduces each line to a single side without changing its net value. DEBE 500 with
                ' HABER 120 becomes DEBE 380 and HABER 0, and equal sides both become 0. The loop
                ' covers every entry in the table, and each line keeps DEBE minus HABER, so no
                ' entry's balance changes.
                For Each drIMPUTACION In dsASIENTOS.IMPUTACIONES.Rows
                    If drIMPUTACION.IMPORTE_DEBE > drIMPUTACION.IMPORTE_HABER Then
                        drIMPUTACION.IMPORTE_DEBE = drIMPUTACION.IMPORTE_DEBE - drIMPUTACION.IMPORTE_HABER
                        drIMPUTACION.IMPORTE_HABER = 0
                    Else
                        drIMPUTACION.IMPORTE_HABER = drIMPUTACION.IMPORTE_HABER - drIMPUTACION.IMPORTE_DEBE
                        drIMPUTACION.IMPORTE_DEBE = 0
                    End If
                Next

                Dim dRAsientoImputaciones() As DataRow
                ' Only this entry's lines count here, unlike the totals above. The filter is built
                ' by concatenating the integer number into the expression text.
                dRAsientoImputaciones = dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & NUMERO_ASIENTO)
                If dRAsientoImputaciones.Count > 0 Then
                    Dim TOTAL_DEBEN, TOTAL_HABER2 As Decimal
                    TOTAL_DEBEN = 0
                    TOTAL_HABER2 = 0
                    For Each dr As DataSetCG_Movimientos_automaticos_sj_grabar.IMPUTACIONESRow In dRAsientoImputaciones
                        TOTAL_DEBEN = TOTAL_DEBEN + dr.IMPORTE_DEBE
                        TOTAL_HABER2 = TOTAL_HABER2 + dr.IMPORTE_HABER
                    Next
                    ' The Decimal sums are compared exactly, with no rounding tolerance.
                    If TOTAL_DEBEN = TOTAL_HABER2 Then
                        drASIENTO.VALIDO = True
                    Else
                        drASIENTO.VALIDO = False
                    End If
                    ' An unbalanced entry stays in dsASIENTOS with VALIDO False. CREATE_REPORT
                    ' still lists it, and GRABAR_ASIENTOS skips it.
                    If Not drASIENTO.VALIDO Then
                        LAST_ERROR = "Error de balanceo"
                        bError = True
                    End If
                Else
                    LAST_ERROR = "No se encontraron movimientos de sueldos"
                    drASIENTO.VALIDO = False
                    bError = True
                End If
            Else
                LAST_ERROR = "No se encontraron movimientos de sueldos"
                bError = True
            End If
        End Using
        ' Reached only after the connection is disposed. The early returns above bypass bError.
        Return Not bError
    End Function
    ''' <summary>
    ''' Builds the employer contributions entry for the period. Each contribution concept posts to
    ''' its mapped account, and the signed sum of all concepts goes as one counterpart to the fixed
    ''' Contribuciones account. It fails in the same cases as CalculoAsientoSueldos. An unbalanced
    ''' entry returns at once rather than after the connection closes, with the same False result.
    ''' </summary>
    Public Shared Function CalculoAsientoContribuciones() As Boolean
        Dim bError As Boolean
        bError = False
        Using CON As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CON.Open()
            Dim bFound As Boolean
            Using CMD As New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", CON)
                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@ANIO", ANIO)
                CMD.Parameters.AddWithValue("@MES", MES)
                bFound = CType(CMD.ExecuteScalar, Integer) > 0
            End Using
            If bFound Then
                Dim drIMPUTACION As DataSetCG_Movimientos_automaticos_sj_grabar.IMPUTACIONESRow
                Dim PROXIMO_RENGLON As Int32
                PROXIMO_RENGLON = 0
                ' NUMERO_ASIENTO is shared with the salary calculation, so calling both after one
                ' Inicializa gives entries 1 and 2 in call order.
                NUMERO_ASIENTO = NUMERO_ASIENTO + 1
                Dim drASIENTO As DataSetCG_Movimientos_automaticos_sj_grabar.ASIENTOSRow
                drASIENTO = dsASIENTOS.ASIENTOS.NewASIENTOSRow
                drASIENTO.NUMERO = NUMERO_ASIENTO
                drASIENTO.TIPO_AUTOMATICO = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.ContribucionesDevengadas
                drASIENTO.ANIO = ANIO
                drASIENTO.MES = MES
                drASIENTO.FECHA = DateSerial(ANIO, MES + 1, 0)
                drASIENTO.DESCRIPCION = "CONTRIBUCIONES " & Format(MES, "00") & "/" & ANIO.ToString
                dsASIENTOS.ASIENTOS.AddASIENTOSRow(drASIENTO)
                'CREDITO DE CONTRIBUCIONES
                Dim TOTAL As Decimal
                TOTAL = 0
                Dim SQL_QUERY As String

                ' Same query shape as the salary passes, limited to Contribucion concepts by the
                ' @TIPO bound below.
                SQL_QUERY = "SELECT SJ_TABLA_CONCEPTOS.CODIGO AS CODIGO_CONCEPTO, " &
                "SJ_TABLA_CONCEPTOS.DESCRIPCION AS DESCRIPCION_CONCEPTO, " &
                "SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA, " &
                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS TOTAL_MONTO " &
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "LEFT JOIN SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS ON SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                "INNER JOIN SJ_TABLA_CONCEPTOS ON  SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO " &
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = @TIPO " &
                "GROUP BY " &
                "SJ_TABLA_CONCEPTOS.CODIGO, " &
                "SJ_TABLA_CONCEPTOS.DESCRIPCION, " &
                "SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA  " &
                "ORDER BY SJ_TABLA_CONCEPTOS.CODIGO"
                Using DA As New SqlDataAdapter(SQL_QUERY, CADENA_CONEXION_SQLSERVER)
                    DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    DA.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
                    DA.SelectCommand.Parameters.AddWithValue("@MES", MES)
                    DA.SelectCommand.Parameters.AddWithValue("@TIPO", mSJ_TIPOS.SJ_TiposConceptoENUM.Contribucion)
                    Dim DT As New DataTable
                    DA.Fill(DT)
                    For IND As Integer = 0 To DT.Rows.Count - 1
                        Dim dr As DataRow
                        dr = DT.Rows(IND)
                        Dim CODIGO_CUENTA As String
                        CODIGO_CUENTA = dr.Item("CODIGO_CUENTA").ToString
                        ' The same failure rule as in the salary passes applies. The first unknown
                        ' code ends the call and leaves the entry partly built in dsASIENTOS.
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA & " asignado para " & dr.Item("CODIGO_CONCEPTO").ToString & " - " & dr.Item("DESCRIPCION_CONCEPTO").ToString & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA As Int32
                        REGISTRO_CUENTA = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA)
                        drIMPUTACION = dsASIENTOS.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO, REGISTRO_CUENTA)
                        If drIMPUTACION Is Nothing Then
                            PROXIMO_RENGLON = PROXIMO_RENGLON + 1
                            drIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                            drIMPUTACION.NUMERO = NUMERO_ASIENTO
                            drIMPUTACION.RENGLON = PROXIMO_RENGLON
                            drIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA
                            drIMPUTACION.CODIGO = CODIGO_CUENTA
                            drIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA)
                            drIMPUTACION.IMPORTE_DEBE = 0
                            drIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS.IMPUTACIONES.Rows.Add(drIMPUTACION)

                        End If
                        If CType(dr.Item("TOTAL_MONTO"), Decimal) > 0 Then
                            drIMPUTACION.IMPORTE_DEBE = drIMPUTACION.IMPORTE_DEBE + CType(dr.Item("TOTAL_MONTO"), Decimal)
                        Else
                            drIMPUTACION.IMPORTE_HABER = drIMPUTACION.IMPORTE_HABER + CType(dr.Item("TOTAL_MONTO"), Decimal) * -1
                        End If
                        ' Example: concept totals of 300 and 200 on one account and -50 on another
                        ' give DEBE 500 on the first line and HABER 50 on the second, and TOTAL
                        ' ends at 450.
                        TOTAL = TOTAL + CType(dr.Item("TOTAL_MONTO"), Decimal)
                    Next
                End Using
                'ESTA ES LA CUENTA DONDE SE CARGAN LAS CONTRIBUCIONES
                Dim CODIGO_CUENTA_AJUSTE As String
                ' The Contribuciones fixed imputation supplies the credit account that takes the
                ' whole contribution total.
                CODIGO_CUENTA_AJUSTE = oSJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS.SELECT_CODIGO(mSJ_TIPOS.SJ_TiposImputacionContableFijosENUM.Contribuciones)
                If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_AJUSTE) Then
                    LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_AJUSTE & " asignado para el crédito de  Contribucines a pagar es inexistente."
                    Return False
                End If
                Dim REGISTRO_CUENTA_AJUSTE As Int32
                REGISTRO_CUENTA_AJUSTE = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_AJUSTE)
                drIMPUTACION = dsASIENTOS.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO, REGISTRO_CUENTA_AJUSTE)
                ' Unlike the Neto step of the salary entry, the counter moves here only when a new
                ' line is created.
                If drIMPUTACION Is Nothing Then
                    PROXIMO_RENGLON = PROXIMO_RENGLON + 1
                    drIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                    drIMPUTACION.NUMERO = NUMERO_ASIENTO
                    drIMPUTACION.RENGLON = PROXIMO_RENGLON
                    drIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_AJUSTE
                    drIMPUTACION.CODIGO = CODIGO_CUENTA_AJUSTE
                    drIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_AJUSTE)
                    drIMPUTACION.IMPORTE_DEBE = 0
                    drIMPUTACION.IMPORTE_HABER = 0
                    dsASIENTOS.IMPUTACIONES.Rows.Add(drIMPUTACION)

                End If
                ' This is an assignment, not an addition. If a concept already maps to this
                ' account, the accumulated amount on the assigned side is replaced and the other
                ' side is kept. With TOTAL = 450 the line gets HABER 450, which matches the 500
                ' minus 50 of the concept lines.
                If TOTAL > 0 Then
                    drIMPUTACION.IMPORTE_HABER = TOTAL
                Else
                    drIMPUTACION.IMPORTE_DEBE = TOTAL * -1
                End If

                ' Like the salary netting, this runs over every row in the table. If a salary
                ' entry was built first, it rewrites that entry's lines too, keeping their net
                ' values.
                For Each drIMPUTACION In dsASIENTOS.IMPUTACIONES.Rows
                    If drIMPUTACION.IMPORTE_DEBE > drIMPUTACION.IMPORTE_HABER Then
                        drIMPUTACION.IMPORTE_DEBE = drIMPUTACION.IMPORTE_DEBE - drIMPUTACION.IMPORTE_HABER
                        drIMPUTACION.IMPORTE_HABER = 0
                    Else
                        drIMPUTACION.IMPORTE_HABER = drIMPUTACION.IMPORTE_HABER - drIMPUTACION.IMPORTE_DEBE
                        drIMPUTACION.IMPORTE_DEBE = 0
                    End If
                Next

                Dim dRAsientoImputaciones() As DataRow
                ' Balance is checked only on this entry's lines, selected by the temporary number.
                dRAsientoImputaciones = dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & NUMERO_ASIENTO)
                If dRAsientoImputaciones.Count > 0 Then
                    Dim TOTAL_DEBEN, TOTAL_HABER As Decimal
                    TOTAL_DEBEN = 0
                    TOTAL_HABER = 0
                    For Each dr As DataSetCG_Movimientos_automaticos_sj_grabar.IMPUTACIONESRow In dRAsientoImputaciones
                        TOTAL_DEBEN = TOTAL_DEBEN + dr.IMPORTE_DEBE
                        TOTAL_HABER = TOTAL_HABER + dr.IMPORTE_HABER
                    Next
                    If TOTAL_DEBEN = TOTAL_HABER Then
                        drASIENTO.VALIDO = True
                    Else
                        drASIENTO.VALIDO = False
                    End If
                    If Not drASIENTO.VALIDO Then
                        LAST_ERROR = "Error de balanceo"
                        bError = True
                        ' Returns at once. The result equals the False that the end of the
                        ' function would produce from bError.
                        Return False
                    End If
                Else
                    LAST_ERROR = "No se encontraron movimientos de contribuciones."
                    drASIENTO.VALIDO = False
                    bError = True
                End If
            Else
                LAST_ERROR = "No se encontraron movimientos de contribuciones."
                bError = True
            End If
        End Using
        Return Not bError
    End Function
    ''' <summary>
    ''' Returns a report bound to the whole of dsASIENTOS, so it lists every entry built since
    ''' Inicializa, valid or not. The company name, period and product name are passed as
    ''' parameters.
    ''' </summary>
    Public Shared Function CREATE_REPORT() As crCG_Movimientos_automaticos_iva
        Dim R As New crCG_Movimientos_automaticos_iva
        ' Connection and logon details come from shared settings. The two tables are then bound to
        ' the in-memory dataset, so the report reads dsASIENTOS for ASIENTOS and IMPUTACIONES.
        R.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER,
                                               NOMBRE_BASE_DATOS,
                                               INTEGRATED_SECURITY)
        R.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        R.Database.Tables("ASIENTOS").SetDataSource(dsASIENTOS.ASIENTOS)
        R.Database.Tables("IMPUTACIONES").SetDataSource(dsASIENTOS.IMPUTACIONES)
        ' Checks the report's table definitions against the newly bound sources before the
        ' parameters are set.
        R.VerifyDatabase()
        R.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        R.SetParameterValue("ANIO", ANIO)
        R.SetParameterValue("MES", MES)
        ' Application.ProductName is read from the running application's product attribute.
        R.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        Return R
    End Function
    ''' <summary>
    ''' Writes each VALIDO entry to the ledger inside one transaction. Either all valid entries are
    ''' committed, or, if any statement throws, none are, because the connection is disposed without
    ''' Commit. Entries with VALIDO False are skipped without any message.
    ''' </summary>
    Public Shared Sub GRABAR_ASIENTOS()
        Using CON As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CON.Open()
            Dim TRANSACCION As SqlTransaction
            TRANSACCION = CON.BeginTransaction
            ' Assigning drASIENTO.NUMERO inside this loop only changes a column value and adds or
            ' removes no rows, so the enumeration of the table continues.
            For Each drASIENTO As DataSetCG_Movimientos_automaticos_sj_grabar.ASIENTOSRow In dsASIENTOS.ASIENTOS
                If drASIENTO.VALIDO Then
                    ' A fresh DataSetCG_ASIENTOS for each entry holds only that entry's lines for
                    ' the insert call.
                    Dim dsASIENTO As New DataSetCG_ASIENTOS
                    Dim dRAsientoImputaciones() As DataRow
                    ' The lines are selected by the temporary number, before that number is
                    ' overwritten below, and sorted by RENGLON.
                    dRAsientoImputaciones = dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & drASIENTO.NUMERO, "RENGLON")
                    For IND As Integer = 0 To dRAsientoImputaciones.Count - 1
                        Dim dr As DataSetCG_Movimientos_automaticos_sj_grabar.IMPUTACIONESRow
                        dr = dRAsientoImputaciones(IND)
                        Dim drIMPUTACION As DataSetCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONESRow
                        drIMPUTACION = dsASIENTO.CG_ASIENTOS_IMPUTACIONES.NewCG_ASIENTOS_IMPUTACIONESRow
                        drIMPUTACION.RENGLON = IND + 1
                        drIMPUTACION.REGISTRO_CUENTA = dr.REGISTRO_CUENTA
                        drIMPUTACION.IMPORTE_DEBE = dr.IMPORTE_DEBE
                        drIMPUTACION.IMPORTE_HABER = dr.IMPORTE_HABER
                        drIMPUTACION.DESCRIPCION = ""
                        dsASIENTO.CG_ASIENTOS_IMPUTACIONES.AddCG_ASIENTOS_IMPUTACIONESRow(drIMPUTACION)
                    Next

                    Dim ULTIMO_NUMERO As Int32
                    ' MAX plus one gives the next ledger number per register and fiscal year.
                    ' UPDLOCK with HOLDLOCK keeps the read range locked until the transaction
                    ' ends, so a concurrent saver waits instead of reading the same maximum. Each
                    ' entry in this loop sees the numbers that earlier iterations inserted in the
                    ' same transaction.
                    Using CMD As New SqlCommand("SELECT MAX(NUMERO) FROM CG_ASIENTOS WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", TRANSACCION.Connection(), TRANSACCION)
                        CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        CMD.Parameters.AddWithValue("@EJERCICIO", CInt(CG_EJERCICIO))
                        Dim DR As SqlDataReader
                        DR = CMD.ExecuteReader
                        ' MAX over no matching rows still returns one row holding NULL, which
                        ' becomes 1. The outer Else covers a reader that returns no row at all.
                        If DR.Read Then
                            If Not DR(0) Is DBNull.Value Then
                                ULTIMO_NUMERO = CType(DR.Item(0), Int32) + 1
                            Else
                                ULTIMO_NUMERO = 1
                            End If
                        Else
                            ULTIMO_NUMERO = 1
                        End If
                        ' The reader is closed before INSERT runs, because the connection cannot
                        ' run another command while a reader is open on it.
                        DR.Close()
                    End Using
                    drASIENTO.NUMERO = ULTIMO_NUMERO
                    ' Inserts the header and its lines through oCG_ASIENTOS in the same
                    ' transaction, and stores the returned value in REGISTRO_ASIENTO. FECHA is
                    ' passed for two of the arguments.
                    drASIENTO.REGISTRO_ASIENTO = oCG_ASIENTOS.INSERT(TRANSACCION,
                                                                         ULTIMO_NUMERO,
                                                                         drASIENTO.FECHA,
                                                                         drASIENTO.DESCRIPCION,
                                                                         drASIENTO.TIPO_AUTOMATICO,
                                                                         drASIENTO.FECHA,
                                                                         dsASIENTO)
                End If
            Next
            ' Commit runs only after every valid entry has been inserted. An exception before this
            ' point skips it, and disposing the connection leaves the transaction uncommitted.
            TRANSACCION.Commit()
        End Using
    End Sub
End Class
