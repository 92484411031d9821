' Builds automatic year-end accounting entries in memory, one kind per call, and then lets the
' caller print or post them. Each Calcular or RECPAM method queries the ledger tables for the
' current REGISTRO_CUIT and CG_EJERCICIO. It replaces the shared dsASIENTOS with a fresh dataset
' that holds at most one ASIENTOS row and its IMPUTACIONES lines, numbered with debits first and
' then by account code. CREATE_REPORT binds whatever dsASIENTOS currently holds to a report, and
' GRABAR_ASIENTOS inserts it into the database inside one transaction. A calculation method must
' therefore run before either of those two, and running another calculation discards the previous
' result.
Imports GalteMex

Public Class oCG_Movimientos_asientos_automaticos

    ''' <summary>
    ''' Holds the result of the most recent calculation. It is Nothing until one runs, and every
    ''' calculation method assigns a new instance first, so a result holds one entry numbered 1 or,
    ''' when a method stops early or finds no rows, none.
    ''' </summary>
    Public Shared dsASIENTOS As DataSetCG_Movimientos_automaticos_cierre
    ''' <summary>
    ''' Set only by CalcularApertura, just before it returns False, with the code and description of
    ''' the missing account. Nothing in this class clears it, so a later successful run leaves the
    ''' old message in place.
    ''' </summary>
    Public Shared LAST_ERROR As String

    ''' <summary>
    ''' Computes the indirect inflation-adjustment entry for accounts flagged AJUSTE_AUTOMATICO = 1
    ''' with TIPO_VALOR Otros. Each movement is restated up to the closing month's price index, and
    ''' the net difference goes to the RECPAM account taken from parameters. Months are compared as
    ''' year*100+month, so 2024 and 3 become 202403. Returns True in every path, including when no
    ''' row survives and dsASIENTOS is left empty.
    ''' </summary>
    Public Shared Function ASIENTO_RECPAM_INDIRECTO(ByVal anio_inicio As Integer, ByVal mes_inicio As Integer, _
                                                    ByVal anio_cierre As Integer, ByVal mes_cierre As Integer) As Boolean

        ' The shared dataset is replaced before querying, so the previous calculation's entries
        ' are gone even if the query below throws.
        dsASIENTOS = New DataSetCG_Movimientos_automaticos_cierre
        Dim tAJUSTES As New DataTable

        Dim sSQL As String

        Dim SQL_INICIO As String
        Dim SQL_PERIODO As String

        ' Covers movements dated before the start month. Each one is restated by the closing index
        ' divided by the index of the month before the start, minus 1. For a January start the
        ' previous month wraps to December of the prior year, so a start of 2024/1 looks up key
        ' 202312. The code reported is the linked adjustment account's code when
        ' REGISTRO_CUENTA_AJUSTE is set, and the account's own code otherwise, so accounts that
        ' share one adjustment account merge in the outer grouping.
        SQL_INICIO = "SELECT 
                                    CASE WHEN CG_TABLA_CUENTAS.REGISTRO_CUENTA_AJUSTE IS NULL THEN CG_TABLA_CUENTAS.CODIGO ELSE (SELECT CODIGO FROM CG_TABLA_CUENTAS AS TCUENTAS_AJUSTE WHERE TCUENTAS_AJUSTE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND TCUENTAS_AJUSTE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND TCUENTAS_AJUSTE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_AJUSTE) END AS CODIGO_CUENTA_AJUSTE, 
                                    (IMPORTE_DEBE - IMPORTE_HABER) * 
                                    (
                                    (SELECT ISNULL(IPC, 0) FROM CG_TABLA_INDICES_PRECIO WHERE ANIO * 100 + MES = @ANIO_CIERRE * 100 + @MES_CIERRE) 
                                    / 
                                    (SELECT ISNULL(IPC, 0) FROM CG_TABLA_INDICES_PRECIO WHERE ANIO * 100 + MES = CASE WHEN @MES_INICIO = 1 THEN (@ANIO_INICIO -1) * 100 + 12 ELSE @ANIO_INICIO * 100 + (@MES_INICIO - 1) END)
                                    -1 
                                    ) AS IMPORTE_AJUSTE
                                    FROM CG_ASIENTOS_IMPUTACIONES 
                                    INNER JOIN CG_ASIENTOS ON 
                                    CG_ASIENTOS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                                    CG_ASIENTOS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                                    CG_ASIENTOS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO 
                                    INNER JOIN CG_TABLA_CUENTAS ON 
                                    CG_TABLA_CUENTAS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                                    CG_TABLA_CUENTAS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                                    CG_TABLA_CUENTAS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA 
                                    WHERE 
                                    CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                    CG_ASIENTOS_IMPUTACIONES.EJERCICIO = @EJERCICIO AND 
                                    CG_TABLA_CUENTAS.AJUSTE_AUTOMATICO = 1 AND 
                                    CG_TABLA_CUENTAS.TIPO_VALOR = @TIPO_VALOR AND
                                    YEAR(CG_ASIENTOS.FECHA) * 100 + MONTH(CG_ASIENTOS.FECHA) < @ANIO_INICIO * 100 + @MES_INICIO AND
                                    IMPORTE_DEBE - IMPORTE_HABER <> 0"

        ' Covers movements whose FECHA falls from the start month to the closing month inclusive,
        ' but takes the denominator index from the month of FECHA_ORIGEN rather than FECHA.
        ' Example: a 1000 net debit with an origin index of 100 and a closing index of 120 gives
        ' 1000 * (120 / 100 - 1) = 200.
        SQL_PERIODO = "SELECT 
                                    CASE WHEN CG_TABLA_CUENTAS.REGISTRO_CUENTA_AJUSTE IS NULL THEN CG_TABLA_CUENTAS.CODIGO ELSE (SELECT CODIGO FROM CG_TABLA_CUENTAS AS TCUENTAS_AJUSTE WHERE TCUENTAS_AJUSTE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND TCUENTAS_AJUSTE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND TCUENTAS_AJUSTE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_AJUSTE) END AS CODIGO_CUENTA_AJUSTE, 
                                    (IMPORTE_DEBE - IMPORTE_HABER) * 
                                    (
                                    (SELECT ISNULL(IPC, 0) FROM CG_TABLA_INDICES_PRECIO WHERE ANIO * 100 + MES = @ANIO_CIERRE * 100 + @MES_CIERRE)
                                    / 
                                    (SELECT ISNULL(IPC, 0) FROM CG_TABLA_INDICES_PRECIO WHERE ANIO * 100 + MES = YEAR(CG_ASIENTOS.FECHA_ORIGEN) * 100 + MONTH(CG_ASIENTOS.FECHA_ORIGEN))
                                    - 1
                                    ) AS IMPORTE_AJUSTE
                                    FROM CG_ASIENTOS_IMPUTACIONES 
                                    INNER JOIN CG_ASIENTOS ON 
                                    CG_ASIENTOS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                                    CG_ASIENTOS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                                    CG_ASIENTOS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO 
                                    INNER JOIN CG_TABLA_CUENTAS ON 
                                    CG_TABLA_CUENTAS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                                    CG_TABLA_CUENTAS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                                    CG_TABLA_CUENTAS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA 
                                    WHERE 
                                    CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                    CG_ASIENTOS_IMPUTACIONES.EJERCICIO = @EJERCICIO AND 
                                    CG_TABLA_CUENTAS.AJUSTE_AUTOMATICO = 1 AND 
                                    CG_TABLA_CUENTAS.TIPO_VALOR = @TIPO_VALOR AND
                                    YEAR(CG_ASIENTOS.FECHA) * 100 + MONTH(CG_ASIENTOS.FECHA) >= @ANIO_INICIO * 100 + @MES_INICIO AND 
                                    YEAR(CG_ASIENTOS.FECHA) * 100 + MONTH(CG_ASIENTOS.FECHA) <= @ANIO_CIERRE * 100 + @MES_CIERRE AND
                                    (IMPORTE_DEBE - IMPORTE_HABER) <> 0"

        ' UNION ALL keeps identical rows from the two parts, so equal amounts are not collapsed
        ' into one. The outer query totals per adjustment code and drops codes whose total is zero
        ' or NULL.
        sSQL = "SELECT 
                                 CODIGO_CUENTA_AJUSTE, 
                                 SUM(IMPORTE_AJUSTE) AS IMPORTE_AJUSTE 
                                 FROM (" & _
                                 SQL_INICIO & " 
                                 UNION ALL " & SQL_PERIODO & ") AS T 
                                 GROUP BY CODIGO_CUENTA_AJUSTE
                                 HAVING ISNULL(SUM(IMPORTE_AJUSTE), 0) <> 0"

        ' The adapter is built from the module-level connection string and opens and closes its
        ' own connection during Fill.
        Using adp As New SqlClient.SqlDataAdapter(sSQL, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)

            adp.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            adp.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            ' Limits the accounts to the Otros value type, whereas CALCULO_RECPAM_DIRECTO passes
            ' MONETARIO here.
            adp.SelectCommand.Parameters.AddWithValue("@TIPO_VALOR", mCG_TIPOS.CG_TiposValorCuentaENUM.Otros)
            adp.SelectCommand.Parameters.AddWithValue("@MES_INICIO", mes_inicio)
            adp.SelectCommand.Parameters.AddWithValue("@ANIO_INICIO", anio_inicio)
            adp.SelectCommand.Parameters.AddWithValue("@MES_CIERRE", mes_cierre)
            adp.SelectCommand.Parameters.AddWithValue("@ANIO_CIERRE", anio_cierre)
            adp.Fill(tAJUSTES)

        End Using

        ' With no adjustment rows no entry is created, so CREATE_REPORT shows nothing and
        ' GRABAR_ASIENTOS inserts nothing.
        If tAJUSTES.Rows.Count > 0 Then

            'Calculo el debe y el haber del recpam
            Dim dRECPAM_DEBE As Decimal = 0
            Dim dRECPAM_HABER As Decimal = 0

            'Creo el asiento
            Dim rASIENTO As DataSetCG_Movimientos_automaticos_cierre.ASIENTOSRow
            rASIENTO = dsASIENTOS.ASIENTOS.NewASIENTOSRow
            ' dsASIENTOS was just replaced, so this is 1, and every imputation line is tied to the
            ' entry through this number.
            rASIENTO.NUMERO = dsASIENTOS.ASIENTOS.Rows.Count + 1
            rASIENTO.TIPO_AUTOMATICO = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.AjustePorInflacion
            ' DateSerial with day 0 of the following month yields the last day of the closing
            ' month. For example, (2024, 2 + 1, 0) gives 29/02/2024, and month 12 + 1 rolls into
            ' the next year, so (2023, 13, 0) gives 31/12/2023.
            rASIENTO.DESCRIPCION = "RESULTADOS POR CAMBIOS DEL PODER ADQUISITIVO DE LA MONEDA AL " & Format(DateSerial(anio_cierre, mes_cierre + 1, 0), "dd/MM/yyyy")
            rASIENTO.FECHA = DateSerial(anio_cierre, mes_cierre + 1, 0)
            dsASIENTOS.ASIENTOS.AddASIENTOSRow(rASIENTO)

            For i As Integer = 0 To tAJUSTES.Rows.Count - 1

                'Imputaciones
                Dim rIMPUTACION As DataSetCG_Movimientos_automaticos_cierre.IMPUTACIONESRow
                rIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                rIMPUTACION.NUMERO = rASIENTO.NUMERO
                rIMPUTACION.CODIGO = tAJUSTES.Rows(i)("CODIGO_CUENTA_AJUSTE").ToString
                ' The query returns only the code, so the register and description are looked up
                ' from it here.
                rIMPUTACION.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.SELECT_REGISTRO(tAJUSTES.Rows(i)("CODIGO_CUENTA_AJUSTE").ToString)
                rIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(rIMPUTACION.REGISTRO_CUENTA)

                ' Each amount goes through Redondeo(..., 2) before it is both posted and
                ' accumulated, so the running totals match the posted lines and the balancing line
                ' absorbs the rounding. A positive result is a debit with ORDEN 1. Anything else,
                ' including a result of 0, is a credit with ORDEN 2, and the zero case gives a
                ' line with 0 in both columns.
                If Redondeo(CDec(tAJUSTES.Rows(i)("IMPORTE_AJUSTE")), 2) > 0 Then
                    dRECPAM_DEBE = dRECPAM_DEBE + Redondeo(CDec(tAJUSTES.Rows(i)("IMPORTE_AJUSTE")), 2)
                    rIMPUTACION.IMPORTE_DEBE = Redondeo(CDec(tAJUSTES.Rows(i)("IMPORTE_AJUSTE")), 2)
                    rIMPUTACION.IMPORTE_HABER = 0
                    rIMPUTACION.ORDEN = 1 'Los ordeno adelante
                Else
                    dRECPAM_HABER = dRECPAM_HABER + (-Redondeo(CDec(tAJUSTES.Rows(i)("IMPORTE_AJUSTE")), 2))
                    rIMPUTACION.IMPORTE_DEBE = 0
                    rIMPUTACION.IMPORTE_HABER = -Redondeo(CDec(tAJUSTES.Rows(i)("IMPORTE_AJUSTE")), 2)
                    rIMPUTACION.ORDEN = 2
                End If
                    
                dsASIENTOS.IMPUTACIONES.AddIMPUTACIONESRow(rIMPUTACION)

            Next
            ' The offsetting line goes to the account whose code SELECT_CODIGO_RECPAM returns, on
            ' the side opposite the excess. Example: debits of 500 and credits of 300 leave 200,
            ' which is posted as a 200 credit with ORDEN 2; debits of 300 and credits of 500 give
            ' a 200 debit with ORDEN 1. When the totals already match, no line is added.
            If dRECPAM_DEBE - dRECPAM_HABER <> 0 Then 'Si el asiento no está balanceado
                Dim rIMPUTACION As DataSetCG_Movimientos_automaticos_cierre.IMPUTACIONESRow
                rIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                rIMPUTACION.NUMERO = rASIENTO.NUMERO
                rIMPUTACION.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.REGISTRO(oCG_TABLA_PARAMETROS.SELECT_CODIGO_RECPAM)
                rIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(oCG_TABLA_PARAMETROS.SELECT_CODIGO_RECPAM))
                rIMPUTACION.CODIGO = oCG_TABLA_PARAMETROS.SELECT_CODIGO_RECPAM()

                If dRECPAM_DEBE - dRECPAM_HABER > 0 Then
                    rIMPUTACION.IMPORTE_DEBE = 0
                    rIMPUTACION.IMPORTE_HABER = dRECPAM_DEBE - dRECPAM_HABER
                    rIMPUTACION.ORDEN = 2
                Else
                    rIMPUTACION.IMPORTE_DEBE = -(dRECPAM_DEBE - dRECPAM_HABER)
                    rIMPUTACION.IMPORTE_HABER = 0
                    rIMPUTACION.ORDEN = 1 'Los ordeno adelante
                End If

                dsASIENTOS.IMPUTACIONES.AddIMPUTACIONESRow(rIMPUTACION)
            End If

            'Ordeno las imputaciones (Debe-Haber, Cuenta)
            Dim rIMPUTACIONES_A_ORDENAR() As DataRow
            ' Sorting by ORDEN and then CODIGO puts all debit lines before all credit lines, each
            ' group ordered by account code. RENGLON is then numbered 1, 2, 3 in that order, and
            ' GRABAR_ASIENTOS reads the lines back by RENGLON.
            rIMPUTACIONES_A_ORDENAR = dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & rASIENTO.NUMERO, "ORDEN, CODIGO")

            'Renglon
            For i As Integer = 0 To rIMPUTACIONES_A_ORDENAR.Count - 1
                rIMPUTACIONES_A_ORDENAR(i)("RENGLON") = i + 1
            Next

        End If

        Return True

    End Function

    ' Enero----------------
    ' Febrero-Marzo------------------
    '                                     ------ 1,09
    '              --------------
    '                               1,09 / 1,05 - 1 = 0,038095 = 3,8095 % 
    Public Shared Function CALCULO_RECPAM_DIRECTO(ByVal anio_inicio As Integer, ByVal mes_inicio As Integer, _
                                                   ByVal anio_cierre As Integer, ByVal mes_cierre As Integer) As Boolean
        dsASIENTOS = New DataSetCG_Movimientos_automaticos_cierre
        Dim tSUMAS As New DataTable

        Dim sSQL As String

        Dim SQL_INICIO As String
        Dim SQL_PERIODO As String

        ' Grouping happens before multiplying, so one factor applies per origin month and account.
        ' Movements before the start use the index of the month before the start, with the same
        ' January wrap to month 12 of the previous year. The closing index is matched here by
        ' separate ANIO and MES equality, which selects the same row as the combined key used in
        ' SQL_PERIODO.
        SQL_INICIO = "SELECT 
                                    YEAR(CG_ASIENTOS.FECHA_ORIGEN) AS ANIO,
                                    MONTH(CG_ASIENTOS.FECHA_ORIGEN) AS MES,
                                    CG_TABLA_CUENTAS.CODIGO, 
                                    CG_TABLA_CUENTAS.DESCRIPCION, 
                                    ISNULL(SUM(IMPORTE_DEBE - IMPORTE_HABER), 0) * 
                                    (
                                    (SELECT ISNULL(IPC, 0) FROM CG_TABLA_INDICES_PRECIO WHERE ANIO = @ANIO_CIERRE AND MES = @MES_CIERRE) 
                                    / 
                                    (SELECT ISNULL(IPC, 0) FROM CG_TABLA_INDICES_PRECIO WHERE ANIO * 100 + MES = CASE WHEN @MES_INICIO = 1 THEN (@ANIO_INICIO -1) * 100 + 12 ELSE @ANIO_INICIO * 100 + (@MES_INICIO - 1) END)
                                    - 1 
                                    ) AS IMPORTE_AJUSTE
                                    FROM CG_ASIENTOS_IMPUTACIONES 
                                    INNER JOIN CG_ASIENTOS ON 
                                    CG_ASIENTOS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                                    CG_ASIENTOS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                                    CG_ASIENTOS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO 
                                    INNER JOIN CG_TABLA_CUENTAS ON 
                                    CG_TABLA_CUENTAS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                                    CG_TABLA_CUENTAS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                                    CG_TABLA_CUENTAS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA 
                                    WHERE 
                                    CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                    CG_ASIENTOS_IMPUTACIONES.EJERCICIO = @EJERCICIO AND 
                                    CG_TABLA_CUENTAS.TIPO_VALOR = @TIPO_VALOR AND
                                    YEAR(CG_ASIENTOS.FECHA) * 100 + MONTH(CG_ASIENTOS.FECHA) < @ANIO_INICIO * 100 + @MES_INICIO
                                    GROUP BY 
                                    YEAR(CG_ASIENTOS.FECHA_ORIGEN),
                                    MONTH(CG_ASIENTOS.FECHA_ORIGEN),
                                    CG_TABLA_CUENTAS.CODIGO, 
                                    CG_TABLA_CUENTAS.DESCRIPCION
                                    HAVING ISNULL(SUM(IMPORTE_DEBE - IMPORTE_HABER), 0) <> 0"

        ' In-period groups use the index of their own FECHA_ORIGEN month as the denominator.
        ' Because grouping is by FECHA_ORIGEN year and month, that index is constant within each
        ' group.
        SQL_PERIODO = "SELECT 
                                    YEAR(CG_ASIENTOS.FECHA_ORIGEN) AS ANIO,
                                    MONTH(CG_ASIENTOS.FECHA_ORIGEN) AS MES,
                                    CG_TABLA_CUENTAS.CODIGO, 
                                    CG_TABLA_CUENTAS.DESCRIPCION, 
                                    ISNULL(SUM(IMPORTE_DEBE - IMPORTE_HABER), 0) * 
                                    (
                                    (SELECT ISNULL(IPC, 0) FROM CG_TABLA_INDICES_PRECIO WHERE ANIO * 100 + MES = @ANIO_CIERRE * 100 + @MES_CIERRE) 
                                    / 
                                    (SELECT ISNULL(IPC, 0) FROM CG_TABLA_INDICES_PRECIO WHERE ANIO * 100 + MES = YEAR(CG_ASIENTOS.FECHA_ORIGEN) * 100 + MONTH(CG_ASIENTOS.FECHA_ORIGEN))
                                    - 1
                                    ) AS IMPORTE_AJUSTE
                                    FROM CG_ASIENTOS_IMPUTACIONES 
                                    INNER JOIN CG_ASIENTOS ON 
                                    CG_ASIENTOS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                                    CG_ASIENTOS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                                    CG_ASIENTOS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO 
                                    INNER JOIN CG_TABLA_CUENTAS ON 
                                    CG_TABLA_CUENTAS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                                    CG_TABLA_CUENTAS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                                    CG_TABLA_CUENTAS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA 
                                    WHERE 
                                    CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                    CG_ASIENTOS_IMPUTACIONES.EJERCICIO = @EJERCICIO AND 
                                    CG_TABLA_CUENTAS.TIPO_VALOR = @TIPO_VALOR AND
                                    YEAR(CG_ASIENTOS.FECHA) * 100 + MONTH(CG_ASIENTOS.FECHA) >= @ANIO_INICIO * 100 + @MES_INICIO AND 
                                    YEAR(CG_ASIENTOS.FECHA) * 100 + MONTH(CG_ASIENTOS.FECHA) <= @ANIO_CIERRE * 100 + @MES_CIERRE
                                    GROUP BY 
                                    YEAR(CG_ASIENTOS.FECHA_ORIGEN),
                                    MONTH(CG_ASIENTOS.FECHA_ORIGEN),
                                    CG_TABLA_CUENTAS.CODIGO, 
                                    CG_TABLA_CUENTAS.DESCRIPCION
                                    HAVING ISNULL(SUM(IMPORTE_DEBE - IMPORTE_HABER), 0) <> 0"

        ' An account can appear once from SQL_INICIO and once per origin month from SQL_PERIODO.
        ' The outer query adds these into one amount per account and discards zero totals.
        sSQL = "SELECT 
                                 CODIGO, 
                                 DESCRIPCION, 
                                 SUM(IMPORTE_AJUSTE) AS IMPORTE_AJUSTE 
                                 FROM (" & _
                                 SQL_INICIO & " 
                                 UNION ALL " & SQL_PERIODO & ") AS T GROUP BY CODIGO, DESCRIPCION
                                 HAVING ISNULL(SUM(IMPORTE_AJUSTE), 0) <> 0"

        Using adp As New SqlClient.SqlDataAdapter(sSQL, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)

            ' These parameters match the indirect method except for the value type, so both
            ' methods read the same company, year and months.
            adp.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            adp.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            adp.SelectCommand.Parameters.AddWithValue("@TIPO_VALOR", mCG_TIPOS.CG_TiposValorCuentaENUM.MONETARIO)
            adp.SelectCommand.Parameters.AddWithValue("@MES_INICIO", mes_inicio)
            adp.SelectCommand.Parameters.AddWithValue("@ANIO_INICIO", anio_inicio)
            adp.SelectCommand.Parameters.AddWithValue("@MES_CIERRE", mes_cierre)
            adp.SelectCommand.Parameters.AddWithValue("@ANIO_CIERRE", anio_cierre)
            adp.Fill(tSUMAS)

        End Using

        If tSUMAS.Rows.Count > 0 Then

            'Calculo el debe y el haber del recpam
            Dim dRECPAM_DEBE As Decimal = 0
            Dim dRECPAM_HABER As Decimal = 0

            'Creo el asiento
            Dim rASIENTO As DataSetCG_Movimientos_automaticos_cierre.ASIENTOSRow
            rASIENTO = dsASIENTOS.ASIENTOS.NewASIENTOSRow
            rASIENTO.NUMERO = dsASIENTOS.ASIENTOS.Rows.Count + 1
            rASIENTO.TIPO_AUTOMATICO = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.AjustePorInflacion
            rASIENTO.DESCRIPCION = "MÉTODO DIRECTO POR REEXPRESIÓN DE CUENTAS MONETARIAS"
            ' Dated to the last day of the closing month, as in the indirect method, although this
            ' description carries no date.
            rASIENTO.FECHA = DateSerial(anio_cierre, mes_cierre + 1, 0)
            dsASIENTOS.ASIENTOS.AddASIENTOSRow(rASIENTO)

            For i As Integer = 0 To tSUMAS.Rows.Count - 1

                'Imputaciones
                Dim rIMPUTACION As DataSetCG_Movimientos_automaticos_cierre.IMPUTACIONESRow
                rIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                rIMPUTACION.NUMERO = rASIENTO.NUMERO

                ' A SELECT_REGISTRO_CUENTA_AJUSTE result other than Integer.MinValue becomes the
                ' posting account and supplies the description; otherwise the line posts to the
                ' account itself. CODIGO below keeps the source account's code in both cases, so
                ' sorting and RENGLON follow the source code even when the line posts to the
                ' adjustment account.
                If oCG_TABLA_CUENTAS.SELECT_REGISTRO_CUENTA_AJUSTE(oCG_TABLA_CUENTAS.REGISTRO(tSUMAS.Rows(i)("CODIGO").ToString)) <> Integer.MinValue Then
                    rIMPUTACION.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.SELECT_REGISTRO_CUENTA_AJUSTE(oCG_TABLA_CUENTAS.REGISTRO(tSUMAS.Rows(i)("CODIGO").ToString))
                    rIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.SELECT_REGISTRO_CUENTA_AJUSTE(oCG_TABLA_CUENTAS.REGISTRO(tSUMAS.Rows(i)("CODIGO").ToString)))
                Else
                    rIMPUTACION.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.REGISTRO(tSUMAS.Rows(i)("CODIGO").ToString)
                    rIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(tSUMAS.Rows(i)("CODIGO").ToString))
                End If

                rIMPUTACION.CODIGO = tSUMAS.Rows(i)("CODIGO").ToString


                ' Same sign and rounding rule as the indirect method: a positive rounded amount is
                ' a debit with ORDEN 1, and the rest are credits with ORDEN 2.
                If Redondeo(CDec(tSUMAS.Rows(i)("IMPORTE_AJUSTE")), 2) > 0 Then
                    dRECPAM_DEBE = dRECPAM_DEBE + Redondeo(CDec(tSUMAS.Rows(i)("IMPORTE_AJUSTE")), 2)
                    rIMPUTACION.IMPORTE_DEBE = Redondeo(CDec(tSUMAS.Rows(i)("IMPORTE_AJUSTE")), 2)
                    rIMPUTACION.IMPORTE_HABER = 0
                    rIMPUTACION.ORDEN = 1 'Los ordeno adelante
                Else
                    dRECPAM_HABER = dRECPAM_HABER + (-Redondeo(CDec(tSUMAS.Rows(i)("IMPORTE_AJUSTE")), 2))
                    rIMPUTACION.IMPORTE_DEBE = 0
                    rIMPUTACION.IMPORTE_HABER = -Redondeo(CDec(tSUMAS.Rows(i)("IMPORTE_AJUSTE")), 2)
                    rIMPUTACION.ORDEN = 2
                End If

                dsASIENTOS.IMPUTACIONES.AddIMPUTACIONESRow(rIMPUTACION)

            Next
            ' The balancing line to the RECPAM parameter account is built exactly as in
            ' ASIENTO_RECPAM_INDIRECTO, on the side opposite the excess.
            If dRECPAM_DEBE - dRECPAM_HABER <> 0 Then 'Si el asiento no está balanceado
                Dim rIMPUTACION As DataSetCG_Movimientos_automaticos_cierre.IMPUTACIONESRow
                rIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                rIMPUTACION.NUMERO = rASIENTO.NUMERO
                rIMPUTACION.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.REGISTRO(oCG_TABLA_PARAMETROS.SELECT_CODIGO_RECPAM)
                rIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(oCG_TABLA_PARAMETROS.SELECT_CODIGO_RECPAM))
                rIMPUTACION.CODIGO = oCG_TABLA_PARAMETROS.SELECT_CODIGO_RECPAM()

                If dRECPAM_DEBE - dRECPAM_HABER > 0 Then
                    rIMPUTACION.IMPORTE_DEBE = 0
                    rIMPUTACION.IMPORTE_HABER = dRECPAM_DEBE - dRECPAM_HABER
                    rIMPUTACION.ORDEN = 2
                Else
                    rIMPUTACION.IMPORTE_DEBE = -(dRECPAM_DEBE - dRECPAM_HABER)
                    rIMPUTACION.IMPORTE_HABER = 0
                    rIMPUTACION.ORDEN = 1 'Los ordeno adelante
                End If

                dsASIENTOS.IMPUTACIONES.AddIMPUTACIONESRow(rIMPUTACION)
            End If

            'Ordeno las imputaciones (Debe-Haber, Cuenta)
            Dim rIMPUTACIONES_A_ORDENAR() As DataRow
            ' The debit-first, then-by-code numbering matches the other methods, so lines are
            ' saved in the same layout.
            rIMPUTACIONES_A_ORDENAR = dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & rASIENTO.NUMERO, "ORDEN, CODIGO")

            'Renglon
            For i As Integer = 0 To rIMPUTACIONES_A_ORDENAR.Count - 1
                rIMPUTACIONES_A_ORDENAR(i)("RENGLON") = i + 1
            Next

        End If

        Return True

    End Function

    ''' <summary>
    ''' Builds the entry that zeroes every income and expense account of the current year and sends
    ''' the net to the result account returned by SELECT_CODIGO_RESULTADO. Income is read as credit
    ''' minus debit and expenses as debit minus credit, so a normal balance of either kind comes
    ''' back positive. The entry is dated to SELECT_FECHA_HASTA. Returns True in every path, leaving
    ''' dsASIENTOS empty when neither query returns rows.
    ''' </summary>
    Public Shared Function CalcularRefundicion() As Boolean

        dsASIENTOS = New DataSetCG_Movimientos_automaticos_cierre
        Dim tSUMAS As New DataTable
        Dim tSUMAS2 As New DataTable

        Dim sSQL As String

        ' There is no date filter and no join to CG_ASIENTOS, so every movement of the year for
        ' the account counts, including lines of earlier automatic entries.
        sSQL = "SELECT 
                                     CG_TABLA_CUENTAS.CODIGO, 
                                     CG_TABLA_CUENTAS.DESCRIPCION, 
                                     ISNULL(SUM(IMPORTE_HABER - IMPORTE_DEBE), 0) AS SUMA 
                                     FROM CG_ASIENTOS_IMPUTACIONES 
                                     INNER JOIN CG_TABLA_CUENTAS ON 
                                     CG_TABLA_CUENTAS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                                     CG_TABLA_CUENTAS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                                     CG_TABLA_CUENTAS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA 
                                     WHERE 
                                     CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                     CG_ASIENTOS_IMPUTACIONES.EJERCICIO = @EJERCICIO AND 
                                     CG_TABLA_CUENTAS.TIPO = @TIPO 
                                     GROUP BY 
                                     CG_TABLA_CUENTAS.CODIGO,
                                     CG_TABLA_CUENTAS.DESCRIPCION
                                     HAVING ISNULL(SUM(IMPORTE_HABER - IMPORTE_DEBE), 0) <> 0"

        Using adp As New SqlClient.SqlDataAdapter(sSQL, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            adp.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            adp.SelectCommand.Parameters.AddWithValue("@TIPO", mCG_TIPOS.CG_TiposCuentaENUM.INGRESO)
            adp.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            adp.Fill(tSUMAS)
        End Using


        ' Expenses are summed with the opposite sign to income, so an expense account with a debit
        ' balance of 700 returns SUMA 700.
        sSQL = "SELECT 
                                    CG_TABLA_CUENTAS.CODIGO, 
                                    CG_TABLA_CUENTAS.DESCRIPCION, 
                                    ISNULL(SUM(IMPORTE_DEBE - IMPORTE_HABER), 0) AS SUMA 
                                    FROM CG_ASIENTOS_IMPUTACIONES 
                                    INNER JOIN CG_TABLA_CUENTAS ON 
                                    CG_TABLA_CUENTAS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                                    CG_TABLA_CUENTAS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                                    CG_TABLA_CUENTAS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA 
                                    WHERE 
                                    CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                    CG_ASIENTOS_IMPUTACIONES.EJERCICIO = @EJERCICIO AND
                                    TIPO = @TIPO 
                                    GROUP BY 
                                    CG_TABLA_CUENTAS.CODIGO,
                                    CG_TABLA_CUENTAS.DESCRIPCION
                                    HAVING ISNULL(SUM(IMPORTE_DEBE - IMPORTE_HABER), 0) <> 0"

        Using adp As New SqlClient.SqlDataAdapter(sSQL, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            adp.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            adp.SelectCommand.Parameters.AddWithValue("@TIPO", mCG_TIPOS.CG_TiposCuentaENUM.EGRESO)
            adp.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            adp.Fill(tSUMAS2)
        End Using

        ' Either side alone is enough to create the entry; if both queries are empty, dsASIENTOS
        ' stays empty.
        If tSUMAS.Rows.Count > 0 Or tSUMAS2.Rows.Count > 0 Then

            'Calculo el debe y el haber 
            Dim dDEBE As Decimal = 0
            Dim dHABER As Decimal = 0

            'Creo el asiento
            Dim rASIENTO As DataSetCG_Movimientos_automaticos_cierre.ASIENTOSRow
            rASIENTO = dsASIENTOS.ASIENTOS.NewASIENTOSRow
            rASIENTO.NUMERO = dsASIENTOS.ASIENTOS.Rows.Count + 1
            rASIENTO.TIPO_AUTOMATICO = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Refundicion
            rASIENTO.DESCRIPCION = "ASIENTO DE REFUNDICION"
            rASIENTO.FECHA = oCG_EJERCICIOS.SELECT_FECHA_HASTA()
            dsASIENTOS.ASIENTOS.AddASIENTOSRow(rASIENTO)

            For i As Integer = 0 To tSUMAS.Rows.Count - 1

                'Imputaciones
                Dim rIMPUTACION As DataSetCG_Movimientos_automaticos_cierre.IMPUTACIONESRow
                rIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                rIMPUTACION.NUMERO = rASIENTO.NUMERO
                rIMPUTACION.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.REGISTRO(tSUMAS.Rows(i)("CODIGO").ToString)
                rIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(tSUMAS.Rows(i)("CODIGO").ToString))
                rIMPUTACION.CODIGO = tSUMAS.Rows(i)("CODIGO").ToString

                ' A positive income SUMA, which is a credit balance, is reversed with a debit of
                ' the same amount, and a negative one with a credit. Amounts are used as returned,
                ' without Redondeo.
                If CDec(tSUMAS.Rows(i)("SUMA")) > 0 Then
                    dDEBE = dDEBE + CDec(tSUMAS.Rows(i)("SUMA"))
                    rIMPUTACION.IMPORTE_DEBE = CDec(tSUMAS.Rows(i)("SUMA"))
                    rIMPUTACION.IMPORTE_HABER = 0
                    rIMPUTACION.ORDEN = 1 'Los ordeno adelante
                Else
                    dHABER = dHABER + (-CDec(tSUMAS.Rows(i)("SUMA")))
                    rIMPUTACION.IMPORTE_DEBE = 0
                    rIMPUTACION.IMPORTE_HABER = -CDec(tSUMAS.Rows(i)("SUMA"))
                    rIMPUTACION.ORDEN = 2
                End If

                dsASIENTOS.IMPUTACIONES.AddIMPUTACIONESRow(rIMPUTACION)

            Next

            For i As Integer = 0 To tSUMAS2.Rows.Count - 1

                'Imputaciones
                Dim rIMPUTACION As DataSetCG_Movimientos_automaticos_cierre.IMPUTACIONESRow
                rIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                rIMPUTACION.NUMERO = rASIENTO.NUMERO
                rIMPUTACION.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.REGISTRO(tSUMAS2.Rows(i)("CODIGO").ToString)
                rIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(tSUMAS2.Rows(i)("CODIGO").ToString))
                rIMPUTACION.CODIGO = tSUMAS2.Rows(i)("CODIGO").ToString

                ' A positive expense SUMA, which is a debit balance, is reversed with a credit and
                ' ORDEN 2, and a negative one with a debit and ORDEN 1.
                If CDec(tSUMAS2.Rows(i)("SUMA")) > 0 Then
                    dHABER = dHABER + CDec(tSUMAS2.Rows(i)("SUMA"))
                    rIMPUTACION.IMPORTE_DEBE = 0
                    rIMPUTACION.IMPORTE_HABER = CDec(tSUMAS2.Rows(i)("SUMA"))
                    rIMPUTACION.ORDEN = 2 'Los ordeno atrás
                Else
                    dDEBE = dDEBE + (-CDec(tSUMAS2.Rows(i)("SUMA")))
                    rIMPUTACION.IMPORTE_DEBE = -CDec(tSUMAS2.Rows(i)("SUMA"))
                    rIMPUTACION.IMPORTE_HABER = 0
                    rIMPUTACION.ORDEN = 1
                End If

                dsASIENTOS.IMPUTACIONES.AddIMPUTACIONESRow(rIMPUTACION)

            Next

            ' Example: an income credit balance of 1000 gives a 1000 debit and an expense debit
            ' balance of 700 gives a 700 credit. Debits exceed credits by 300, so the result
            ' account receives a 300 credit with ORDEN 2. When expenses exceed income, the result
            ' account receives a debit instead.
            If dDEBE - dHABER <> 0 Then 'Si el asiento no está balanceado
                Dim rIMPUTACION As DataSetCG_Movimientos_automaticos_cierre.IMPUTACIONESRow
                rIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
                rIMPUTACION.NUMERO = rASIENTO.NUMERO
                rIMPUTACION.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.REGISTRO(oCG_TABLA_PARAMETROS.SELECT_CODIGO_RESULTADO)
                rIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(oCG_TABLA_PARAMETROS.SELECT_CODIGO_RESULTADO))
                rIMPUTACION.CODIGO = oCG_TABLA_PARAMETROS.SELECT_CODIGO_RESULTADO()

                If dDEBE - dHABER > 0 Then
                    rIMPUTACION.IMPORTE_DEBE = 0
                    rIMPUTACION.IMPORTE_HABER = dDEBE - dHABER
                    rIMPUTACION.ORDEN = 2
                Else
                    rIMPUTACION.IMPORTE_DEBE = -(dDEBE - dHABER)
                    rIMPUTACION.IMPORTE_HABER = 0
                    rIMPUTACION.ORDEN = 1 'Los ordeno adelante
                End If

                dsASIENTOS.IMPUTACIONES.AddIMPUTACIONESRow(rIMPUTACION)
            End If

            'Ordeno las imputaciones (Debe-Haber, Cuenta)
            Dim rIMPUTACIONES_A_ORDENAR() As DataRow
            rIMPUTACIONES_A_ORDENAR = dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & rASIENTO.NUMERO, "ORDEN, CODIGO")

            'Renglon
            For i As Integer = 0 To rIMPUTACIONES_A_ORDENAR.Count - 1
                rIMPUTACIONES_A_ORDENAR(i)("RENGLON") = i + 1
            Next

        End If

        Return True

    End Function

    ''' <summary>
    ''' Builds the entry that reverses the balance of every account whose TIPO is neither income nor
    ''' expense, dated to SELECT_FECHA_HASTA. Unlike the other methods, it creates the entry row
    ''' even when the query returns no rows, and it adds no balancing line, so its debit and credit
    ''' totals agree only when those balances net to zero. Returns True in every path.
    ''' </summary>
    Public Shared Function CalcularCierre() As Boolean

        dsASIENTOS = New DataSetCG_Movimientos_automaticos_cierre
        Dim tSUMAS As New DataTable

        Dim sSQL As String

        ' SUMA is debit minus credit while HAVING tests credit minus debit; the two are nonzero
        ' for the same groups, so the filter keeps exactly the accounts with a balance.
        sSQL = "SELECT 
                           CG_TABLA_CUENTAS.CODIGO, 
                           CG_TABLA_CUENTAS.DESCRIPCION, 
                           ISNULL(SUM(IMPORTE_DEBE - IMPORTE_HABER), 0) AS SUMA 
                           FROM CG_ASIENTOS_IMPUTACIONES 
                           INNER JOIN CG_TABLA_CUENTAS ON 
                           CG_TABLA_CUENTAS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                           CG_TABLA_CUENTAS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                           CG_TABLA_CUENTAS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA 
                           WHERE 
                           CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                           CG_ASIENTOS_IMPUTACIONES.EJERCICIO = @EJERCICIO AND 
                           TIPO <> @TIPO_INGRESO AND
                           TIPO <> @TIPO_EGRESO 
                           GROUP BY 
                           CG_TABLA_CUENTAS.CODIGO,
                           CG_TABLA_CUENTAS.DESCRIPCION
                           HAVING ISNULL(SUM(IMPORTE_HABER - IMPORTE_DEBE), 0) <> 0"

        Using adp As New SqlClient.SqlDataAdapter(sSQL, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            adp.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            adp.SelectCommand.Parameters.AddWithValue("@TIPO_INGRESO", mCG_TIPOS.CG_TiposCuentaENUM.INGRESO)
            adp.SelectCommand.Parameters.AddWithValue("@TIPO_EGRESO", mCG_TIPOS.CG_TiposCuentaENUM.EGRESO)
            adp.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            adp.Fill(tSUMAS)
        End Using


        'Calculo el debe y el haber 
        Dim dDEBE As Decimal = 0
        Dim dHABER As Decimal = 0

        'Creo el asiento
        Dim rASIENTO As DataSetCG_Movimientos_automaticos_cierre.ASIENTOSRow
        rASIENTO = dsASIENTOS.ASIENTOS.NewASIENTOSRow
        rASIENTO.NUMERO = dsASIENTOS.ASIENTOS.Rows.Count + 1
        rASIENTO.TIPO_AUTOMATICO = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Cierre
        rASIENTO.DESCRIPCION = "ASIENTO DE CIERRE"
        rASIENTO.FECHA = oCG_EJERCICIOS.SELECT_FECHA_HASTA()
        dsASIENTOS.ASIENTOS.AddASIENTOSRow(rASIENTO)

        For i As Integer = 0 To tSUMAS.Rows.Count - 1

            'Imputaciones
            Dim rIMPUTACION As DataSetCG_Movimientos_automaticos_cierre.IMPUTACIONESRow
            rIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
            rIMPUTACION.NUMERO = rASIENTO.NUMERO
            rIMPUTACION.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.REGISTRO(tSUMAS.Rows(i)("CODIGO").ToString)
            rIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(tSUMAS.Rows(i)("CODIGO").ToString))
            rIMPUTACION.CODIGO = tSUMAS.Rows(i)("CODIGO").ToString

            ' A positive SUMA, a debit balance, is closed with a credit of that amount and ORDEN
            ' 2; a negative one is closed with a debit of its absolute value and ORDEN 1. Example:
            ' SUMA 500 becomes a 500 credit, and SUMA -200 becomes a 200 debit.
            If CDec(tSUMAS.Rows(i)("SUMA")) > 0 Then
                dDEBE = dDEBE + CDec(tSUMAS.Rows(i)("SUMA"))
                rIMPUTACION.IMPORTE_DEBE = 0
                rIMPUTACION.IMPORTE_HABER = CDec(tSUMAS.Rows(i)("SUMA"))
                rIMPUTACION.ORDEN = 2 'Los ordeno atrás
            Else
                dHABER = dHABER + (-CDec(tSUMAS.Rows(i)("SUMA")))
                rIMPUTACION.IMPORTE_DEBE = -CDec(tSUMAS.Rows(i)("SUMA"))
                rIMPUTACION.IMPORTE_HABER = 0
                rIMPUTACION.ORDEN = 1
            End If

            dsASIENTOS.IMPUTACIONES.AddIMPUTACIONESRow(rIMPUTACION)

        Next
      
        'Ordeno las imputaciones (Debe-Haber, Cuenta)
        Dim rIMPUTACIONES_A_ORDENAR() As DataRow
        rIMPUTACIONES_A_ORDENAR = dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & rASIENTO.NUMERO, "ORDEN, CODIGO")

        'Renglon
        For i As Integer = 0 To rIMPUTACIONES_A_ORDENAR.Count - 1
            rIMPUTACIONES_A_ORDENAR(i)("RENGLON") = i + 1
        Next


        Return True

    End Function

    ''' <summary>
    ''' Builds the opening entry for the current year by reversing the previous year's closing
    ''' entry, dated to SELECT_FECHA_DESDE. As soon as one account code from that closing entry
    ''' fails EXISTE, it returns False with LAST_ERROR set and dsASIENTOS empty. Otherwise it
    ''' returns True.
    ''' </summary>
    Public Shared Function CalcularApertura() As Boolean

        dsASIENTOS = New DataSetCG_Movimientos_automaticos_cierre

        Dim tSUMAS As New DataTable

        Dim sSQL As String

        ' Only lines of entries whose TIPO_AUTOMATICO is Cierre in the previous year are summed,
        ' so that closing entry must already be saved. With none saved, the query is empty and an
        ' entry with no lines is created.
        sSQL = "SELECT 
                           CG_TABLA_CUENTAS.CODIGO, 
                           CG_TABLA_CUENTAS.DESCRIPCION, 
                           ISNULL(SUM(IMPORTE_DEBE - IMPORTE_HABER), 0) AS SUMA 
                           FROM CG_ASIENTOS_IMPUTACIONES
                           INNER JOIN CG_ASIENTOS ON 
                           CG_ASIENTOS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                           CG_ASIENTOS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                           CG_ASIENTOS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO
                           INNER JOIN CG_TABLA_CUENTAS ON 
                           CG_TABLA_CUENTAS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
                           CG_TABLA_CUENTAS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
                           CG_TABLA_CUENTAS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA 
                           WHERE 
                           CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                           CG_ASIENTOS_IMPUTACIONES.EJERCICIO = @EJERCICIO_ANTERIOR AND 
                           CG_ASIENTOS.TIPO_AUTOMATICO = @TIPO_AUTOMATICO_ASIENTO_CIERRE 
                           GROUP BY 
                           CG_TABLA_CUENTAS.CODIGO,
                           CG_TABLA_CUENTAS.DESCRIPCION
                           HAVING ISNULL(SUM(IMPORTE_HABER - IMPORTE_DEBE), 0) <> 0"

        Using adp As New SqlClient.SqlDataAdapter(sSQL, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            adp.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            ' The previous year is taken as CG_EJERCICIO - 1, so year identifiers must be
            ' consecutive numbers.
            adp.SelectCommand.Parameters.AddWithValue("@EJERCICIO_ANTERIOR", CG_EJERCICIO - 1)
            adp.SelectCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO_ASIENTO_CIERRE", mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Cierre)
            adp.Fill(tSUMAS)
        End Using

        ' Every code is checked before the entry row is created, so a missing account stops the
        ' method without leaving a partial entry in dsASIENTOS.
        For i As Integer = 0 To tSUMAS.Rows.Count - 1
            If Not oCG_TABLA_CUENTAS.EXISTE(tSUMAS.Rows(i)("CODIGO").ToString) Then
                LAST_ERROR = "El código de cuenta " & tSUMAS.Rows(i)("CODIGO").ToString & "-" & tSUMAS.Rows(i)("DESCRIPCION").ToString & " presente en el asiento de cierre del ejercicio " & CG_EJERCICIO - 1 & " no existe en el actual."
                Return False
            End If
        Next

        'Calculo el debe y el haber 
        Dim dDEBE As Decimal = 0
        Dim dHABER As Decimal = 0

        'Creo el asiento
        Dim rASIENTO As DataSetCG_Movimientos_automaticos_cierre.ASIENTOSRow
        rASIENTO = dsASIENTOS.ASIENTOS.NewASIENTOSRow
        rASIENTO.NUMERO = dsASIENTOS.ASIENTOS.Rows.Count + 1
        rASIENTO.TIPO_AUTOMATICO = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Apertura
        rASIENTO.DESCRIPCION = "ASIENTO DE APERTURA"
        rASIENTO.FECHA = oCG_EJERCICIOS.SELECT_FECHA_DESDE()
        dsASIENTOS.ASIENTOS.AddASIENTOSRow(rASIENTO)

        For i As Integer = 0 To tSUMAS.Rows.Count - 1

            'Imputaciones
            Dim rIMPUTACION As DataSetCG_Movimientos_automaticos_cierre.IMPUTACIONESRow
            rIMPUTACION = dsASIENTOS.IMPUTACIONES.NewIMPUTACIONESRow
            rIMPUTACION.NUMERO = rASIENTO.NUMERO
            rIMPUTACION.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.REGISTRO(tSUMAS.Rows(i)("CODIGO").ToString)
            rIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(tSUMAS.Rows(i)("CODIGO").ToString))
            rIMPUTACION.CODIGO = tSUMAS.Rows(i)("CODIGO").ToString

            ' Closing turned a 500 debit balance into a 500 credit, so SUMA here is -500 and
            ' becomes a 500 debit again with ORDEN 1. A positive SUMA turns back into a credit
            ' with ORDEN 2, which restores each balance as it stood before closing.
            If CDec(tSUMAS.Rows(i)("SUMA")) > 0 Then
                dDEBE = dDEBE + CDec(tSUMAS.Rows(i)("SUMA"))
                rIMPUTACION.IMPORTE_DEBE = 0
                rIMPUTACION.IMPORTE_HABER = CDec(tSUMAS.Rows(i)("SUMA"))
                rIMPUTACION.ORDEN = 2 'Los ordeno atrás
            Else
                dHABER = dHABER + (-CDec(tSUMAS.Rows(i)("SUMA")))
                rIMPUTACION.IMPORTE_DEBE = -CDec(tSUMAS.Rows(i)("SUMA"))
                rIMPUTACION.IMPORTE_HABER = 0
                rIMPUTACION.ORDEN = 1
            End If

            dsASIENTOS.IMPUTACIONES.AddIMPUTACIONESRow(rIMPUTACION)

        Next
        
        'Ordeno las imputaciones (Debe-Haber, Cuenta)
        Dim rIMPUTACIONES_A_ORDENAR() As DataRow
        rIMPUTACIONES_A_ORDENAR = dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & rASIENTO.NUMERO, "ORDEN, CODIGO")

        'Renglon
        For i As Integer = 0 To rIMPUTACIONES_A_ORDENAR.Count - 1
            rIMPUTACIONES_A_ORDENAR(i)("RENGLON") = i + 1
        Next

        Return True


    End Function

    ''' <summary>
    ''' Creates the report and points its first data connection at the module-level server, database
    ''' and login settings. It then binds the in-memory ASIENTOS and IMPUTACIONES tables of
    ''' dsASIENTOS as the report data. It reads whatever dsASIENTOS holds at call time, so a
    ''' calculation method must run first. Parameters pass the year, the company name looked up for
    ''' REGISTRO_CUIT and the application's product name.
    ''' </summary>
    Public Shared Function CREATE_REPORT() As crCG_Movimientos_automaticos_cierre
        Dim oSubreporte As crCG_Movimientos_automaticos_cierre
        oSubreporte = New crCG_Movimientos_automaticos_cierre

        oSubreporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        oSubreporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        oSubreporte.Database.Tables("ASIENTOS").SetDataSource(dsASIENTOS.ASIENTOS)
        oSubreporte.Database.Tables("IMPUTACIONES").SetDataSource(dsASIENTOS.IMPUTACIONES)
        ' Runs after both tables are bound, so the verification sees the in-memory data sources.
        oSubreporte.VerifyDatabase()

        oSubreporte.SetParameterValue("EJERCICIO", CG_EJERCICIO)
        oSubreporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oSubreporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return oSubreporte

    End Function

    ''' <summary>
    ''' Saves every entry in dsASIENTOS with its lines in a single transaction. Either everything is
    ''' committed at the end or, if anything throws, leaving the Using block without a commit
    ''' discards the whole batch.
    ''' </summary>
    Public Shared Sub GRABAR_ASIENTOS()

        Using cnCONEXION_SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnCONEXION_SQL.Open()
            Dim tTRANSACCION As SqlClient.SqlTransaction
            tTRANSACCION = cnCONEXION_SQL.BeginTransaction

            For Each ASIENTO In dsASIENTOS.ASIENTOS

                ' A fresh target dataset is built per entry, so each INSERT call receives only
                ' that entry's lines.
                Dim dsASIENTOS_A_GRABAR As New DataSetCG_ASIENTOS

                'Las imputaciones 
                Dim ImputacionesOrdenadas() As DataRow
                ' Lines are selected by the in-memory NUMERO before ASIENTO.NUMERO is overwritten
                ' with the database number further down; swapping these steps would find no lines.
                ' Ordering by RENGLON keeps the debit-first sequence set by the calculation.
                ImputacionesOrdenadas = dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & ASIENTO.NUMERO, "RENGLON")


                'Las traspaso al otro dataset para poder hacer el Insert
                For i As Integer = 0 To ImputacionesOrdenadas.Count - 1
                    Dim IMPUTACION As DataSetCG_Movimientos_automaticos_cierre.IMPUTACIONESRow
                    IMPUTACION = ImputacionesOrdenadas(i)

                    Dim IMPUTACIONES_A_AGREGAR As DataSetCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONESRow
                    IMPUTACIONES_A_AGREGAR = dsASIENTOS_A_GRABAR.CG_ASIENTOS_IMPUTACIONES.NewCG_ASIENTOS_IMPUTACIONESRow
                    ' RENGLON is renumbered from 1 in read order. Line descriptions are not copied
                    ' and are saved as an empty string.
                    IMPUTACIONES_A_AGREGAR.RENGLON = i + 1
                    IMPUTACIONES_A_AGREGAR.REGISTRO_CUENTA = IMPUTACION.REGISTRO_CUENTA
                    IMPUTACIONES_A_AGREGAR.IMPORTE_DEBE = IMPUTACION.IMPORTE_DEBE
                    IMPUTACIONES_A_AGREGAR.IMPORTE_HABER = IMPUTACION.IMPORTE_HABER
                    IMPUTACIONES_A_AGREGAR.DESCRIPCION = ""
                    dsASIENTOS_A_GRABAR.CG_ASIENTOS_IMPUTACIONES.AddCG_ASIENTOS_IMPUTACIONESRow(IMPUTACIONES_A_AGREGAR)

                Next

                'Obtengo el numero de asiento
                Dim numero As Integer
                ' UPDLOCK with HOLDLOCK keeps the read range locked until the transaction ends, so
                ' another session running this query waits instead of getting the same maximum.
                ' With no entries for the year, MAX returns NULL and numbering starts at 1; an
                ' existing maximum of 41 gives 42.
                Using CMMD As New SqlClient.SqlCommand("SELECT MAX(NUMERO) FROM CG_ASIENTOS WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", tTRANSACCION.Connection, tTRANSACCION)
                    CMMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    CMMD.Parameters.AddWithValue("@EJERCICIO", CInt(CG_EJERCICIO))
                    Dim dr As SqlClient.SqlDataReader = CMMD.ExecuteReader
                    If dr.Read Then
                        If dr(0) IsNot DBNull.Value Then
                            numero = CInt(dr(0)) + 1
                        Else
                            numero = 1
                        End If
                    Else
                        numero = 1
                    End If
                    ' The reader must be closed before INSERT runs commands on the same
                    ' connection, which does not allow a second command while a reader is open.
                    dr.Close()
                End Using

                ASIENTO.NUMERO = numero
                ' The in-memory row takes the database number and the register that INSERT
                ' returns, and FECHA is passed for both date arguments.
                ASIENTO.REGISTRO_ASIENTO = oCG_ASIENTOS.INSERT(tTRANSACCION, numero, ASIENTO.FECHA, ASIENTO.DESCRIPCION, CType(ASIENTO.TIPO_AUTOMATICO, mCG_TIPOS.CG_TiposAsientoAutomaticoENUM), ASIENTO.FECHA, dsASIENTOS_A_GRABAR)

            Next

            ' Commit runs only after every entry has been inserted; with an empty dsASIENTOS it
            ' commits a transaction that did nothing.
            tTRANSACCION.Commit()

        End Using

    End Sub

End Class
