Imports GalteMex

''' <summary>
''' Builds journal entries for one month from invoices and withholdings. All state is Shared, so one
''' run at a time shares these datasets, counters and LAST_ERROR. Call Inicializa first. Then run
''' the calculations, then CalcularImputacionesResumidas for each type, then GRABAR_ASIENTOS.
''' </summary>
Public Class oCG_Movimientos_automaticos_iva
    ''' <summary>
    ''' Year of the period being processed. Only Inicializa stores it. It filters every source
    ''' query, is passed to each EXISTE check against saved entries, and feeds headers, last-day
    ''' dates, descriptions and report parameters, so it must stay the same from the first
    ''' calculation through GRABAR_ASIENTOS.
    ''' </summary>
    Private Shared ANIO As Int16
    ''' <summary>
    ''' Month of the period, used alongside ANIO wherever ANIO is used. DateSerial receives it plus
    ''' 1 to reach the month's last day, and the withholding descriptions format it with two digits.
    ''' </summary>
    Private Shared MES As Int16

    ''' <summary>
    ''' This holds one entry per invoice, or one per month for withholdings, and is used for the
    ''' detailed report and as the source for the summaries.
    ''' </summary>
    Public Shared dsASIENTOS_DETALLADO As DataSetCG_Movimientos_automaticos_iva_grabar
    ''' <summary>
    ''' This holds one condensed entry per type. It is the only dataset GRABAR_ASIENTOS saves.
    ''' </summary>
    Public Shared dsASIENTOS_RESUMIDO As DataSetCG_Movimientos_automaticos_iva_grabar

    ''' <summary>
    ''' Last number handed out to a detailed entry. Each new header increments it before using it,
    ''' so after Inicializa the first entry of any type gets 1. Later entries follow in the order
    ''' the calculation functions are called, whatever their type.
    ''' </summary>
    Private Shared NUMERO_ASIENTO_DETALLADO As Integer
    ''' <summary>
    ''' Last number handed out to a summary entry, one per call of CalcularImputacionesResumidas.
    ''' These numbers only tie summary headers to their lines in memory. GRABAR_ASIENTOS uses them
    ''' to select the lines, but saves each entry under a number read from CG_ASIENTOS.
    ''' </summary>
    Private Shared NUMERO_ASIENTO_RESUMIDO As Integer
    ''' <summary>
    ''' This is set just before each False return. The class never clears it, so it is only
    ''' meaningful after a False result.
    ''' </summary>
    Public Shared LAST_ERROR As String

    ''' <summary>
    ''' This must run before each set of calculations. The calculation functions never clear the
    ''' datasets or counters themselves, so results from a previous run would otherwise add up.
    ''' </summary>
    Public Shared Sub Inicializa(pAnio As Int16, pMes As Int16)
        ' The period is stored first because every later function reads ANIO and MES from these
        ' fields instead of taking them as arguments.
        ANIO = pAnio
        MES = pMes
        ' New dataset objects replace the old ones, so the previous run's rows are dropped. That
        ' includes rows marked invalid and rows left behind by a False return. Before the first
        ' call these fields are Nothing, and any calculation, summary or report would then throw
        ' NullReferenceException on them.
        dsASIENTOS_DETALLADO = New DataSetCG_Movimientos_automaticos_iva_grabar()
        dsASIENTOS_RESUMIDO = New DataSetCG_Movimientos_automaticos_iva_grabar()
        ' Both counters restart at 0 so numbering in the new datasets begins at 1. The Find and
        ' Select calls rely on a number never being reused within one dataset.
        NUMERO_ASIENTO_DETALLADO = 0
        NUMERO_ASIENTO_RESUMIDO = 0
    End Sub

    ''' <summary>
    ''' Builds one detailed sales entry per non-voided invoice of the month. It returns False, with
    ''' LAST_ERROR set, when the entry for this period already exists, when an account is
    ''' unconfigured or missing, when an entry does not balance, or when nothing was produced.
    ''' </summary>
    Public Shared Function CalcularImputacionesVENTASDetallado() As Boolean
        ' This refuses to build a second sales entry for a type and period that oCG_AUTOMATICOS_LI
        ' already reports.
        If oCG_AUTOMATICOS_LI.EXISTE(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.VENTAS, ANIO, MES) Then
            ' Nothing has been added to the datasets yet at this point, so this exit leaves them
            ' exactly as Inicializa or earlier calls left them.
            LAST_ERROR = "Asiento de ventas existente."
            Return False
        End If

        ' Codes 1 and 3 are checked for blank here, before any reading. Inside the loop they only
        ' get the EXISTE check, unlike the other codes, which are checked for blank where they are
        ' used.
        If oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("VENTAS", 1) = "" Then
            ' The message names imputation 1 by its configured description, because the code is
            ' what is missing. This check runs before the connection opens, so a missing
            ' configuration fails without reading any invoice.
            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 1)
            Return False
        End If

        ' Same blank check for VENTAS imputation 3, the account that every non-zero IVA amount
        ' below is posted to.
        If oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("VENTAS", 3) = "" Then
            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 3)
            Return False
        End If

        ' One connection serves both the invoice reader and the item query run for each invoice.
        ' Leaving the Using block disposes it, including through any Return False inside the loop,
        ' and that also ends the reader's use of it.
        Using cnLI As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnLI.Open()

            ' The rows are filtered by the global REGISTRO_CUIT and the stored period, and voided
            ' invoices are dropped. The query selects all columns and the loop reads them by name,
            ' so FECHA, TIPO_COMPROBANTE, NUMERO1, NUMERO2, REGISTRO and every IMPORTE column used
            ' below must exist in LI_VENTAS_FACTURAS.
            Dim sql As String =
"
         SELECT * 
         FROM LI_VENTAS_FACTURAS
         WHERE 
            REGISTRO_CUIT = @REGISTRO_CUIT
            AND ANULADO = 0
            AND ANIO = @ANIO
            AND MES = @MES
         ORDER BY 
         FECHA, 
         NUMERO1, 
         TIPO_COMPROBANTE, 
         NUMERO2
         "

            Using cm As New SqlClient.SqlCommand(sql, cnLI)
                ' AddWithValue infers the SQL type from the .NET value, so the Int16 fields ANIO
                ' and MES are sent as smallint parameters.
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", ANIO)
                cm.Parameters.AddWithValue("@MES", MES)
                ' Detailed entries are numbered in this date and voucher order.
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                Do While dr.Read
                    ' This counter is shared by the sales, purchases and retention calculations
                    ' and is only reset by Inicializa. Entry numbers therefore stay unique across
                    ' types in dsASIENTOS_DETALLADO. The line lookup and the Select calls depend
                    ' on this, because they key on NUMERO alone.
                    NUMERO_ASIENTO_DETALLADO += 1
                    ' Line numbers restart at 0 for every invoice, so each detailed entry numbers
                    ' its own lines from 1.
                    Dim RENGLON_I As Integer = 0


                    '-------------
                    ' ENCABEZADO
                    '-------------
                    Dim rowASIENTO As DataSetCG_Movimientos_automaticos_iva_grabar.ASIENTOSRow = dsASIENTOS_DETALLADO.ASIENTOS.NewASIENTOSRow
                    ' NUMERO links this header to its lines in IMPUTACIONES. The same value is
                    ' used below in every Find and in the Select that gathers the entry's lines.
                    rowASIENTO.NUMERO = NUMERO_ASIENTO_DETALLADO
                    rowASIENTO.TIPO_AUTOMATICO = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.VENTAS
                    rowASIENTO.ANIO = ANIO
                    rowASIENTO.MES = MES
                    ' FECHA is converted late-bound from the reader's value. A NULL date would
                    ' fail that conversion and throw an exception instead of returning False.
                    rowASIENTO.FECHA = dr!FECHA
                    ' Example description: a voucher type, then NUMERO1 3 as 0003 and NUMERO2 125
                    ' as 00000125, giving "<type> 0003 - 00000125".
                    rowASIENTO.DESCRIPCION = oLI_TIPOS_COMPROBANTE.SELECT_DESCRIPCION(CType(dr!TIPO_COMPROBANTE, Integer)) & " " & Format(dr!NUMERO1, "0000") & " - " & Format(dr!NUMERO2, "00000000")
                    ' The entry starts valid and is switched to invalid only when it ends with no
                    ' lines. The count at the end of the function and
                    ' CalcularImputacionesResumidas both filter on this flag.
                    rowASIENTO.VALIDO = True
                    ' The header is added before any of its lines. It is therefore already in the
                    ' table if the invoice turns out to have no lines or a later check returns
                    ' False.
                    dsASIENTOS_DETALLADO.ASIENTOS.AddASIENTOSRow(rowASIENTO)

                    ' Each block below reassigns this to the line it finds or creates for its own
                    ' account. The netting loop then reuses it as its loop variable.
                    Dim rowIMPUTACION As DataSetCG_Movimientos_automaticos_iva_grabar.IMPUTACIONESRow


                    '-----------------------
                    ' IMPORTE TOTAL - ACREEDORES
                    '-----------------------
                    Dim IMPORTE_TOTAL As Decimal = dr!IMPORTE_TOTAL
                    ' A Decimal used as a condition is True when it is not zero. A zero amount
                    ' skips the whole block, so its account is neither looked up nor validated and
                    ' no line is created.
                    If IMPORTE_TOTAL Then
                        ' This code was already checked for blank before the loop, so only its
                        ' existence in the chart of accounts is tested here.
                        Dim CODIGO_CUENTA_ACREEDORES As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("VENTAS", 1)
                        ' A failure here ends the whole run at the first invoice with a non-zero
                        ' total. That invoice's header and the entries of earlier invoices stay in
                        ' dsASIENTOS_DETALLADO.
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_ACREEDORES) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_ACREEDORES & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 1) & " inexistente."
                            Return False
                        End If

                        ' Lines are keyed and saved by this account key. The code string is kept
                        ' on the line only for display and for ordering the summary lines.
                        Dim REGISTRO_CUENTA_ACREEDORES As Integer = oCG_TABLA_CUENTAS.REGISTRO(CODIGO_CUENTA_ACREEDORES)

                        ' Lines are found by the pair (entry NUMERO, REGISTRO_CUENTA), so an entry
                        ' holds at most one line per account. If two amounts of the same invoice
                        ' map to one account, they add into that line. RENGLON_I only advances
                        ' when a new line is created, so line numbers within an entry have no
                        ' gaps.
                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_ACREEDORES)
                        ' Nothing means this account has no line yet in the current entry, because
                        ' the lookup pairs the account with NUMERO_ASIENTO_DETALLADO.
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            ' RENGLON is set only when the line is created. Adding an amount to an
                            ' existing line keeps the number it got first.
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_ACREEDORES
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_ACREEDORES
                            ' The account description is copied onto the line so both reports can
                            ' show it directly from the dataset.
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_ACREEDORES)
                            ' Both sides start at zero so the additions below and the later
                            ' netting always work on numbers, never on an unset column.
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        ' Sales rule: a positive total goes to debe and a negative one goes to
                        ' haber as its absolute value. The item and tax blocks use the opposite
                        ' sides. Example: total 121, item 100, IVA 21 gives debe 121 and haber 100
                        ' + 21 = 121.
                        If IMPORTE_TOTAL > 0 Then
                            ' The amount is added to what the line already holds. A later block
                            ' that resolves to the same account therefore combines with this one
                            ' instead of overwriting it.
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IMPORTE_TOTAL
                        Else
                            ' Example: a total of -121 adds 121 to haber. Amounts stored on either
                            ' side are never negative, because the sign is expressed by the side
                            ' chosen.
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + (-1 * IMPORTE_TOTAL)
                        End If
                    End If

                    '----------------------
                    ' IMPORTE NETO GRAVADO -  VENTAS
                    '----------------------
                    Dim dtItems As New DataTable
                    ' This runs on cnLI while dr is still open on the same connection. SQL Server
                    ' only allows that when the connection string enables
                    ' MultipleActiveResultSets.
                    Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LI_VENTAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cnLI)
                        ' The REGISTRO of the current invoice row ties the items to it, and
                        ' REGISTRO_CUIT limits them to the same company.
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO", dr!REGISTRO)
                        ' Fill runs on the same open connection that dr is still reading from.
                        da.Fill(dtItems)
                        ' Each item is resolved to its own account, so one invoice can spread over
                        ' several lines, while items that share an account accumulate on one line.
                        ' CDec on a NULL amount column would throw, so all three amount columns
                        ' must hold numbers.
                        For Each rowITEMS As DataRow In dtItems.Rows
                            ' The entry uses exempt and non-taxed amounts too, not only the taxed
                            ' one. Example: 100 + 10 + 5 = 105 posted to the concept's account.
                            Dim IMPORTE_GRAVADO As Decimal = CDec(rowITEMS!IMPORTE_GRAVADO) + CDec(rowITEMS!IMPORTE_EXENTO) + CDec(rowITEMS!IMPORTE_NO_GRAVADO)
                            ' Items whose three amounts add up to zero are skipped, so their
                            ' concept account is not looked up.
                            If IMPORTE_GRAVADO Then
                                ' The item's concept account takes priority, and the generic
                                ' VENTAS code 2 is used only when the concept has none. The
                                ' existence error below names imputation 2 even when the code came
                                ' from the concept.
                                Dim CODIGO_CUENTA_DEUDORES As String = oLI_TABLA_CONCEPTOS.SELECT_CUENTA_VENTAS(rowITEMS!CODIGO.ToString)
                                ' A blank concept account sends the item to the generic account. A
                                ' non-blank one is used as it is and is only checked for
                                ' existence.
                                If CODIGO_CUENTA_DEUDORES = "" Then
                                    ' The fallback is fetched for each item that needs it. In a
                                    ' month where every concept has its own account, VENTAS
                                    ' imputation 2 never has to be configured.
                                    CODIGO_CUENTA_DEUDORES = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("VENTAS", 2)
                                    If CODIGO_CUENTA_DEUDORES = "" Then
                                        LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 2)
                                        Return False
                                    End If
                                End If
                                ' The existence check covers whichever code was chosen, the
                                ' concept's or the fallback.
                                If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_DEUDORES) Then
                                    LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_DEUDORES & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 2) & " inexistente."
                                    Return False
                                End If
                                ' This key is the one that the Find below and, later,
                                ' GRABAR_ASIENTOS work with.
                                Dim REGISTRO_CUENTA_DEUDORES As Integer = oCG_TABLA_CUENTAS.REGISTRO(CODIGO_CUENTA_DEUDORES)

                                rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_DEUDORES)
                                If rowIMPUTACION Is Nothing Then
                                    RENGLON_I += 1
                                    rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                                    rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                                    rowIMPUTACION.RENGLON = RENGLON_I
                                    rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_DEUDORES
                                    rowIMPUTACION.CODIGO = CODIGO_CUENTA_DEUDORES
                                    rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_DEUDORES)
                                    rowIMPUTACION.IMPORTE_DEBE = 0
                                    rowIMPUTACION.IMPORTE_HABER = 0
                                    dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                                End If

                                ' A positive item amount is credited to haber on sales, and a
                                ' negative one goes to debe.
                                If IMPORTE_GRAVADO > 0 Then
                                    ' Example: items of 100 and 5 that resolve to the same concept
                                    ' account give haber 105 on a single line.
                                    rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + IMPORTE_GRAVADO
                                Else
                                    ' Example: an item of -50 adds 50 to debe on that account's
                                    ' line.
                                    rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IMPORTE_GRAVADO * -1
                                End If
                            End If
                        Next
                    End Using

                    '----------------------
                    ' IMPORTE IVA - IVA DEBITO FISCAL
                    '----------------------
                    Dim IMPORTE_IVA As Decimal = dr!IMPORTE_IVA
                    ' An IVA amount of 0 skips the block, so such an invoice gets no IVA line at
                    ' all.
                    If IMPORTE_IVA Then
                        ' Imputation 3 was checked for blank before the loop, so only its
                        ' existence is tested below.
                        Dim CODIGO_CUENTA_IVA_DEBITO_FISCAL As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("VENTAS", 3)
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_IVA_DEBITO_FISCAL) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_IVA_DEBITO_FISCAL & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 3) & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA_IVA_DEBITO_FISCAL As Integer = oCG_TABLA_CUENTAS.REGISTRO(CODIGO_CUENTA_IVA_DEBITO_FISCAL)

                        ' When the IVA account is the same as an account this invoice already
                        ' used, the amount lands on that line and is netted together with it.
                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_IVA_DEBITO_FISCAL)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_IVA_DEBITO_FISCAL
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_IVA_DEBITO_FISCAL
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_IVA_DEBITO_FISCAL)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        ' Example: IVA 21 adds 21 to haber, and IVA -21 adds 21 to debe.
                        If IMPORTE_IVA > 0 Then
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + IMPORTE_IVA
                        Else
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + (-1 * IMPORTE_IVA)
                        End If
                    End If

                    '-------------------------
                    '' IMPORTE PERCEPCION IVA NO CATEGORIZADO -  PERCEPCIONES IVA A CUENTA
                    Dim IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO As Decimal = dr!IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO
                    ' This amount posts to VENTAS imputation 9. Its configuration and existence
                    ' checks run only when the amount is non-zero, so a month without it needs no
                    ' such account.
                    If IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO Then
                        Dim CODIGO_CUENTA_PERCEPCIONES_IVA_A_CUENTA As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("VENTAS", 9)
                        If CODIGO_CUENTA_PERCEPCIONES_IVA_A_CUENTA = "" Then
                            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 9)
                            Return False
                        End If
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_PERCEPCIONES_IVA_A_CUENTA) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_PERCEPCIONES_IVA_A_CUENTA & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 9) & " inexistente."
                            Return False
                        End If
                        ' The account key for this line is taken from the code that just passed
                        ' the existence check.
                        Dim REGISTRO_CUENTA_PERCEPCIONES_IVA_A_CUENTA As Integer = oCG_TABLA_CUENTAS.REGISTRO(CODIGO_CUENTA_PERCEPCIONES_IVA_A_CUENTA)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_PERCEPCIONES_IVA_A_CUENTA)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_PERCEPCIONES_IVA_A_CUENTA
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_PERCEPCIONES_IVA_A_CUENTA
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_PERCEPCIONES_IVA_A_CUENTA)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        ' A positive amount goes to haber, the same side as IVA and the other
                        ' sales taxes.
                        If IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO > 0 Then
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO
                        Else
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + (-1 * IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO)
                        End If
                    End If

                    '----------------------
                    ' IMPORTE PERCEPCION IVA - IVA PERCEPCIONES
                    '----------------------
                    Dim IMPORTE_PERCEPCION_IVA As Decimal = dr!IMPORTE_PERCEPCION_IVA
                    ' VENTAS imputation 4 is resolved only for invoices that carry this amount.
                    If IMPORTE_PERCEPCION_IVA Then
                        Dim CODIGO_CUENTA_PERCEPCIONES As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("VENTAS", 4)
                        If CODIGO_CUENTA_PERCEPCIONES = "" Then
                            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 4)
                            Return False
                        End If
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_PERCEPCIONES) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_PERCEPCIONES & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 4) & " inexistente."
                            Return False
                        End If

                        ' Every block from here on looks the key up with
                        ' oCG_TABLA_CUENTAS.SELECT_REGISTRO, while the total and item blocks above
                        ' use oCG_TABLA_CUENTAS.REGISTRO.
                        Dim REGISTRO_CUENTA_PERCEPCIONES As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_PERCEPCIONES)
                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_PERCEPCIONES)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_PERCEPCIONES
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_PERCEPCIONES
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_PERCEPCIONES)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        If IMPORTE_PERCEPCION_IVA > 0 Then
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + IMPORTE_PERCEPCION_IVA
                        Else
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + (-1 * IMPORTE_PERCEPCION_IVA)
                        End If
                    End If

                    '----------------------
                    ' IMPORTE PERCEPCION IIBB -  IIBB 
                    '----------------------
                    Dim IMPORTE_PERCEPCION_IIBB As Decimal = dr!IMPORTE_PERCEPCION_IIBB
                    ' Resolved through VENTAS imputation 5, with the same blank and existence
                    ' checks as the other optional concepts.
                    If IMPORTE_PERCEPCION_IIBB Then
                        Dim CODIGO_CUENTA_IIBB As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("VENTAS", 5)
                        If CODIGO_CUENTA_IIBB = "" Then
                            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 5)
                            Return False
                        End If
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_IIBB) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_IIBB & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 5) & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA_IIBB As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_IIBB)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_IIBB)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_IIBB
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_IIBB
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_IIBB)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        If IMPORTE_PERCEPCION_IIBB > 0 Then
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + IMPORTE_PERCEPCION_IIBB
                        Else
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + (-1 * IMPORTE_PERCEPCION_IIBB)
                        End If
                    End If

                    '---------------------------------
                    '' IMPORTE PERCEPCION MUNICIPAL
                    '---------------------------------
                    Dim IMPORTE_PERCEPCION_MUNICIPAL As Decimal = dr!IMPORTE_PERCEPCION_MUNICIPAL
                    ' Resolved through VENTAS imputation 6, and only when the municipal amount is
                    ' non-zero.
                    If IMPORTE_PERCEPCION_MUNICIPAL Then
                        Dim CODIGO_CUENTA_MUNICIPALES As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("VENTAS", 6)
                        If CODIGO_CUENTA_MUNICIPALES = "" Then
                            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 6)
                            Return False
                        End If
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_MUNICIPALES) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_MUNICIPALES & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 6) & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA_MUNICIPALES As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_MUNICIPALES)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_MUNICIPALES)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_MUNICIPALES
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_MUNICIPALES
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_MUNICIPALES)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        If IMPORTE_PERCEPCION_MUNICIPAL > 0 Then
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + IMPORTE_PERCEPCION_MUNICIPAL
                        Else
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + (-1 * IMPORTE_PERCEPCION_MUNICIPAL)
                        End If
                    End If

                    '----------------------
                    ' IMPORTE IMPUESTOS INTERNOS -  IMPUESTOS INTERNOS
                    '----------------------
                    Dim IMPORTE_IMPUESTOS_INTERNOS As Decimal = dr!IMPORTE_IMPUESTOS_INTERNOS
                    ' Resolved through VENTAS imputation 8. This function never looks up VENTAS
                    ' imputation 7.
                    If IMPORTE_IMPUESTOS_INTERNOS Then
                        Dim CODIGO_CUENTA_IMPUESTOS_INTERNOS As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("VENTAS", 8)
                        If CODIGO_CUENTA_IMPUESTOS_INTERNOS = "" Then
                            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 8)
                            Return False
                        End If
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_IMPUESTOS_INTERNOS) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_IMPUESTOS_INTERNOS & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("VENTAS", 8) & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA_IMPUESTOS_INTERNOS As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_IMPUESTOS_INTERNOS)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_IMPUESTOS_INTERNOS)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_IMPUESTOS_INTERNOS
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_IMPUESTOS_INTERNOS
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_IMPUESTOS_INTERNOS)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        If IMPORTE_IMPUESTOS_INTERNOS > 0 Then
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + IMPORTE_IMPUESTOS_INTERNOS
                        Else
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + (-1 * IMPORTE_IMPUESTOS_INTERNOS)
                        End If
                    End If

                    '-----------------------
                    ' NETEO DEBE / HABER

                    For Each rowIMPUTACION In dsASIENTOS_DETALLADO.IMPUTACIONES.Rows
                        ' Each line keeps only its net side. Example: debe 121 and haber 50 on one
                        ' line become debe 71 and haber 0. The loop walks every row of the table,
                        ' not just this invoice's, but earlier lines already have one side at zero
                        ' and come through unchanged.
                        If rowIMPUTACION.IMPORTE_DEBE > rowIMPUTACION.IMPORTE_HABER Then
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE - rowIMPUTACION.IMPORTE_HABER
                            rowIMPUTACION.IMPORTE_HABER = 0
                        Else
                            ' When both sides are equal this branch leaves both at zero. Such a
                            ' line stays in the entry and still counts as a line below. Example:
                            ' items of 100 and -100 on one account end as 0 and 0.
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER - rowIMPUTACION.IMPORTE_DEBE
                            rowIMPUTACION.IMPORTE_DEBE = 0
                        End If
                    Next

                    Dim rowsIMPUTACIONES() As DataRow
                    ' The filter is built by concatenating the integer entry number, so no quoting
                    ' is needed, and only this invoice's lines come back.
                    rowsIMPUTACIONES = dsASIENTOS_DETALLADO.IMPUTACIONES.Select("NUMERO = " & NUMERO_ASIENTO_DETALLADO)
                    ' No lines at all means every amount of the invoice was zero: the total, every
                    ' item and every tax.
                    If rowsIMPUTACIONES.Count > 0 Then
                        ' Netting lowers both sides of a line by the same amount, so this
                        ' comparison gives the same result it would have given before netting.
                        Dim TOTAL_DEBE As Decimal = 0
                        Dim TOTAL_HABER As Decimal = 0
                        For Each rowI As DataSetCG_Movimientos_automaticos_iva_grabar.IMPUTACIONESRow In rowsIMPUTACIONES
                            TOTAL_DEBE += rowI.IMPORTE_DEBE
                            TOTAL_HABER += rowI.IMPORTE_HABER
                        Next
                        ' Totals are compared exactly, with no rounding tolerance, so the stored
                        ' amounts must add up to the cent. On False the function leaves mid-read,
                        ' and rows already added for earlier invoices stay in dsASIENTOS_DETALLADO
                        ' until Inicializa runs.
                        If TOTAL_DEBE <> TOTAL_HABER Then
                            LAST_ERROR = "El asiento del comprobante " & oLI_TIPOS_COMPROBANTE.SELECT_DESCRIPCION(CType(dr!TIPO_COMPROBANTE, Integer)) & " " & Format(dr!NUMERO1, "0000") & " - " & Format(dr!NUMERO2, "00000000") & " no balancea."
                            Return False
                        End If
                    Else
                        ' When every amount of the invoice is zero, no line exists. The entry is
                        ' marked invalid, and the final count and the summary leave it out.
                        rowASIENTO.VALIDO = False
                    End If
                Loop
                ' This closes the reader after the last invoice. On the early returns above, the
                ' reader is left to the disposal of the connection.
                dr.Close()
            End Using
        End Using

        ' This fails only when no invoice of the month produced a line. Invalid entries added
        ' above stay in the dataset.
        If dsASIENTOS_DETALLADO.ASIENTOS.Select("VALIDO = TRUE AND TIPO_AUTOMATICO = " & mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.VENTAS).Count = 0 Then
            ' The same message is used by every calculation when nothing was found.
            LAST_ERROR = "No se encontraron movimientos."
            Return False
        End If

        ' True means dsASIENTOS_DETALLADO holds at least one valid sales entry, ready for
        ' CalcularImputacionesResumidas with the VENTAS type.
        Return True
    End Function

    ''' <summary>
    ''' Does the same for purchases, with the sides reversed and the purchase-only concepts added:
    ''' national perceptions, IVA payments on account and other taxes.
    ''' </summary>
    Public Shared Function CalcularImputacionCOMPRASDetallado() As Boolean
        ' The COMPRAS type is checked for this period before anything is added to the datasets.
        If oCG_AUTOMATICOS_LI.EXISTE(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.COMPRAS, ANIO, MES) Then
            LAST_ERROR = "Asiento de compras existente."
            Return False
        End If

        ' Codes 1 and 3 are checked for blank before the loop, because inside it they only get the
        ' EXISTE check.
        If oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", 1) = "" Then
            ' The message names COMPRAS imputation 1 by its description. The configuration is
            ' looked up under the COMPRAS key, separate from the VENTAS one.
            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 1)
            Return False
        End If

        ' COMPRAS imputation 3 is the account that every non-zero IVA amount of a purchase posts
        ' to.
        If oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", 3) = "" Then
            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 3)
            Return False
        End If

        ' Uses the same pattern as sales: one connection carries the invoice reader and the item
        ' query for each invoice.
        Using cnLI As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnLI.Open()
            ' The ordering puts NOMBRE after FECHA, so purchase entries of the same day are
            ' numbered by supplier name before voucher numbers.
            Using cm As New SqlClient.SqlCommand("SELECT * FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANULADO = 0 AND ANIO = @ANIO AND MES = @MES ORDER BY FECHA, NOMBRE, NUMERO1, TIPO_COMPROBANTE, NUMERO2", cnLI)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", ANIO)
                cm.Parameters.AddWithValue("@MES", MES)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                Do While dr.Read
                    ' The shared counter carries on from any entries already built, so when sales
                    ' ran first, purchase entries get numbers above theirs.
                    NUMERO_ASIENTO_DETALLADO += 1
                    ' Line numbers restart at 0 for each purchase invoice.
                    Dim RENGLON_I As Integer = 0

                    '-------------
                    ' ENCABEZADO
                    '-------------
                    Dim rowASIENTO As DataSetCG_Movimientos_automaticos_iva_grabar.ASIENTOSRow = dsASIENTOS_DETALLADO.ASIENTOS.NewASIENTOSRow
                    rowASIENTO.NUMERO = NUMERO_ASIENTO_DETALLADO
                    ' The type is what the final count, the summary Select and the saved record
                    ' use to tell purchase entries from the others in the same table.
                    rowASIENTO.TIPO_AUTOMATICO = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.COMPRAS
                    rowASIENTO.ANIO = ANIO
                    rowASIENTO.MES = MES
                    ' Purchases take FECHA_CONTABLE, while sales take FECHA.
                    rowASIENTO.FECHA = dr!FECHA_CONTABLE
                    ' The supplier name is added because voucher numbers alone can repeat between
                    ' suppliers.
                    rowASIENTO.DESCRIPCION = oLI_TIPOS_COMPROBANTE.SELECT_DESCRIPCION(CType(dr!TIPO_COMPROBANTE, Integer)) & " " & Format(dr!NUMERO1, "0000") & " - " & Format(dr!NUMERO2, "00000000") & " - " & dr!NOMBRE.ToString
                    ' Like sales, the entry is valid until it ends with no lines.
                    rowASIENTO.VALIDO = True
                    dsASIENTOS_DETALLADO.ASIENTOS.AddASIENTOSRow(rowASIENTO)

                    Dim rowIMPUTACION As DataSetCG_Movimientos_automaticos_iva_grabar.IMPUTACIONESRow

                    '-----------------------
                    ' IMPORTE TOTAL - ACREEDORES
                    '-----------------------
                    Dim IMPORTE_TOTAL As Decimal = dr!IMPORTE_TOTAL
                    ' A zero total skips the supplier line and its account checks.
                    If IMPORTE_TOTAL Then
                        ' Blank was ruled out before the loop, so only existence is checked next.
                        Dim CODIGO_CUENTA_ACREEDORES As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", 1)
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_ACREEDORES) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_ACREEDORES & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 1) & " inexistente."
                            Return False
                        End If
                        ' The key comes from SELECT_REGISTRO here, while the sales total block
                        ' uses REGISTRO.
                        Dim REGISTRO_CUENTA_ACREEDORES As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_ACREEDORES)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_ACREEDORES)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_ACREEDORES
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_ACREEDORES
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_ACREEDORES)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        If IMPORTE_TOTAL > 0 Then
                            ' Purchases reverse the sales sides: a positive total goes to haber
                            ' and the item and tax amounts go to debe. Example: total 121, item
                            ' 100, IVA 21 gives haber 121 and debe 100 + 21.
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + IMPORTE_TOTAL
                        Else
                            ' Example: a total of -121 adds 121 to debe, the opposite side from a
                            ' negative sales total.
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + (-1 * IMPORTE_TOTAL)
                        End If
                    End If

                    '----------------------
                    ' IMPORTE NETO GRAVADO -  COMPRAS
                    '----------------------
                    Dim dtItems As New DataTable
                    ' Items come from LI_COMPRAS_FACTURAS_ITEMS and are read on the same
                    ' connection that the purchase reader is using.
                    Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LI_COMPRAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cnLI)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO", dr!REGISTRO)
                        da.Fill(dtItems)
                        ' Each item contributes its taxed, exempt and non-taxed amounts added
                        ' together, just as on the sales side.
                        For Each rowITEMS As DataRow In dtItems.Rows
                            Dim IMPORTE_GRAVADO As Decimal = CDec(rowITEMS!IMPORTE_GRAVADO) + CDec(rowITEMS!IMPORTE_EXENTO) + CDec(rowITEMS!IMPORTE_NO_GRAVADO)
                            If IMPORTE_GRAVADO Then
                                ' The concept's purchase account takes priority, with the generic
                                ' COMPRAS code 2 used as the fallback. The existence error names
                                ' imputation 2 in both cases.
                                Dim CODIGO_CUENTA_DEUDORES As String = oLI_TABLA_CONCEPTOS.SELECT_CUENTA_COMPRAS(rowITEMS!CODIGO.ToString)
                                ' A blank purchase account on the concept leads to the generic
                                ' COMPRAS imputation 2.
                                If CODIGO_CUENTA_DEUDORES = "" Then
                                    ' Like sales, the fallback is only required in months where
                                    ' some concept lacks a purchase account.
                                    CODIGO_CUENTA_DEUDORES = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", 2)
                                    If CODIGO_CUENTA_DEUDORES = "" Then
                                        LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 2)
                                        Return False
                                    End If
                                End If
                                ' The chosen code must exist in the chart of accounts, whether it
                                ' came from the concept or the fallback.
                                If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_DEUDORES) Then
                                    LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_DEUDORES & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 2) & " inexistente."
                                    Return False
                                End If
                                Dim REGISTRO_CUENTA_DEUDORES As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_DEUDORES)

                                rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_DEUDORES)
                                If rowIMPUTACION Is Nothing Then
                                    RENGLON_I += 1
                                    rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                                    rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                                    rowIMPUTACION.RENGLON = RENGLON_I
                                    rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_DEUDORES
                                    rowIMPUTACION.CODIGO = CODIGO_CUENTA_DEUDORES
                                    rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_DEUDORES)
                                    rowIMPUTACION.IMPORTE_DEBE = 0
                                    rowIMPUTACION.IMPORTE_HABER = 0
                                    dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                                End If

                                ' A positive item amount is charged to debe on purchases, and a
                                ' negative one goes to haber.
                                If IMPORTE_GRAVADO > 0 Then
                                    ' Example: an item of 100 adds 100 to debe, and an item of
                                    ' -100 would add 100 to haber.
                                    rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IMPORTE_GRAVADO
                                Else
                                    rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + (-1 * IMPORTE_GRAVADO)
                                End If
                            End If
                        Next
                    End Using

                    '----------------------
                    ' IMPORTE IVA - IVA CREDITO FISCAL
                    '----------------------
                    Dim IMPORTE_IVA As Decimal = dr!IMPORTE_IVA
                    ' A zero IVA amount produces no IVA credit line.
                    If IMPORTE_IVA Then
                        Dim CODIGO_CUENTA_IVA_CREDITO_FISCAL As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", 3)
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_IVA_CREDITO_FISCAL) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_IVA_CREDITO_FISCAL & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 3) & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA_IVA_CREDITO_FISCAL As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_IVA_CREDITO_FISCAL)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_IVA_CREDITO_FISCAL)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_IVA_CREDITO_FISCAL
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_IVA_CREDITO_FISCAL
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_IVA_CREDITO_FISCAL)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        ' Example: IVA 21 adds 21 to debe. Together with item 100 on debe, it
                        ' matches a total of 121 on haber.
                        If IMPORTE_IVA > 0 Then
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IMPORTE_IVA
                        Else
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + (-1 * IMPORTE_IVA)
                        End If
                    End If

                    '-----------------------------
                    '' IMPORTE IMPUESTOS INTERNOS -  IMPUESTOS INTERNOS
                    '-----------------------------
                    Dim IMPORTE_IMPUESTOS_INTERNOS As Decimal = dr!IMPORTE_IMPUESTOS_INTERNOS
                    ' Resolved through COMPRAS imputation 8, with both checks running only when
                    ' the amount is non-zero.
                    If IMPORTE_IMPUESTOS_INTERNOS Then
                        Dim CODIGO_CUENTA_IMPUESTOS_INTERNOS As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", 8)
                        If CODIGO_CUENTA_IMPUESTOS_INTERNOS = "" Then
                            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 8)
                            Return False
                        End If
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_IMPUESTOS_INTERNOS) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_IMPUESTOS_INTERNOS & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 8) & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA_IMPUESTOS_INTERNOS As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_IMPUESTOS_INTERNOS)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_IMPUESTOS_INTERNOS)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_IMPUESTOS_INTERNOS
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_IMPUESTOS_INTERNOS
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_IMPUESTOS_INTERNOS)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        If IMPORTE_IMPUESTOS_INTERNOS > 0 Then
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IMPORTE_IMPUESTOS_INTERNOS
                        Else
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + (-1 * IMPORTE_IMPUESTOS_INTERNOS)
                        End If
                    End If

                    '----------------------
                    ' IMPORTE PERCEPCION IVA - IVA A RECUPERAR
                    '----------------------
                    Dim IMPORTE_PERCEPCION_IVA As Decimal = dr!IMPORTE_PERCEPCION_IVA
                    ' Resolved through COMPRAS imputation 4 when the invoice carries an IVA
                    ' perception.
                    If IMPORTE_PERCEPCION_IVA Then
                        Dim CODIGO_CUENTA_PERCEPCIONES As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", 4)
                        If CODIGO_CUENTA_PERCEPCIONES = "" Then
                            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 4)
                            Return False
                        End If
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_PERCEPCIONES) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_PERCEPCIONES & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 4) & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA_PERCEPCIONES As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_PERCEPCIONES)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_PERCEPCIONES)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_PERCEPCIONES
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_PERCEPCIONES
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_PERCEPCIONES)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        If IMPORTE_PERCEPCION_IVA > 0 Then
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IMPORTE_PERCEPCION_IVA
                        Else
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + (-1 * IMPORTE_PERCEPCION_IVA)
                        End If
                    End If

                    '-------------------------
                    '' IMPORTE PERCEPCION NACIONAL -  IMPUESTOS NACIONALES A RECUPERAR
                    Dim IMPORTE_PERCEPCION_NACIONAL As Decimal = dr!IMPORTE_PERCEPCION_NACIONAL
                    ' Resolved through COMPRAS imputation 7, which only this function uses.
                    If IMPORTE_PERCEPCION_NACIONAL Then
                        Dim CODIGO_CUENTA_PERCEPCIONES_NACIONALES As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", 7)
                        If CODIGO_CUENTA_PERCEPCIONES_NACIONALES = "" Then
                            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 7)
                            Return False
                        End If
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_PERCEPCIONES_NACIONALES) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_PERCEPCIONES_NACIONALES & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 7) & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA_PERCEPCIONES_NACIONALES As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_PERCEPCIONES_NACIONALES)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_PERCEPCIONES_NACIONALES)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_PERCEPCIONES_NACIONALES
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_PERCEPCIONES_NACIONALES
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_PERCEPCIONES_NACIONALES)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        If IMPORTE_PERCEPCION_NACIONAL > 0 Then
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IMPORTE_PERCEPCION_NACIONAL
                        Else
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + (-1 * IMPORTE_PERCEPCION_NACIONAL)
                        End If
                    End If

                    '----------------------
                    ' IMPORTE PERCEPCION IIBB -  IIBB
                    '----------------------
                    Dim IMPORTE_PERCEPCION_IIBB As Decimal = dr!IMPORTE_PERCEPCION_IIBB
                    ' Resolved through COMPRAS imputation 5, on the same terms as the blocks
                    ' above.
                    If IMPORTE_PERCEPCION_IIBB Then
                        Dim CODIGO_CUENTA_IIBB As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", 5)
                        If CODIGO_CUENTA_IIBB = "" Then
                            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 5)
                            Return False
                        End If
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_IIBB) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_IIBB & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 5) & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA_IIBB As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_IIBB)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_IIBB)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_IIBB
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_IIBB
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_IIBB)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        If IMPORTE_PERCEPCION_IIBB > 0 Then
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IMPORTE_PERCEPCION_IIBB
                        Else
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + (-1 * IMPORTE_PERCEPCION_IIBB)
                        End If
                    End If

                    '---------------------------------
                    '' IMPORTE PERCEPCION MUNICIPAL
                    '---------------------------------
                    Dim IMPORTE_PERCEPCION_MUNICIPAL As Decimal = dr!IMPORTE_PERCEPCION_MUNICIPAL
                    ' Resolved through COMPRAS imputation 6.
                    If IMPORTE_PERCEPCION_MUNICIPAL Then
                        Dim CODIGO_CUENTA_MUNICIPALES As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", 6)
                        If CODIGO_CUENTA_MUNICIPALES = "" Then
                            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 6)
                            Return False
                        End If
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_MUNICIPALES) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_MUNICIPALES & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 6) & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA_MUNICIPALES As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_MUNICIPALES)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_MUNICIPALES)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_MUNICIPALES
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_MUNICIPALES
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_MUNICIPALES)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        If IMPORTE_PERCEPCION_MUNICIPAL > 0 Then
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IMPORTE_PERCEPCION_MUNICIPAL
                        Else
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + (-1 * IMPORTE_PERCEPCION_MUNICIPAL)
                        End If
                    End If

                    '----------------------
                    ' IMPORTE PAGO A CUENTA IVA - IVA A CUENTA
                    '----------------------
                    Dim IMPORTE_PAGO_A_CUENTA_IVA As Decimal = dr!IMPORTE_PAGO_A_CUENTA_IVA
                    ' Resolved through COMPRAS imputation 9. Sales also use a number 9, but the
                    ' lookup key includes COMPRAS or VENTAS, so the two are configured separately.
                    If IMPORTE_PAGO_A_CUENTA_IVA Then
                        Dim CODIGO_CUENTA_PAGO_A_CUENTA As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", 9)
                        If CODIGO_CUENTA_PAGO_A_CUENTA = "" Then
                            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 9)
                            Return False
                        End If
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_PAGO_A_CUENTA) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_PAGO_A_CUENTA & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 9) & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA_PAGO_A_CUENTA As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_PAGO_A_CUENTA)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_PAGO_A_CUENTA)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_PAGO_A_CUENTA
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_PAGO_A_CUENTA
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_PAGO_A_CUENTA)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If

                        If IMPORTE_PAGO_A_CUENTA_IVA > 0 Then
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IMPORTE_PAGO_A_CUENTA_IVA
                        Else
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + (-1 * IMPORTE_PAGO_A_CUENTA_IVA)
                        End If
                    End If

                    '----------------------
                    ' IMPORTE OTROS TRIBUTOS - OTROS TRIBUTOS
                    '----------------------
                    Dim IMPORTE_OTROS_TRIBUTOS As Decimal = dr!IMPORTE_OTROS_TRIBUTOS
                    ' Resolved through COMPRAS imputation 10, which only this function uses.
                    If IMPORTE_OTROS_TRIBUTOS Then
                        Dim CODIGO_CUENTA_OTROS As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", 10)
                        If CODIGO_CUENTA_OTROS = "" Then
                            LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 10)
                            Return False
                        End If
                        If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_OTROS) Then
                            LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_OTROS & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("COMPRAS", 10) & " inexistente."
                            Return False
                        End If
                        Dim REGISTRO_CUENTA_OTROS As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(CODIGO_CUENTA_OTROS)

                        rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_OTROS)
                        If rowIMPUTACION Is Nothing Then
                            RENGLON_I += 1
                            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                            rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                            rowIMPUTACION.RENGLON = RENGLON_I
                            rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_OTROS
                            rowIMPUTACION.CODIGO = CODIGO_CUENTA_OTROS
                            rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_OTROS)
                            rowIMPUTACION.IMPORTE_DEBE = 0
                            rowIMPUTACION.IMPORTE_HABER = 0
                            dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
                        End If
                        If IMPORTE_OTROS_TRIBUTOS > 0 Then
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IMPORTE_OTROS_TRIBUTOS
                        Else
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + (-1 * IMPORTE_OTROS_TRIBUTOS)
                        End If
                    End If

                    '-----------------------
                    ' NETEO DEBE / HABER

                    For Each rowIMPUTACION In dsASIENTOS_DETALLADO.IMPUTACIONES.Rows
                        ' Same netting as sales: each line keeps the difference on its larger
                        ' side, and equal sides leave both at zero.
                        If rowIMPUTACION.IMPORTE_DEBE > rowIMPUTACION.IMPORTE_HABER Then
                            rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE - rowIMPUTACION.IMPORTE_HABER
                            rowIMPUTACION.IMPORTE_HABER = 0
                        Else
                            rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER - rowIMPUTACION.IMPORTE_DEBE
                            rowIMPUTACION.IMPORTE_DEBE = 0
                        End If
                    Next

                    Dim rowsIMPUTACIONES() As DataRow
                    rowsIMPUTACIONES = dsASIENTOS_DETALLADO.IMPUTACIONES.Select("NUMERO = " & NUMERO_ASIENTO_DETALLADO)
                    ' An invoice whose amounts are all zero has no lines and falls to the Else
                    ' branch.
                    If rowsIMPUTACIONES.Count > 0 Then
                        Dim TOTAL_DEBE As Decimal = 0
                        Dim TOTAL_HABER As Decimal = 0
                        For Each rowI As DataSetCG_Movimientos_automaticos_iva_grabar.IMPUTACIONESRow In rowsIMPUTACIONES
                            TOTAL_DEBE += rowI.IMPORTE_DEBE
                            TOTAL_HABER += rowI.IMPORTE_HABER
                        Next
                        ' Uses the same exact comparison as sales. The message adds the supplier
                        ' name to identify the voucher.
                        If TOTAL_DEBE <> TOTAL_HABER Then
                            LAST_ERROR = "El asiento del comprobante " & oLI_TIPOS_COMPROBANTE.SELECT_DESCRIPCION(CType(dr!TIPO_COMPROBANTE, Integer)) & " " & Format(dr!NUMERO1, "0000") & " - " & Format(dr!NUMERO2, "00000000") & " - " & dr!NOMBRE.ToString & " no balancea."
                            Return False
                        End If
                    Else
                        ' An invoice with only zero amounts produces no lines and is left out of
                        ' the count below and of the summary.
                        rowASIENTO.VALIDO = False
                    End If
                Loop
                dr.Close()
            End Using
        End Using

        ' This counts only purchase entries, because sales entries share the same table.
        If dsASIENTOS_DETALLADO.ASIENTOS.Select("VALIDO = TRUE AND TIPO_AUTOMATICO = " & mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.COMPRAS).Count = 0 Then
            ' This is reached when the month has no purchase invoices or when every purchase
            ' invoice had only zero amounts.
            LAST_ERROR = "No se encontraron movimientos."
            Return False
        End If

        ' True means at least one valid purchase entry is ready to be summarized with the COMPRAS
        ' type.
        Return True
    End Function

    ''' <summary>
    ''' Condenses every valid detailed entry of this type into one entry dated the last day of the
    ''' month, with one netted line per account.
    ''' </summary>
    Public Shared Sub CalcularImputacionesResumidas(tipo As mCG_TIPOS.CG_TiposAsientoAutomaticoENUM, descripcion_asiento As String)
        ' Each call opens a new summary entry, one per type, with its own number sequence separate
        ' from the detailed one.
        NUMERO_ASIENTO_RESUMIDO += 1

        ' Summary lines get temporary numbers as they are created, and the passes at the end
        ' replace them.
        Dim RENGLON_I As Integer = 0
        '-------------
        ' ENCABEZADO
        '-------------
        Dim rowASIENTO As DataSetCG_Movimientos_automaticos_iva_grabar.ASIENTOSRow = dsASIENTOS_RESUMIDO.ASIENTOS.NewASIENTOSRow
        ' The type set here is what GRABAR_ASIENTOS passes on when it saves the entry.
        rowASIENTO.TIPO_AUTOMATICO = tipo
        rowASIENTO.ANIO = ANIO
        rowASIENTO.MES = MES
        ' The number ties this header to its lines in dsASIENTOS_RESUMIDO until GRABAR_ASIENTOS
        ' saves it.
        rowASIENTO.NUMERO = NUMERO_ASIENTO_RESUMIDO
        ' Day 0 of the following month is the last day of MES. Example: MES = 12 gives
        ' DateSerial(ANIO, 13, 0), which rolls back to 31 December of ANIO.
        rowASIENTO.FECHA = DateSerial(ANIO, MES + 1, 0)
        ' The caller supplies the description, and it becomes the saved entry's description.
        rowASIENTO.DESCRIPCION = descripcion_asiento
        ' The summary is not checked for balance itself. Adding balanced entries and netting each
        ' line by equal amounts keeps debe equal to haber.
        rowASIENTO.VALIDO = True
        ' The header is added even when no detailed entry of this type is valid. The summary then
        ' has no lines.
        dsASIENTOS_RESUMIDO.ASIENTOS.Rows.Add(rowASIENTO)

        '-----------------------------------------
        ' DESCARGO IMPUTACIONES DETALLADO EM ASIENTOS RESUMIDO
        '-----------------------------------------
        For Each row As DataRow In dsASIENTOS_DETALLADO.ASIENTOS.Select("VALIDO = TRUE AND TIPO_AUTOMATICO = " & tipo)
            ' Selecting lines by NUMERO alone returns only this entry's lines, because detailed
            ' numbers never repeat across types.
            For Each rowIMPUTACION_DETALLADO As DataSetCG_Movimientos_automaticos_iva_grabar.IMPUTACIONESRow In dsASIENTOS_DETALLADO.IMPUTACIONES.Select("NUMERO = " & row!NUMERO.ToString)
                ' The key (NUMERO_ASIENTO_RESUMIDO, REGISTRO_CUENTA) gives one line per account in
                ' each summary.
                Dim rowIMPUTACION_RESUMIDO As DataSetCG_Movimientos_automaticos_iva_grabar.IMPUTACIONESRow = dsASIENTOS_RESUMIDO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_RESUMIDO, rowIMPUTACION_DETALLADO.REGISTRO_CUENTA)
                ' Nothing means this account has not appeared yet in this summary, so a new line
                ' is created for it.
                If rowIMPUTACION_RESUMIDO Is Nothing Then
                    RENGLON_I += 1
                    rowIMPUTACION_RESUMIDO = dsASIENTOS_RESUMIDO.IMPUTACIONES.NewIMPUTACIONESRow
                    rowIMPUTACION_RESUMIDO.NUMERO = NUMERO_ASIENTO_RESUMIDO
                    rowIMPUTACION_RESUMIDO.RENGLON = RENGLON_I
                    rowIMPUTACION_RESUMIDO.REGISTRO_CUENTA = rowIMPUTACION_DETALLADO.REGISTRO_CUENTA
                    ' The code and description are copied from the first detailed line found for
                    ' the account.
                    rowIMPUTACION_RESUMIDO.CODIGO = rowIMPUTACION_DETALLADO.CODIGO
                    rowIMPUTACION_RESUMIDO.DESCRIPCION = rowIMPUTACION_DETALLADO.DESCRIPCION
                    rowIMPUTACION_RESUMIDO.IMPORTE_DEBE = 0
                    rowIMPUTACION_RESUMIDO.IMPORTE_HABER = 0
                    dsASIENTOS_RESUMIDO.IMPUTACIONES.Rows.Add(rowIMPUTACION_RESUMIDO)
                End If
                ' Debe and haber are added separately and netted further down. Example: an account
                ' with debe 121 from one invoice and haber 50 from another ends as debe 71.
                rowIMPUTACION_RESUMIDO.IMPORTE_DEBE += rowIMPUTACION_DETALLADO.IMPORTE_DEBE
                ' Amounts are added from every invoice's netted line, so the summary holds running
                ' totals before its own netting.
                rowIMPUTACION_RESUMIDO.IMPORTE_HABER += rowIMPUTACION_DETALLADO.IMPORTE_HABER
            Next
        Next

        ' These provisional numbers keep debe lines apart from haber lines until the two passes
        ' below renumber them. A line whose sides net to zero takes neither pass and keeps its
        ' number above 200000.
        Dim RENGLON_DEBE As Integer = 100000
        ' A debe line gets a number from 100001 up and a haber line from 200001 up, so sorting by
        ' RENGLON puts every debe line first.
        Dim RENGLON_HABER As Integer = 200000

        ' This walks every line of the summary table, so lines of summaries built by earlier calls
        ' are netted again, with no change, and get new provisional numbers. Only this summary's
        ' lines are renumbered below. GRABAR_ASIENTOS saves lines in RENGLON order and numbers
        ' them 1, 2, 3, so saved numbers have no gaps either way.
        For Each rowIMPUTACION As DataSetCG_Movimientos_automaticos_iva_grabar.IMPUTACIONESRow In dsASIENTOS_RESUMIDO.IMPUTACIONES.Rows
            ' A line with more debe than haber keeps the difference on debe and gets the next
            ' provisional debe number.
            If rowIMPUTACION.IMPORTE_DEBE > rowIMPUTACION.IMPORTE_HABER Then
                RENGLON_DEBE += 1
                rowIMPUTACION.RENGLON = RENGLON_DEBE
                rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE - rowIMPUTACION.IMPORTE_HABER
                rowIMPUTACION.IMPORTE_HABER = 0
            Else
                ' Equal sides also fall into this branch and end with both at zero, under a number
                ' from 200001 up.
                RENGLON_HABER += 1
                rowIMPUTACION.RENGLON = RENGLON_HABER
                rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER - rowIMPUTACION.IMPORTE_DEBE
                rowIMPUTACION.IMPORTE_DEBE = 0
            End If
        Next

        ' reenumerar el renglon de forma contigua y sin saltos
        RENGLON_I = 0

        ' This array holds only this summary's lines, sorted by account code.
        Dim rowsIMPUTACIONES() As DataRow
        ' Lines are sorted by account code. The first pass numbers the debe lines and the second
        ' continues with the haber lines. Example: debe lines on codes 1.1 and 4.1 and a haber
        ' line on 2.1 become RENGLON 1, 2 and 3.
        rowsIMPUTACIONES = dsASIENTOS_RESUMIDO.IMPUTACIONES.Select("NUMERO = " & NUMERO_ASIENTO_RESUMIDO, "CODIGO")

        ' First pass: debe lines, numbered from 1 in code order. CDec reads the column value,
        ' which the netting above has already set.
        For i = 0 To rowsIMPUTACIONES.Count - 1
            If CDec(rowsIMPUTACIONES(i).Item("IMPORTE_DEBE")) <> 0 Then
                RENGLON_I += 1
                rowsIMPUTACIONES(i).Item("RENGLON") = RENGLON_I
            End If
        Next

        ' Second pass: haber lines continue the count. A line at zero on both sides is skipped by
        ' both passes, keeps its 200000-range number, and sorts after every other line when
        ' GRABAR_ASIENTOS orders by RENGLON.
        For i = 0 To rowsIMPUTACIONES.Count - 1
            If CDec(rowsIMPUTACIONES(i).Item("IMPORTE_HABER")) <> 0 Then
                RENGLON_I += 1
                rowsIMPUTACIONES(i).Item("RENGLON") = RENGLON_I
            End If
        Next

    End Sub

    ''' <summary>
    ''' Both reports use the same report class. This one is fed the detailed tables, one entry per
    ''' invoice.
    ''' </summary>
    Public Shared Function CREATE_REPORT_DETALLADO() As crCG_Movimientos_automaticos_iva
        ' Each call builds a new report instance, so the detailed and summary reports can be open
        ' at the same time.
        Dim rep As New crCG_Movimientos_automaticos_iva
        ' Server, database and integrated security come from global settings.
        rep.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        ' The logon uses the global SQL login settings.
        rep.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' The report's ASIENTOS and IMPUTACIONES tables read from these in-memory DataTables, so
        ' the report shows the unsaved results.
        rep.Database.Tables.Item("ASIENTOS").SetDataSource(dsASIENTOS_DETALLADO.ASIENTOS)
        ' Assigning the lines table as well means each line is shown with the account code and
        ' description stored on it.
        rep.Database.Tables.Item("IMPUTACIONES").SetDataSource(dsASIENTOS_DETALLADO.IMPUTACIONES)
        ' The data sources are set before VerifyDatabase, and the parameters after it.
        rep.VerifyDatabase()
        ' The company name is looked up from the current REGISTRO_CUIT.
        rep.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rep.SetParameterValue("ANIO", ANIO)
        rep.SetParameterValue("MES", MES)
        ' The report also receives the application's product name.
        rep.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        ' The caller decides whether to show, print or export the report.
        Return rep
    End Function

    ''' <summary>
    ''' This one is fed the summary tables, which hold the entries that are saved.
    ''' </summary>
    Public Shared Function CREATE_REPORT_RESUMIDO() As crCG_Movimientos_automaticos_iva
        ' Built the same way as the detailed report, with the summary tables as its source.
        Dim rep As New crCG_Movimientos_automaticos_iva
        rep.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rep.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' These tables hold exactly the rows that GRABAR_ASIENTOS writes, apart from the final
        ' line renumbering.
        rep.Database.Tables.Item("ASIENTOS").SetDataSource(dsASIENTOS_RESUMIDO.ASIENTOS)
        rep.Database.Tables.Item("IMPUTACIONES").SetDataSource(dsASIENTOS_RESUMIDO.IMPUTACIONES)
        ' Data sources are set before VerifyDatabase, and the parameters are set after it, in the
        ' same order as the detailed report.
        rep.VerifyDatabase()
        rep.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rep.SetParameterValue("ANIO", ANIO)
        rep.SetParameterValue("MES", MES)
        rep.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        Return rep
    End Function

    ''' <summary>
    ''' Writes each summary entry with the next free ledger number and records it through
    ''' oCG_AUTOMATICOS_LI, all in the one transaction.
    ''' </summary>
    Public Shared Sub GRABAR_ASIENTOS()
        ' A single connection carries every insert of the run.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' The transaction is begun on this connection right after it opens.
            cn.Open()
            ' All summary entries are written in this one transaction. If an exception occurs
            ' before Commit, disposing the connection rolls the uncommitted work back, so no
            ' partial set of entries is left.
            Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction
            ' Only the summary entries are written. The detailed dataset is used only for its
            ' report.
            For Each row As DataSetCG_Movimientos_automaticos_iva_grabar.ASIENTOSRow In dsASIENTOS_RESUMIDO.ASIENTOS
                ' A new DataSetCG_ASIENTOS for each summary keeps one entry's lines from carrying
                ' into the next.
                Dim dsCG_ASIENTOS As New DataSetCG_ASIENTOS
                ' Sorting by RENGLON yields debe lines first, then haber lines, then any line at
                ' zero on both sides.
                Dim rowsIMPUTACIONES() As DataRow = dsASIENTOS_RESUMIDO.IMPUTACIONES.Select("NUMERO = " & row.NUMERO, "RENGLON")
                ' Set by the MAX query below before it is used in the insert.
                Dim NUMERO_ASIENTO As Integer
                ' An entry with no lines still gets a header in the ledger, because this loop
                ' simply adds nothing.
                For i = 0 To rowsIMPUTACIONES.Count - 1
                    Dim rowIMPUTACION As DataSetCG_Movimientos_automaticos_iva_grabar.IMPUTACIONESRow = rowsIMPUTACIONES(i)
                    Dim rowASIENTO_IMPUTACION As DataSetCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONESRow = dsCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONES.NewCG_ASIENTOS_IMPUTACIONESRow
                    ' Lines are renumbered 1, 2, 3 in the order the Select sorted them by RENGLON,
                    ' so provisional numbers such as 200001 are never saved.
                    rowASIENTO_IMPUTACION.RENGLON = i + 1
                    ' Only the account key and the two amounts are saved. The code and account
                    ' description stay in memory for the report.
                    rowASIENTO_IMPUTACION.REGISTRO_CUENTA = rowIMPUTACION.REGISTRO_CUENTA
                    rowASIENTO_IMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE
                    rowASIENTO_IMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER
                    ' Saved lines carry no description of their own.
                    rowASIENTO_IMPUTACION.DESCRIPCION = ""
                    dsCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONES.AddCG_ASIENTOS_IMPUTACIONESRow(rowASIENTO_IMPUTACION)
                Next

                ' This read runs inside the transaction, so it sees the entries inserted earlier
                ' in this loop, and each summary gets the next number in turn. Numbering is per
                ' REGISTRO_CUIT and CG_EJERCICIO. When no entry exists yet, MAX returns NULL and
                ' numbering starts at 1.
                Using cm As New SqlClient.SqlCommand("SELECT MAX(NUMERO) FROM CG_ASIENTOS WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", tr.Connection, tr)
                    ' UPDLOCK with HOLDLOCK keeps the lock on the rows read for this company and
                    ' year until the transaction ends. Another transaction running the same query
                    ' waits instead of reading the same maximum.
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                    ' The number is read separately for each summary, so each insert below is
                    ' counted in the next read.
                    Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                    If dr.Read Then
                        ' MAX over no rows still returns one row holding NULL, so this branch
                        ' handles an empty ledger.
                        If dr.Item(0) IsNot DBNull.Value Then
                            ' Example: a maximum of 57 gives this entry the number 58.
                            NUMERO_ASIENTO = CInt(dr.Item(0)) + 1
                        Else
                            NUMERO_ASIENTO = 1
                        End If
                    Else
                        NUMERO_ASIENTO = 1
                    End If
                    ' The reader is closed before the insert calls run further commands on this
                    ' connection, because SQL Server allows only one open reader per connection
                    ' unless MultipleActiveResultSets is enabled.
                    dr.Close()
                End Using

                ' The key returned for the inserted entry is stored in the summary row and passed
                ' on to the next insert.
                row.REGISTRO_ASIENTO = oCG_ASIENTOS.INSERT(tr, NUMERO_ASIENTO, row.FECHA, row.DESCRIPCION, row.TIPO_AUTOMATICO, row.FECHA, dsCG_ASIENTOS)
                ' The type, year and month recorded here match the arguments each calculation
                ' passes to oCG_AUTOMATICOS_LI.EXISTE before building an entry.
                oCG_AUTOMATICOS_LI.INSERT(tr, row.TIPO_AUTOMATICO, row.ANIO, row.MES, CG_EJERCICIO, row.REGISTRO_ASIENTO, row.DESCRIPCION)
            Next
            ' Nothing becomes permanent until every summary has been written and recorded.
            tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Builds one entry for all withholdings suffered in the month: IVA and IIBB lines plus a
    ''' contra line on code 99.
    ''' </summary>
    Public Shared Function CalcularImputacionRetencionesSufridas() As Boolean
        If oCG_AUTOMATICOS_LI.EXISTE(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesSufridas, ANIO, MES) Then
            LAST_ERROR = "Asiento de compras existente."
            Return False
        End If

        ' The withholding entry takes the next number from the shared detailed counter.
        NUMERO_ASIENTO_DETALLADO += 1
        ' This entry numbers its lines from 1 on its own.
        Dim RENGLON_I As Integer = 0
        '-------------
        ' ENCABEZADO
        '-------------
        Dim rowASIENTO As DataSetCG_Movimientos_automaticos_iva_grabar.ASIENTOSRow = dsASIENTOS_DETALLADO.ASIENTOS.NewASIENTOSRow
        rowASIENTO.NUMERO = NUMERO_ASIENTO_DETALLADO
        rowASIENTO.TIPO_AUTOMATICO = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesSufridas
        rowASIENTO.ANIO = ANIO
        rowASIENTO.MES = MES
        ' This is the last day of MES, the same as in the summary entries.
        rowASIENTO.FECHA = DateSerial(ANIO, MES + 1, 0)
        ' Example: MES 3 gives 03, followed by a slash and ANIO padded to four digits.
        rowASIENTO.DESCRIPCION = "RETENCIONES SUFRIDAS " & Format(MES, "00") & "/" & Format(ANIO, "0000")
        ' The entry starts out invalid, so an early return False leaves it out of the summary.
        ' Only the last step marks it valid.
        rowASIENTO.VALIDO = False
        ' Because the header is added before its lines, a False return leaves it in the table
        ' still marked invalid.
        dsASIENTOS_DETALLADO.ASIENTOS.AddASIENTOSRow(rowASIENTO)

        Dim rowIMPUTACION As DataSetCG_Movimientos_automaticos_iva_grabar.IMPUTACIONESRow


        '-----------------------
        ' IVA PRACTICADO - CUENTA POR PAGAR
        '-----------------------
        Dim IVA_PRACTICADO As Decimal = 0
        ' The adapter gets a connection string, so each Fill opens and closes its own connection.
        Using adapter As New SqlClient.SqlDataAdapter("SELECT * FROM LI_RETENCIONES_SUFRIDAS_IVA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", CADENA_CONEXION_SQLSERVER)
            ' The filters match the invoice queries: company, year and month.
            adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            adapter.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
            adapter.SelectCommand.Parameters.AddWithValue("@MES", MES)
            Dim DT As New DataTable
            ' Fill opens and closes its own connection around the read.
            adapter.Fill(DT)
            ' This sums IMPORTE over every row of the month. An empty table gives 0, and the IVA
            ' block is then skipped.
            For Each row As DataRow In DT.Rows
                ' IMPORTE is added late-bound to the Decimal running total.
                IVA_PRACTICADO += row!IMPORTE
            Next
        End Using
        ' The account is looked up only when the monthly sum is non-zero, so an unconfigured code
        ' does not matter in a month without IVA withholdings.
        If IVA_PRACTICADO Then
            ' The blank check runs here and not up front, so it only applies to months that have
            ' IVA withholdings.
            If oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("RETENCIONES SUFRIDAS", 1) = "" Then
                LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("RETENCIONES SUFRIDAS", 1)
                Return False
            End If

            ' The code is fetched again after the blank check and then checked for existence.
            Dim CODIGO_CUENTA_IVA_PRACTICADO As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("RETENCIONES SUFRIDAS", 1)
            If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_IVA_PRACTICADO) Then
                LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_IVA_PRACTICADO & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("RETENCIONES SUFRIDAS", 1) & " inexistente."
                Return False
            End If
            ' REGISTRO converts the code into the account key that lines are stored under.
            Dim REGISTRO_CUENTA_IVA_PRACTICADO As Integer = oCG_TABLA_CUENTAS.REGISTRO(CODIGO_CUENTA_IVA_PRACTICADO)

            ' This is the first possible line of a new entry, so this Find always returns Nothing
            ' and the line is created.
            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_IVA_PRACTICADO)
            If rowIMPUTACION Is Nothing Then
                RENGLON_I += 1
                rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                rowIMPUTACION.RENGLON = RENGLON_I
                rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_IVA_PRACTICADO
                rowIMPUTACION.CODIGO = CODIGO_CUENTA_IVA_PRACTICADO
                rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_IVA_PRACTICADO)
                rowIMPUTACION.IMPORTE_DEBE = 0
                rowIMPUTACION.IMPORTE_HABER = 0
                dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
            End If

            ' Withholdings suffered go to debe when positive and to haber as their absolute value
            ' when negative.
            If IVA_PRACTICADO > 0 Then
                ' Example: withholdings totalling 30 add 30 to debe.
                rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IVA_PRACTICADO
            Else
                ' Example: a sum of -30 adds 30 to haber.
                rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + (-1 * IVA_PRACTICADO)
            End If
        End If

        '----------------------
        ' IIBB  - PROVEEDORES
        '----------------------
        Dim IIBB_PRACTICADO As Decimal = 0
        ' IIBB withholdings suffered come from LI_RETENCIONES_SUFRIDAS_IIBB, with the same filters
        ' as the IVA query.
        Using adapter As New SqlClient.SqlDataAdapter("SELECT * FROM LI_RETENCIONES_SUFRIDAS_IIBB WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", CADENA_CONEXION_SQLSERVER)
            adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            adapter.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
            adapter.SelectCommand.Parameters.AddWithValue("@MES", MES)
            Dim DT As New DataTable
            adapter.Fill(DT)
            For Each row As DataRow In DT.Rows
                ' Each row's IMPORTE is added into the monthly IIBB sum.
                IIBB_PRACTICADO += row!IMPORTE
            Next
        End Using
        ' Uses the same rule for IIBB: a zero sum skips the configuration and existence checks.
        If IIBB_PRACTICADO Then
            ' Imputation 2 of RETENCIONES SUFRIDAS is required only when the IIBB sum is non-zero.
            If oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("RETENCIONES SUFRIDAS", 2) = "" Then
                LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("RETENCIONES SUFRIDAS", 2)
                Return False
            End If

            Dim CODIGO_CUENTA_IIBB_PRACTICADO As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("RETENCIONES SUFRIDAS", 2)
            If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_IIBB_PRACTICADO) Then
                LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_IIBB_PRACTICADO & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("RETENCIONES SUFRIDAS", 2) & " inexistente."
                Return False
            End If
            Dim REGISTRO_CUENTA_IIBB_PRACTICADO As Integer = oCG_TABLA_CUENTAS.REGISTRO(CODIGO_CUENTA_IIBB_PRACTICADO)

            ' If the IIBB account is the same as the IVA one, this Find returns the IVA line and
            ' the amount is added to it.
            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_IIBB_PRACTICADO)
            If rowIMPUTACION Is Nothing Then
                RENGLON_I += 1
                rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                rowIMPUTACION.RENGLON = RENGLON_I
                rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_IIBB_PRACTICADO
                rowIMPUTACION.CODIGO = CODIGO_CUENTA_IIBB_PRACTICADO
                rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_IIBB_PRACTICADO)
                rowIMPUTACION.IMPORTE_DEBE = 0
                rowIMPUTACION.IMPORTE_HABER = 0
                dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
            End If

            ' The side is chosen the same way as for IVA: positive to debe, negative to haber.
            If IIBB_PRACTICADO > 0 Then
                rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + IIBB_PRACTICADO
            Else
                rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + (-1 * IIBB_PRACTICADO)
            End If
        End If

        ' When the two sums cancel, for example IVA 30 and IIBB -30, no contra line is added,
        ' because those two lines already balance each other.
        If IVA_PRACTICADO + IIBB_PRACTICADO Then
            ' Code 99 only gets the existence check, with no separate blank check.
            Dim CODIGO_CUENTA_OTROS As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("RETENCIONES SUFRIDAS", 99)
            ' The code 99 account must exist in the chart of accounts whenever a contra line is
            ' needed.
            If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_OTROS) Then
                LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_OTROS & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("RETENCIONES PRACTICADAS", 99) & " inexistente."
                Return False
            End If
            ' The key is taken from the code that just passed the existence check.
            Dim CODIGO_REGISTRO_OTROS As Integer = oCG_TABLA_CUENTAS.REGISTRO(CODIGO_CUENTA_OTROS)

            ' The contra line is looked up under the same entry number, so an account already used
            ' above is found here.
            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, CODIGO_REGISTRO_OTROS)
            If rowIMPUTACION Is Nothing Then
                RENGLON_I += 1
                rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                rowIMPUTACION.RENGLON = RENGLON_I
                rowIMPUTACION.REGISTRO_CUENTA = CODIGO_REGISTRO_OTROS
                rowIMPUTACION.CODIGO = CODIGO_CUENTA_OTROS
                rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(CODIGO_REGISTRO_OTROS)
                rowIMPUTACION.IMPORTE_DEBE = 0
                rowIMPUTACION.IMPORTE_HABER = 0
                dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
            End If

            ' The contra line takes the combined total on the side opposite the retention lines.
            ' Example: IVA 30 and IIBB 20 on debe give haber 50 here.
            If IVA_PRACTICADO + IIBB_PRACTICADO > 0 Then
                ' This assigns the combined total rather than adding it.
                rowIMPUTACION.IMPORTE_HABER = IVA_PRACTICADO + IIBB_PRACTICADO
            Else
                ' Example: sums of -30 and -20 give debe 50 here.
                rowIMPUTACION.IMPORTE_DEBE = -1 * (IVA_PRACTICADO + IIBB_PRACTICADO)
            End If
        End If

        Dim rowsIMPUTACIONES() As DataRow
        ' This gathers every line the entry got, from one to three.
        rowsIMPUTACIONES = dsASIENTOS_DETALLADO.IMPUTACIONES.Select("NUMERO = " & NUMERO_ASIENTO_DETALLADO)
        ' Retention lines get a single amount each and are not netted, so the totals are compared
        ' as posted.
        If rowsIMPUTACIONES.Count > 0 Then
            Dim TOTAL_DEBE As Decimal = 0
            Dim TOTAL_HABER As Decimal = 0
            For Each rowI As DataSetCG_Movimientos_automaticos_iva_grabar.IMPUTACIONESRow In rowsIMPUTACIONES
                TOTAL_DEBE += rowI.IMPORTE_DEBE
                TOTAL_HABER += rowI.IMPORTE_HABER
            Next
            ' Debe and haber are compared exactly, with no tolerance.
            If TOTAL_DEBE <> TOTAL_HABER Then
                LAST_ERROR = "El asiento no balancea."
                Return False
            End If
        Else
            ' With no lines, the flag stays False and the check below returns.
            rowASIENTO.VALIDO = False
        End If

        ' Reaching here with no lines means both sums were zero. The header row stays in the
        ' dataset marked invalid.
        If rowsIMPUTACIONES.Count = 0 Then
            ' Both monthly sums were zero, so there is nothing to post.
            LAST_ERROR = "No se encontraron movimientos."
            Return False
        End If

        ' Valid only after the balance check, so the summary for this type includes this entry.
        rowASIENTO.VALIDO = True
        ' True means the withholding entry is valid and included when its type is summarized.
        Return True
    End Function
    ''' <summary>
    ''' Builds one entry for all withholdings made in the month, with the sides reversed from
    ''' withholdings suffered.
    ''' </summary>
    Public Shared Function CalcularImputacionRetencionesPracticadas() As Boolean
        ' Stops when the entry for this type and period already exists.
        If oCG_AUTOMATICOS_LI.EXISTE(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesPracticadas, ANIO, MES) Then
            LAST_ERROR = "Asiento de compras existente."
            Return False
        End If

        ' The entry for withholdings made also takes its number from the shared detailed counter.
        NUMERO_ASIENTO_DETALLADO += 1
        Dim RENGLON_I As Integer = 0
        '-------------
        ' ENCABEZADO
        '-------------
        Dim rowASIENTO As DataSetCG_Movimientos_automaticos_iva_grabar.ASIENTOSRow = dsASIENTOS_DETALLADO.ASIENTOS.NewASIENTOSRow
        rowASIENTO.NUMERO = NUMERO_ASIENTO_DETALLADO
        rowASIENTO.TIPO_AUTOMATICO = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesPracticadas
        rowASIENTO.ANIO = ANIO
        rowASIENTO.MES = MES
        rowASIENTO.FECHA = DateSerial(ANIO, MES + 1, 0)
        ' The description is formatted as in withholdings suffered, with a different prefix.
        rowASIENTO.DESCRIPCION = "RETENCIONES PRACTICADAS " & Format(MES, "00") & "/" & Format(ANIO, "0000")
        ' Starts out invalid for the same reason, and is marked valid only after every check
        ' passes.
        rowASIENTO.VALIDO = False
        ' Rows.Add appends the header just as AddASIENTOSRow does in the other functions.
        dsASIENTOS_DETALLADO.ASIENTOS.Rows.Add(rowASIENTO)

        Dim rowIMPUTACION As DataSetCG_Movimientos_automaticos_iva_grabar.IMPUTACIONESRow

        '-----------------------
        ' IVA PRACTICADO - CUENTA POR PAGAR
        '-----------------------
        Dim IVA_PRACTICADO As Decimal = 0
        ' IVA withholdings made come from LI_RETENCIONES_PRACTICADAS_IVA for this company and
        ' period.
        Using adapter As New SqlClient.SqlDataAdapter("SELECT * FROM LI_RETENCIONES_PRACTICADAS_IVA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", CADENA_CONEXION_SQLSERVER)
            adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            adapter.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
            adapter.SelectCommand.Parameters.AddWithValue("@MES", MES)
            Dim DT As New DataTable
            adapter.Fill(DT)
            ' This sums IMPORTE_RETENCION, while the IIBB table below is summed on IMPORTE.
            For Each row As DataRow In DT.Rows
                ' An empty table leaves the sum at 0, and the IVA block is then skipped.
                IVA_PRACTICADO += row!IMPORTE_RETENCION
            Next
        End Using
        ' The IVA account is resolved only when the sum is non-zero.
        If IVA_PRACTICADO Then
            ' This blank check applies to imputation 1 of RETENCIONES PRACTICADAS, which is
            ' configured separately from the suffered one.
            If oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("RETENCIONES PRACTICADAS", 1) = "" Then
                LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("RETENCIONES PRACTICADAS", 1)
                Return False
            End If

            Dim CODIGO_CUENTA_IVA_PRACTICADO As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("RETENCIONES PRACTICADAS", 1)
            If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_IVA_PRACTICADO) Then
                LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_IVA_PRACTICADO & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("RETENCIONES PRACTICADAS", 1) & " inexistente."
                Return False
            End If
            Dim REGISTRO_CUENTA_IVA_PRACTICADO As Integer = oCG_TABLA_CUENTAS.REGISTRO(CODIGO_CUENTA_IVA_PRACTICADO)

            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_IVA_PRACTICADO)
            If rowIMPUTACION Is Nothing Then
                RENGLON_I += 1
                rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                rowIMPUTACION.RENGLON = RENGLON_I
                rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_IVA_PRACTICADO
                rowIMPUTACION.CODIGO = CODIGO_CUENTA_IVA_PRACTICADO
                rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_IVA_PRACTICADO)
                rowIMPUTACION.IMPORTE_DEBE = 0
                rowIMPUTACION.IMPORTE_HABER = 0
                dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
            End If

            ' Withholdings made go to haber when positive and to debe when negative, the reverse
            ' of withholdings suffered.
            If IVA_PRACTICADO > 0 Then
                ' Example: a sum of 30 adds 30 to haber.
                rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + IVA_PRACTICADO
            Else
                rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + (-1 * IVA_PRACTICADO)
            End If
        End If

        '----------------------
        ' IIBB - PROVEEDORES
        '----------------------
        Dim IIBB_PRACTICADO As Decimal = 0
        ' The ORDER BY has no effect on the result, because only the sum is used.
        Using adapter As New SqlClient.SqlDataAdapter("SELECT * FROM LI_RETENCIONES_PRACTICADAS_IIBB WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES ORDER BY FECHA, NOMBRE", CADENA_CONEXION_SQLSERVER)
            adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            adapter.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
            adapter.SelectCommand.Parameters.AddWithValue("@MES", MES)
            Dim DT As New DataTable
            adapter.Fill(DT)
            For Each row As DataRow In DT.Rows
                ' Each row's IMPORTE is added into the IIBB sum, whatever order the rows arrive
                ' in.
                IIBB_PRACTICADO += row!IMPORTE
            Next
        End Using
        ' Both checks for imputation 2 run only when the IIBB sum is non-zero.
        If IIBB_PRACTICADO Then
            If oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("RETENCIONES PRACTICADAS", 2) = "" Then
                LAST_ERROR = "No se configuró el código de imputación de " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("RETENCIONES PRACTICADAS", 2)
                Return False
            End If

            Dim CODIGO_CUENTA_IIBB_PRACTICADO As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("RETENCIONES PRACTICADAS", 2)
            If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_IIBB_PRACTICADO) Then
                LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_IIBB_PRACTICADO & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("RETENCIONES PRACTICADAS", 2) & " inexistente."
                Return False
            End If
            Dim REGISTRO_CUENTA_IIBB_PRACTICADO As Integer = oCG_TABLA_CUENTAS.REGISTRO(CODIGO_CUENTA_IIBB_PRACTICADO)

            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, REGISTRO_CUENTA_IIBB_PRACTICADO)
            If rowIMPUTACION Is Nothing Then
                RENGLON_I += 1
                rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                rowIMPUTACION.RENGLON = RENGLON_I
                rowIMPUTACION.REGISTRO_CUENTA = REGISTRO_CUENTA_IIBB_PRACTICADO
                rowIMPUTACION.CODIGO = CODIGO_CUENTA_IIBB_PRACTICADO
                rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_IIBB_PRACTICADO)
                rowIMPUTACION.IMPORTE_DEBE = 0
                rowIMPUTACION.IMPORTE_HABER = 0
                dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
            End If

            If IIBB_PRACTICADO > 0 Then
                ' A positive IIBB sum goes to haber, the same side as the IVA line.
                rowIMPUTACION.IMPORTE_HABER = rowIMPUTACION.IMPORTE_HABER + IIBB_PRACTICADO
            Else
                rowIMPUTACION.IMPORTE_DEBE = rowIMPUTACION.IMPORTE_DEBE + (-1 * IIBB_PRACTICADO)
            End If
        End If

        ' When the sums cancel, no contra line is added.
        If IVA_PRACTICADO + IIBB_PRACTICADO Then
            ' Code 99 is checked only for existence, as in withholdings suffered.
            Dim CODIGO_CUENTA_OTROS As String = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("RETENCIONES PRACTICADAS", 99)
            If Not oCG_TABLA_CUENTAS.EXISTE(CODIGO_CUENTA_OTROS) Then
                LAST_ERROR = "Código de cuenta " & CODIGO_CUENTA_OTROS & " asignado para " & oLI_TIPOS_IMPUTACION_CONTABLE.SELECT_DESCRIPCION("RETENCIONES PRACTICADAS", 99) & " inexistente."
                Return False
            End If
            Dim CODIGO_REGISTRO_OTROS As Integer = oCG_TABLA_CUENTAS.REGISTRO(CODIGO_CUENTA_OTROS)

            rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.FindByNUMEROREGISTRO_CUENTA(NUMERO_ASIENTO_DETALLADO, CODIGO_REGISTRO_OTROS)
            If rowIMPUTACION Is Nothing Then
                RENGLON_I += 1
                rowIMPUTACION = dsASIENTOS_DETALLADO.IMPUTACIONES.NewIMPUTACIONESRow
                rowIMPUTACION.NUMERO = NUMERO_ASIENTO_DETALLADO
                rowIMPUTACION.RENGLON = RENGLON_I
                rowIMPUTACION.REGISTRO_CUENTA = CODIGO_REGISTRO_OTROS
                rowIMPUTACION.CODIGO = CODIGO_CUENTA_OTROS
                rowIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(CODIGO_REGISTRO_OTROS)
                rowIMPUTACION.IMPORTE_DEBE = 0
                rowIMPUTACION.IMPORTE_HABER = 0
                dsASIENTOS_DETALLADO.IMPUTACIONES.Rows.Add(rowIMPUTACION)
            End If

            ' For withholdings made, the contra line goes to debe and the retention lines go to
            ' haber. Example: IVA 30 and IIBB 20 on haber give debe 50.
            If IVA_PRACTICADO + IIBB_PRACTICADO > 0 Then
                rowIMPUTACION.IMPORTE_DEBE = IVA_PRACTICADO + IIBB_PRACTICADO
            Else
                ' Example: sums of -30 and -20 give haber 50.
                rowIMPUTACION.IMPORTE_HABER = -1 * (IVA_PRACTICADO + IIBB_PRACTICADO)
            End If
        End If

        Dim rowsIMPUTACIONES() As DataRow
        rowsIMPUTACIONES = dsASIENTOS_DETALLADO.IMPUTACIONES.Select("NUMERO = " & NUMERO_ASIENTO_DETALLADO)
        ' The entry has between one and three lines, depending on which sums were non-zero.
        If rowsIMPUTACIONES.Count > 0 Then
            Dim TOTAL_DEBE As Decimal = 0
            Dim TOTAL_HABER As Decimal = 0
            For Each row As DataSetCG_Movimientos_automaticos_iva_grabar.IMPUTACIONESRow In rowsIMPUTACIONES
                TOTAL_DEBE += row.IMPORTE_DEBE
                TOTAL_HABER += row.IMPORTE_HABER
            Next
            ' A mismatch returns False and leaves the entry marked invalid.
            If TOTAL_DEBE <> TOTAL_HABER Then
                LAST_ERROR = "El asiento no balancea."
                Return False
            End If
        Else
            rowASIENTO.VALIDO = False
        End If

        ' No lines means both monthly sums were zero.
        If rowsIMPUTACIONES.Count = 0 Then
            LAST_ERROR = "No se encontraron movimientos."
            Return False
        End If

        ' The flag is set only after the balance check, so an entry that failed it never reaches
        ' the summary.
        rowASIENTO.VALIDO = True
        Return True
    End Function

End Class
