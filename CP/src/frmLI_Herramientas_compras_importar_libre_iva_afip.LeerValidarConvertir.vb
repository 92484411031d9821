' Reads a semicolon-delimited export of purchase vouchers into ds.IMPORTADO, then fills each row's
' derived X_ fields (voucher type, VAT condition, accounting period, jurisdiction and a split of
' any unexplained amount). The reader builds one row per data record, computes X_CONTROL, and
' calls IMPORTAR_CONVERTIR_ROW_MIS_COMPROBANTES only when IMPORTAR_VALIDAR_ROW returns True; the
' row is added either way. IMPORTAR_VALIDAR re-runs that validation over the loaded rows. All
' methods share the form's ds, the progress bar and CancelarToolStrip2, whose hiding acts as the
' cancel signal. Conversion also depends on REGISTRO_CUIT, the active period globals,
' dTIPOS_COMPROBANTE and drowTABLA_CUITS.
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.mLI_TIPOS
Imports GalteMex.oTABLA_CUIT
Imports Sylania_Mensajes_Pantalla

Partial Public Class frmLI_Herramientas_compras_importar_libre_iva_afip
    Inherits System.Windows.Forms.Form


#Region "LEER EXCEL"

    ''' <summary>
    ''' Parses the file as delimited UTF-8 text despite the parameter name, skips the first record
    ''' as a header, and maps later records by fixed column positions. Any failure stops the whole
    ''' import, and rows added before it stay in ds.IMPORTADO.
    ''' </summary>
    Private Sub IMPORTAR_LEER_LIBRO_IVA_MIS_COMPROBANTES_CSV(ByVal PathArchivo As String, ByVal NombreArchivoXLSX As String)

        Dim sDelimitador As String = ";"

        ' Clears the previous import so RENGLON numbering and the grid start over for this file.
        ds.IMPORTADO.Clear()

        PVToolStripProgressBar1.Visible = True
        PVToolStripProgressBar1.Minimum = 0
        ' Maximum stays 0 and Value is never set in this method, so the bar only signals that work
        ' is in progress.
        PVToolStripProgressBar1.Maximum = 0

        Dim intFila As Integer = 0

        Try

            ' TextFieldParser splits each record on the delimiter, and the Using block closes the
            ' file on every exit path, including the Exit Sub statements inside the loop.
            Using fields As New Microsoft.VisualBasic.FileIO.TextFieldParser(Path.Combine(PathArchivo, NombreArchivoXLSX), System.Text.Encoding.UTF8)

                fields.SetDelimiters(sDelimitador)

                While Not fields.EndOfData

                    Dim line As String() = fields.ReadFields()

                    ' The first record is taken as the header. Setting intFila to 1 makes the
                    ' first data record get RENGLON 1, and the counter then grows by one per data
                    ' record.
                    If intFila = 0 Then 'CABECERA
                        intFila = 1
                    Else

                        Dim rowIMPORTADO As DataSetLI_Herramientas_compras_importar_libro_iva.IMPORTADORow
                        rowIMPORTADO = ds.IMPORTADO.NewIMPORTADORow

                        Dim TIPO_COMPROBANTE As Short
                        ' Column 1 must parse as a Short voucher code. If it doesn't, the import
                        ' ends at once without adding this row.
                        Dim prueba = Short.TryParse(line(1), TIPO_COMPROBANTE) 'Defino si es FACTURA O NOTA DE credito
                        If Not prueba Then
                            Melrilia_Logger.Module1.MostrarError("No pudo inferirse el tipo de comprobante.", "HERRAMIENTAS > IMPORTAR LIBRO IVA COMPRAS", "", Nothing)
                            Exit Sub
                        End If

                        'TIPOS_COMPROBANTE
                        Dim TIPO As LI_TiposComprobanteVentaENUM = oLI_TIPOS_COMPROBANTE.SELECT_TIPO(TIPO_COMPROBANTE)
                        Dim SIGNO As Integer = oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(TIPO)


                        rowIMPORTADO.RENGLON = intFila


                        Try

                            ' CDate parses the text with the current culture, so the file's date
                            ' format must match the machine's regional settings. FECHA_CONTABLE
                            ' starts equal to FECHA and conversion may later move it to the active
                            ' period.
                            rowIMPORTADO.FECHA = CDate(line(0).ToString)
                            rowIMPORTADO.FECHA_CONTABLE = rowIMPORTADO.FECHA

                            rowIMPORTADO.TIPO_COMPROBANTE = line(1)
                            rowIMPORTADO.PUNTO_VENTA = line(2)
                            rowIMPORTADO.NUMERO = line(3)


                            'NO CUENTA CON CAI
                            rowIMPORTADO.CAE = line(5)

                            rowIMPORTADO.TIPO_DOCUMENTO = line(6)
                            ' Leading zeros are removed because the value is later used as the
                            ' lookup key for oLI_TABLA_PERSONAS.SELECT_ROW, e.g. "000123" becomes
                            ' "123". A cell of only zeros becomes an empty string.
                            rowIMPORTADO.NUMERO_DOCUMENTO = line(7).TrimStart("0"c)

                            'NO CUENTA CON NUMERO DE IDENTIFICACION TRIBUTARIA EXTRANJERO
                            rowIMPORTADO.NOMBRE = Strings.Left(line(8), 50)
                            'NO CUENTA CON NACIONALIDAD 9
                            'NO CUENTA CON DOMICILIO DEL EMISOR 10

                            rowIMPORTADO.TIPO_CAMBIO = line(11)
                            rowIMPORTADO.MONEDA = line(12)

                            'NO CUENTA CON CANTIDAD DE ALICUOTAS 14

                            If line(13) <> "" Then
                                ' The net amounts per rate come from columns 13, 15, 17, 19, 21
                                ' and 23. An empty cell is stored as 0, and any other value goes
                                ' through TransformarSeparadorDecimalWindows; the even columns in
                                ' between are not read.
                                rowIMPORTADO.IMPORTE_NETO_0000 = TransformarSeparadorDecimalWindows(line(13))
                            Else
                                rowIMPORTADO.IMPORTE_NETO_0000 = 0
                            End If

                            If line(15) <> "" Then
                                rowIMPORTADO.IMPORTE_NETO_0250 = TransformarSeparadorDecimalWindows(line(15))
                            Else
                                rowIMPORTADO.IMPORTE_NETO_0250 = 0
                            End If

                            If line(17) <> "" Then
                                rowIMPORTADO.IMPORTE_NETO_0500 = TransformarSeparadorDecimalWindows(line(17))
                            Else
                                rowIMPORTADO.IMPORTE_NETO_0500 = 0
                            End If

                            If line(19) <> "" Then
                                rowIMPORTADO.IMPORTE_NETO_1050 = TransformarSeparadorDecimalWindows(line(19))
                            Else
                                rowIMPORTADO.IMPORTE_NETO_1050 = 0
                            End If

                            If line(21) <> "" Then
                                rowIMPORTADO.IMPORTE_NETO_2100 = TransformarSeparadorDecimalWindows(line(21))
                            Else
                                rowIMPORTADO.IMPORTE_NETO_2100 = 0
                            End If

                            If line(23) <> "" Then
                                rowIMPORTADO.IMPORTE_NETO_2700 = TransformarSeparadorDecimalWindows(line(23))
                            Else
                                rowIMPORTADO.IMPORTE_NETO_2700 = 0
                            End If

                            ' Gravado, IVA and total (columns 24, 28, 29) are converted without an
                            ' empty check, so an empty cell there reaches
                            ' TransformarSeparadorDecimalWindows as is, and any exception it
                            ' throws ends the import through the catch below.
                            rowIMPORTADO.IMPORTE_GRAVADO = TransformarSeparadorDecimalWindows(line(24))
                            ' IIf evaluates both arguments, so the conversion is called even for
                            ' an empty cell and only its result is discarded in favour of 0.
                            rowIMPORTADO.IMPORTE_NO_GRAVADO = IIf(line(25) <> "", TransformarSeparadorDecimalWindows(line(25)), 0)
                            rowIMPORTADO.IMPORTE_EXENTO = IIf(line(26) <> "", TransformarSeparadorDecimalWindows(line(26)), 0)

                            ' LeerOtrosTributos decides whether column 27 is taken. When it is
                            ' off, other taxes stay 0, so that amount later shows up in the
                            ' difference that conversion splits.
                            If LeerOtrosTributos Then
                                rowIMPORTADO.IMPORTE_OTROS_TRIBUTOS = TransformarSeparadorDecimalWindows(line(27))
                            Else
                                rowIMPORTADO.IMPORTE_OTROS_TRIBUTOS = 0
                            End If

                            rowIMPORTADO.IMPORTE_IVA = TransformarSeparadorDecimalWindows(line(28))
                            rowIMPORTADO.IMPORTE_TOTAL = TransformarSeparadorDecimalWindows(line(29))

                            'CALCULADOS
                            rowIMPORTADO.IMPORTE_IVA_COMPUTABLE = rowIMPORTADO.IMPORTE_IVA

                            ' The file carries no separate perception amounts, so these columns
                            ' start at zero. Conversion places any inferred perception in the X_
                            ' columns instead.
                            rowIMPORTADO.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL = 0
                            rowIMPORTADO.IMPORTE_PERCEPCION_IIBB = 0
                            rowIMPORTADO.IMPORTE_PERCEPCION_MUNICIPAL = 0
                            rowIMPORTADO.IMPORTE_PERCEPCION_IVA = 0
                            rowIMPORTADO.IMPORTE_IMPUESTOS_INTERNOS = 0
                            rowIMPORTADO.X_CODIGO_CONCEPTO = ""

                            'CONTROLES VISUALES
                            rowIMPORTADO.X_ERRORR = False
                            rowIMPORTADO.X_OBSERVACIONES = ""
                            ' Short.MinValue marks "no jurisdiction yet"; conversion overwrites it
                            ' with a real province code only when the row validates.
                            rowIMPORTADO.X_CODIGO_JURISDICCION = -32768

                            ' X_CONTROL is set only when the components sum to something other
                            ' than zero. Example: gravado 1000, IVA 210 and total 1210 give 0,
                            ' while a total of 1240 gives 30.
                            If rowIMPORTADO.IMPORTE_GRAVADO + rowIMPORTADO.IMPORTE_EXENTO + rowIMPORTADO.IMPORTE_NO_GRAVADO + rowIMPORTADO.IMPORTE_IVA + rowIMPORTADO.IMPORTE_IMPUESTOS_INTERNOS + rowIMPORTADO.IMPORTE_OTROS_TRIBUTOS + rowIMPORTADO.IMPORTE_PERCEPCION_IVA + rowIMPORTADO.IMPORTE_PERCEPCION_IIBB + rowIMPORTADO.IMPORTE_PERCEPCION_MUNICIPAL + rowIMPORTADO.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL <> 0 Then
                                rowIMPORTADO.X_CONTROL = rowIMPORTADO.IMPORTE_TOTAL - (rowIMPORTADO.IMPORTE_GRAVADO + rowIMPORTADO.IMPORTE_EXENTO + rowIMPORTADO.IMPORTE_NO_GRAVADO + rowIMPORTADO.IMPORTE_IVA + rowIMPORTADO.IMPORTE_IMPUESTOS_INTERNOS + rowIMPORTADO.IMPORTE_OTROS_TRIBUTOS + rowIMPORTADO.IMPORTE_PERCEPCION_IVA + rowIMPORTADO.IMPORTE_PERCEPCION_IIBB + rowIMPORTADO.IMPORTE_PERCEPCION_MUNICIPAL + rowIMPORTADO.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL)
                            End If

                            ' Conversion runs only for rows that pass validation. Rows that fail
                            ' are still added below with their raw values.
                            If IMPORTAR_VALIDAR_ROW(rowIMPORTADO) Then
                                IMPORTAR_CONVERTIR_ROW_MIS_COMPROBANTES(rowIMPORTADO)
                            End If

                            'NO CUENTA CON IDENTIFICACION DEL EMISOR ORIGINAL

                            ds.IMPORTADO.AddIMPORTADORow(rowIMPORTADO)

                        Catch ex As Exception
                            ' A failure on one record shows its row number and stops the import,
                            ' so no later records are read.
                            oMessageBox.MostrarExepcion("Error en el renglón " & intFila.ToString, "HERRAMIENTAS > COMPRAS > IMPORTAR LIBRO IVA DIGITAL > MIS COMPROBANTES", ex, Nothing)
                            Exit Sub
                        End Try

                        intFila += 1
                        ' DoEvents lets the form repaint and handle a click on the cancel control.
                        ' The loop ends as soon as CancelarToolStrip2 is no longer visible.
                        Application.DoEvents()
                        If Not CancelarToolStrip2.Visible Then
                            Exit Sub
                        End If
                    End If

                End While

            End Using

        Catch ex As Exception
            ' This outer handler catches errors outside the per-row block, such as opening the
            ' file or splitting a record. intFila then holds the last row number reached.
            Melrilia_Logger.Module1.MostrarExepcion("Error crítico durante la importación en el renglón " & intFila.ToString, "HERRAMIENTAS > IMPORTAR LIBRO IVA COMPRAS", ex, "")
            Exit Sub
        End Try

        ' The bar is hidden only after a normal end of file, because every Exit Sub above leaves
        ' it visible.
        PVToolStripProgressBar1.Visible = False

    End Sub
#End Region

#Region "VALIDAR"
    ''' <summary>
    ''' Re-applies IMPORTAR_VALIDAR_ROW to each loaded row in order and ignores its result, so rows
    ''' are not converted again here.
    ''' </summary>
    Private Sub IMPORTAR_VALIDAR()

        PVToolStripProgressBar1.Visible = True
        PVToolStripProgressBar1.Minimum = 0
        ' Math.Max keeps Maximum at 0 for an empty table, so Value set from 0 to Count - 1 always
        ' stays within range.
        PVToolStripProgressBar1.Maximum = Math.Max(0, ds.IMPORTADO.Count - 1)

        For intFila As Integer = 0 To ds.IMPORTADO.Count - 1

            Dim drowIMPORTADO As DataSetLI_Herramientas_compras_importar_libro_iva.IMPORTADORow
            drowIMPORTADO = ds.IMPORTADO.Item(intFila)

            IMPORTAR_VALIDAR_ROW(drowIMPORTADO)

            PVToolStripProgressBar1.Value = intFila
            Application.DoEvents()
            ' The loop stops after the current row once CancelarToolStrip2 is hidden; rows already
            ' processed keep their new state.
            If Not CancelarToolStrip2.Visible Then
                Exit For
            End If

        Next

        PVToolStripProgressBar1.Visible = False


    End Sub
#End Region

#Region "CONVERTIR"
    ''' <summary>
    ''' Resolves the same type, condition, period and jurisdiction as the Mis Comprobantes variant,
    ''' but never splits a difference into perceptions. For types that don't discriminate VAT, the
    ''' whole total goes to gravado.
    ''' </summary>
    Private Sub IMPORTAR_CONVERTIR_ROW_LIBRO_IVA(ByVal drowIMPORTADO As DataSetLI_Herramientas_compras_importar_libro_iva.IMPORTADORow)

        Dim MENSAJE As String = ""

        ' Rows already flagged as errors are left untouched.
        If drowIMPORTADO.X_ERRORR Then
            'CONTINUA
            Exit Sub
        End If


        'CONDICION IVA
        Dim rowLI_TABLA_PERSONAS As DataRow
        ' The person row is read unconditionally for CODIGO_PROVINCIA below, so a row must exist
        ' for this document number.
        rowLI_TABLA_PERSONAS = oLI_TABLA_PERSONAS.SELECT_ROW(drowIMPORTADO.NUMERO_DOCUMENTO)

        'PERIODO
        Dim FECHA_PERIODO As Date
        ' If the invoice's year and month equal the active period, the invoice date becomes the
        ' accounting date. Otherwise the row is booked on day 1 of the active month, e.g. an
        ' invoice from a previous month moves into the open period.
        If Format(CDate(drowIMPORTADO.FECHA), "yyyy/MM") = GetPeriodoYYYYMM(LI_PERIODO_ACTIVO) Then
            'RESPETA EL MES DE LA FACTURA
            FECHA_PERIODO = drowIMPORTADO.FECHA
        Else
            'MULTIPERIODO
            FECHA_PERIODO = DateSerial(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, 1)
        End If

        Dim TIPO_DOCUMENTO As mLI_TIPOS.LI_TiposDocumentoENUM
        TIPO_DOCUMENTO = TraducirTipoDocumento(drowIMPORTADO.TIPO_DOCUMENTO.ToString)

        'TIPO_COMPROBANTE()
        Dim miENUM As mLI_TIPOS.LI_TiposComprobanteVentaENUM
        Dim TIPO_COMPROBANTE As Short = drowIMPORTADO.TIPO_COMPROBANTE

        'Buscamos el tipo considerando el comprobante libre de IVA
        Dim rowTIPOS_COMPROBANTE As DataRow() = dTIPOS_COMPROBANTE.Select("TIPO_AFIP = " & TIPO_COMPROBANTE.ToString)
        ' Select returns every row with a matching TIPO_AFIP. Index 0 requires at least one match,
        ' and only the first is used.
        Dim row As DataRow = rowTIPOS_COMPROBANTE(0)

        miENUM = row.Item("TIPO")
        Dim LETRA As String = row.Item("LETRA").ToString
        Dim SIGNO As Integer = CInt(row.Item("SIGNO"))

        Dim miCONDICION_IVA As mLI_TIPOS.LI_TiposCondicionIVAENUM

        'AGREGA CONTROL PREVIO 402 - FORZAR COMPROBANTE FISCAL
        If LETRA = "A" Or LETRA = "M" Or LETRA = "B" Then
            miCONDICION_IVA = LI_TiposCondicionIVAENUM.ResponsableInscripto
        Else
            miCONDICION_IVA = rowLI_TABLA_PERSONAS.Item("TIPO_CONDICION_IVA")
        End If

        Dim CODIGO_JURISDICCION As Short

        ' The supplier's province is preferred, and the company's own province from
        ' drowTABLA_CUITS is the fallback when it is null.
        If rowLI_TABLA_PERSONAS.Item("CODIGO_PROVINCIA") IsNot DBNull.Value Then
            CODIGO_JURISDICCION = rowLI_TABLA_PERSONAS.Item("CODIGO_PROVINCIA")
        Else
            CODIGO_JURISDICCION = drowTABLA_CUITS.Item("CODIGO_PROVINCIA")
        End If

        If Not CBool(row.Item("DISCRIMINA_IVA")) Then
            'Los tipos "B" se vuelcan todo al grvado
            drowIMPORTADO.IMPORTE_GRAVADO = drowIMPORTADO.IMPORTE_TOTAL
            drowIMPORTADO.IMPORTE_NO_GRAVADO = 0
            drowIMPORTADO.IMPORTE_EXENTO = 0
            drowIMPORTADO.IMPORTE_IVA = 0
        End If


        ' The X_ amounts are reset so a second conversion of the same row doesn't keep earlier
        ' values.
        drowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB = 0
        drowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS = 0
        drowIMPORTADO.X_IMPORTE_PERCEPCION_IVA = 0

        drowIMPORTADO.FECHA_CONTABLE = FECHA_PERIODO
        drowIMPORTADO.X_OBSERVACIONES = MENSAJE

        drowIMPORTADO.X_TIPO_DOCUMENTO = TIPO_DOCUMENTO
        drowIMPORTADO.X_TIPO_COMPROBANTE = miENUM
        drowIMPORTADO.X_TIPO_CONDICION_IVA = miCONDICION_IVA
        drowIMPORTADO.X_CODIGO_JURISDICCION = CODIGO_JURISDICCION


    End Sub

    ''' <summary>
    ''' Same lookups as the Libro IVA variant. When the type discriminates VAT, any remainder of the
    ''' total not covered by the imported components is assigned according to the CUIT's preference.
    ''' </summary>
    Private Sub IMPORTAR_CONVERTIR_ROW_MIS_COMPROBANTES(ByVal drowIMPORTADO As DataSetLI_Herramientas_compras_importar_libro_iva.IMPORTADORow)

        Dim MENSAJE As String = ""

        If drowIMPORTADO.X_ERRORR Then
            'CONTINUA
            Exit Sub
        End If

        'CONDICION IVA
        Dim rowLI_TABLA_PERSONAS As DataRow = oLI_TABLA_PERSONAS.SELECT_ROW(drowIMPORTADO.NUMERO_DOCUMENTO)

        'PERIODO
        Dim FECHA_PERIODO As Date
        If Format(CDate(drowIMPORTADO.FECHA), "yyyy/MM") = GetPeriodoYYYYMM(LI_PERIODO_ACTIVO) Then
            'RESPETA EL MES DE LA FACTURA
            FECHA_PERIODO = drowIMPORTADO.FECHA
        Else
            'MULTIPERIODO
            FECHA_PERIODO = DateSerial(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, 1)
        End If

        Dim TIPO_DOCUMENTO As mLI_TIPOS.LI_TiposDocumentoENUM
        TIPO_DOCUMENTO = TraducirTipoDocumento(drowIMPORTADO.TIPO_DOCUMENTO.ToString)

        'TIPO_COMPROBANTE()
        Dim miENUM As mLI_TIPOS.LI_TiposComprobanteVentaENUM
        Dim TIPO_COMPROBANTE As Short = drowIMPORTADO.TIPO_COMPROBANTE

        'Buscamos el tipo considerando el comprobante libre de IVA
        Dim rowTIPOS_COMPROBANTE As DataRow() = dTIPOS_COMPROBANTE.Select("TIPO_AFIP = " & TIPO_COMPROBANTE.ToString)
        Dim row As DataRow = rowTIPOS_COMPROBANTE(0)

        miENUM = row.Item("TIPO")
        Dim LETRA As String = row.Item("LETRA").ToString
        Dim SIGNO As Integer = CInt(row.Item("SIGNO"))

        Dim miCONDICION_IVA As mLI_TIPOS.LI_TiposCondicionIVAENUM

        'AGREGA CONTROL PREVIO 402
        If LETRA = "A" Or LETRA = "M" Or LETRA = "B" Then
            miCONDICION_IVA = LI_TiposCondicionIVAENUM.ResponsableInscripto
        Else
            miCONDICION_IVA = rowLI_TABLA_PERSONAS.Item("TIPO_CONDICION_IVA")
        End If

        Dim CODIGO_JURISDICCION As Short

        If rowLI_TABLA_PERSONAS.Item("CODIGO_PROVINCIA") IsNot DBNull.Value Then
            CODIGO_JURISDICCION = rowLI_TABLA_PERSONAS.Item("CODIGO_PROVINCIA")
        Else
            CODIGO_JURISDICCION = drowTABLA_CUITS.Item("CODIGO_PROVINCIA")
        End If

        drowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB = 0
        drowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS = 0
        drowIMPORTADO.X_IMPORTE_PERCEPCION_IVA = 0

        ' Only VAT-discriminating types get a difference split. Other types fall to the Else
        ' branch, where gravado becomes total minus X_IMPORTE_OTROS_TRIBUTOS, which was just reset
        ' to 0.
        If CBool(row.Item("DISCRIMINA_IVA")) Then

            ' Example: gravado 1000, IVA 210, no gravado, exento and other taxes 0, and total 1240
            ' give a RESULTADO_PERCEPCION of 30.
            Dim RESULTADO_PERCEPCION As Decimal = drowIMPORTADO.IMPORTE_TOTAL - drowIMPORTADO.IMPORTE_GRAVADO - drowIMPORTADO.IMPORTE_NO_GRAVADO - drowIMPORTADO.IMPORTE_EXENTO - drowIMPORTADO.IMPORTE_IVA - drowIMPORTADO.IMPORTE_OTROS_TRIBUTOS

            ' Abs of a value is at least 0, so this branch means exactly zero. Any difference,
            ' even 0.01, goes on to the split.
            If Math.Abs(RESULTADO_PERCEPCION) <= 0 Then
                'No tiene percepcion
            Else

                ' The per-CUIT preference decides whether the whole difference goes to one field
                ' or is inferred from configured rates.
                Dim PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS As oTABLA_CUIT.TiposPreferenciaAfectacionTributo = SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS(REGISTRO_CUIT)

                Select Case PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS

                    Case oTABLA_CUIT.TiposPreferenciaAfectacionTributo.PercepcionIIBB
                        drowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB = RESULTADO_PERCEPCION

                    Case oTABLA_CUIT.TiposPreferenciaAfectacionTributo.OtrosImpuestos
                        drowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS = RESULTADO_PERCEPCION

                    Case oTABLA_CUIT.TiposPreferenciaAfectacionTributo.PercepcionIVA
                        drowIMPORTADO.X_IMPORTE_PERCEPCION_IVA = RESULTADO_PERCEPCION

                    ' Rates are compared in hundredths of a percent after rounding. With gravado
                    ' 1000 and an IIBB rate of 3, a difference of 30 gives 300 on both sides.
                    Case oTABLA_CUIT.TiposPreferenciaAfectacionTributo.PorcentajesParametrizados

                        If RESULTADO_PERCEPCION <> 0 Then

                            Dim GRAVADO As Decimal = drowIMPORTADO.IMPORTE_GRAVADO
                            Dim IVA As Decimal = drowIMPORTADO.IMPORTE_IVA

                            If GRAVADO <> 0 Then

                                ' Checks run in a fixed order: IIBB on the net, IIBB on net plus
                                ' VAT, VAT perception on the net, then both rates together. The
                                ' first match wins, so when several would match the earlier one
                                ' takes precedence.
                                If CInt(Math.Round(RESULTADO_PERCEPCION / GRAVADO * 10000)) = CInt((SELECT_LI_PORCENTAJE_PERCEPCION_IIBB(REGISTRO_CUIT) / 100) * 10000) Then
                                    drowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB = RESULTADO_PERCEPCION
                                    drowIMPORTADO.X_IMPORTE_PERCEPCION_IVA = 0
                                    drowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS = 0
                                    MENSAJE = "Se estableció el importe de la percepción de IIBB por cálculo de porcentajes sobre NETO"
                                ElseIf CInt(Math.Round(RESULTADO_PERCEPCION / (GRAVADO + IVA) * 10000)) = CInt((SELECT_LI_PORCENTAJE_PERCEPCION_IIBB(REGISTRO_CUIT) / 100) * 10000) Then
                                    drowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB = RESULTADO_PERCEPCION
                                    drowIMPORTADO.X_IMPORTE_PERCEPCION_IVA = 0
                                    drowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS = 0
                                    MENSAJE = "Se estableció el importe de la percepción de IIBB por cálculo de porcentajes sobre NETO + IVA"
                                ElseIf CInt(Math.Round(RESULTADO_PERCEPCION / GRAVADO * 10000)) = CInt((SELECT_LI_PORCENTAJE_PERCEPCION_IVA_2100(REGISTRO_CUIT) / 100) * 10000) Then
                                    drowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB = 0
                                    drowIMPORTADO.X_IMPORTE_PERCEPCION_IVA = RESULTADO_PERCEPCION
                                    drowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS = 0
                                    MENSAJE = "Se estableció el importe de la percepción de IVA por cálculo de porcentajes"
                                ElseIf CInt(Math.Round(RESULTADO_PERCEPCION / GRAVADO * 10000)) = CInt(((SELECT_LI_PORCENTAJE_PERCEPCION_IIBB(REGISTRO_CUIT) + SELECT_LI_PORCENTAJE_PERCEPCION_IVA_2100(REGISTRO_CUIT)) / 100) * 10000) Then
                                    ' With IIBB and VAT rates of 3 each and a difference of 60,
                                    ' IIBB gets 60 / 6 * 3 = 30 rounded to 2 decimals. VAT then
                                    ' takes the remainder 30, so the two always add up to the
                                    ' difference.
                                    drowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB = Redondeo((RESULTADO_PERCEPCION / (SELECT_LI_PORCENTAJE_PERCEPCION_IIBB(REGISTRO_CUIT) + SELECT_LI_PORCENTAJE_PERCEPCION_IVA_2100(REGISTRO_CUIT)) * SELECT_LI_PORCENTAJE_PERCEPCION_IIBB(REGISTRO_CUIT)), 2)
                                    drowIMPORTADO.X_IMPORTE_PERCEPCION_IVA = RESULTADO_PERCEPCION - drowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB
                                    drowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS = 0
                                    MENSAJE = "Se estableció el importe por inferencia calculada combinando percepcion de Ingresos Brutos e IVA"
                                Else
                                    drowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB = 0
                                    drowIMPORTADO.X_IMPORTE_PERCEPCION_IVA = 0
                                    drowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS = RESULTADO_PERCEPCION
                                    MENSAJE = "Se estableció el importe otros tributos"
                                End If
                            Else
                                ' A zero gravado would make the ratios divide by zero, so the
                                ' difference goes straight to other taxes.
                                drowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB = 0
                                drowIMPORTADO.X_IMPORTE_PERCEPCION_IVA = 0
                                drowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS = RESULTADO_PERCEPCION
                                MENSAJE = "Se estableció la diferencia a Otros tributos dado que importe gravado resultó cero"
                            End If
                        Else
                            drowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB = 0
                            drowIMPORTADO.X_IMPORTE_PERCEPCION_IVA = 0
                            drowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS = 0
                        End If

                    ' Any other preference leaves all three X_ amounts at the zero set above.
                    Case Else

                End Select

            End If


        Else
            'TIPO "B"
            drowIMPORTADO.IMPORTE_GRAVADO = drowIMPORTADO.IMPORTE_TOTAL - drowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS
            ' No gravado, exento and VAT are cleared so the total sits in gravado alone.
            drowIMPORTADO.IMPORTE_NO_GRAVADO = 0
            drowIMPORTADO.IMPORTE_EXENTO = 0
            drowIMPORTADO.IMPORTE_IVA = 0
        End If

        ' Results are written at the end so every path, including the early no-difference case,
        ' stores period, message, type, condition and jurisdiction.
        drowIMPORTADO.FECHA_CONTABLE = FECHA_PERIODO
        drowIMPORTADO.X_OBSERVACIONES = MENSAJE

        drowIMPORTADO.X_TIPO_DOCUMENTO = TIPO_DOCUMENTO
        drowIMPORTADO.X_TIPO_COMPROBANTE = miENUM
        drowIMPORTADO.X_TIPO_CONDICION_IVA = miCONDICION_IVA
        drowIMPORTADO.X_CODIGO_JURISDICCION = CODIGO_JURISDICCION

    End Sub

    ''' <summary>
    ''' Returns the CODIGO of an item from the most recently added purchase invoice (by F_ALTA) for
    ''' this supplier under the current REGISTRO_CUIT, or an empty string when none exists.
    ''' </summary>
    Private Function IMPORTAR_CONVERTIR_AUTOCOMPLETAR_CODIGO_CONCEPTO(ByVal tipo_documento As mLI_TIPOS.LI_TiposDocumentoENUM, ByVal numero_documento As String) As String

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim Qry As String

            Qry = "
         SELECT TOP 1 
         CODIGO
         FROM LI_COMPRAS_FACTURAS_ITEMS 
         INNER JOIN 
         LI_COMPRAS_FACTURAS ON 
         LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT AND LI_COMPRAS_FACTURAS.REGISTRO = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO 
         WHERE 
         LI_COMPRAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND
         LI_COMPRAS_FACTURAS.TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND
         LI_COMPRAS_FACTURAS.NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO
         ORDER BY LI_COMPRAS_FACTURAS.F_ALTA DESC
         "

            Using cm As New SqlCommand(Qry, cn)

                ' Values are bound as parameters instead of concatenated into the SQL text; the
                ' three parameters together filter to one supplier within one company.
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
                cm.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)

                Dim CODIGO As Object = cm.ExecuteScalar

                ' ExecuteScalar returns Nothing when no row matches. A NULL CODIGO comes back as
                ' DBNull, whose ToString is also empty.
                If CODIGO IsNot Nothing Then
                    Return CODIGO.ToString
                Else
                    Return ""
                End If

            End Using

        End Using


    End Function
#End Region

End Class
