' Reads a purchases VAT book saved as semicolon-separated text into ds.IMPORTADO, in a 32-column
' or a 34-column layout, one nearly identical method each. Each method clears IMPORTADO and skips
' the first line as a title. For every later line it parses the voucher type, derives a sign from
' it, fills a row whose amounts are multiplied by that sign, and computes a control difference. It
' then runs IMPORTAR_VALIDAR_ROW and, only if that passes, IMPORTAR_CONVERTIR_ROW_LIBRO_IVA,
' before adding the row. Both methods read the form's LeerImpuestosInternos and LeerOtrosTributos
' flags, and they check CancelarToolStrip2 between rows so a long import can be stopped.
Imports GalteMex.oLI_TIPOS_COMPROBANTE
Imports GalteMex.oLI_HERRAMIENTAS_COMPRAS_IMPORTAR_LIBROIVA
Imports GalteMex.oLI_HERRAMIENTAS_COMPRAS_IMPORTAR_LIBROIVA.DataSetLI_Herramientas_compras_importar_libro_iva
Imports GalteMex

Partial Public Class frmLI_Herramientas_compras_importar_libre_iva_afip
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the 32-column layout. NombreArchivoXLSX is joined to PathArchivo and opened as
    ''' delimited text, not as a workbook. The method has no column-count check, so a short line
    ''' fails either at Fila(1), which ends the whole import through the outer handler, or at a
    ''' later index inside the per-row handler, which drops only that line.
    ''' </summary>
    Private Sub IMPORTAR_LEER_LIBRO_IVA_CSV_FORMATO32(PathArchivo As String, NombreArchivoXLSX As String)

        ' Clearing first means each call replaces earlier results instead of appending to them.
        ds.IMPORTADO.Clear()
        PVToolStripProgressBar1.Visible = True
        PVToolStripProgressBar1.Minimum = 0
        PVToolStripProgressBar1.Maximum = 0
        Me.Cursor = Cursors.WaitCursor

        Dim I As Integer = 0

        Try
            ' The file is decoded as Windows code page 1252, so accented letters in names are read
            ' under that code page. The Using block closes the file on every exit path, including
            ' the Exit Sub statements inside the loop.
            Using Parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(System.IO.Path.Combine(PathArchivo, NombreArchivoXLSX), System.Text.Encoding.GetEncoding(1252))
                Parser.SetDelimiters(";")

                While Parser.EndOfData = False
                    Dim Fila() As String = Parser.ReadFields

                    If I = 0 Then
                        'TITULO
                        I = 1
                    Else

                        Dim RowIMPORTADORow As DataSetLI_Herramientas_compras_importar_libro_iva.IMPORTADORow = ds.IMPORTADO.NewIMPORTADORow

                        Dim TipoComprobante As Short = 0
                        ' This check sits outside the per-row handler, so one unreadable voucher
                        ' type stops the whole import. Rows already added stay in IMPORTADO.
                        If Short.TryParse(Fila(1), TipoComprobante) = False Then
                            Melrilia_Logger.MostrarError("No pudo inferirse el tipo de comprobante.", "HERRAMIENTAS > IMPORTAR LIBRO IVA COMPRAS", "", Nothing)
                            Exit Sub
                        End If

                        ' Signo comes from the voucher type and scales every amount below. For
                        ' example, if Signo is -1, a total field of 1210 is stored as -1210.
                        Dim Signo As Integer = oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(oLI_TIPOS_COMPROBANTE.SELECT_TIPO(TipoComprobante))

                        ' Any conversion failure skips just this row, with a message naming it.
                        ' The row is never added to IMPORTADO, and reading goes on with the next
                        ' line.
                        Try

                            RowIMPORTADORow.RENGLON = I
                            ' CDate parses the date text with the current culture's rules, so the
                            ' date layout in the file must match the machine's regional settings.
                            RowIMPORTADORow.FECHA = CDate(Fila(0).ToString)
                            RowIMPORTADORow.TIPO_COMPROBANTE = Fila(1)
                            RowIMPORTADORow.PUNTO_VENTA = Fila(2)
                            RowIMPORTADORow.NUMERO = Fila(3)
                            RowIMPORTADORow.TIPO_DOCUMENTO = Fila(4)
                            ' Leading zeros are removed so document numbers compare without
                            ' padding, for example 00020123 becomes 20123.
                            RowIMPORTADORow.NUMERO_DOCUMENTO = Fila(5).TrimStart({"0"c})
                            ' Names longer than 50 characters are cut to their first 50. Shorter
                            ' names are kept unchanged.
                            RowIMPORTADORow.NOMBRE = Microsoft.VisualBasic.Strings.Left(Fila(6), 50)
                            RowIMPORTADORow.IMPORTE_TOTAL = CDec(TransformarSeparadorDecimalWindows(Fila(7))) * Signo
                            RowIMPORTADORow.MONEDA = Fila(8)
                            RowIMPORTADORow.TIPO_CAMBIO = Fila(9)
                            ' IIf evaluates both branches, so TransformarSeparadorDecimalWindows
                            ' is called even for an empty field. The field becomes 0 only when it
                            ' is empty.
                            RowIMPORTADORow.IMPORTE_NO_GRAVADO = CDec(IIf(Fila(10) <> "", TransformarSeparadorDecimalWindows(Fila(10)), 0)) * Signo
                            RowIMPORTADORow.IMPORTE_EXENTO = CDec(IIf(Fila(11) <> "", TransformarSeparadorDecimalWindows(Fila(11)), 0)) * Signo

                            RowIMPORTADORow.IMPORTE_IVA_COMPUTABLE = CDec(TransformarSeparadorDecimalWindows(Fila(12))) * Signo
                            RowIMPORTADORow.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL = CDec(TransformarSeparadorDecimalWindows(Fila(13))) * Signo
                            RowIMPORTADORow.IMPORTE_PERCEPCION_IIBB = CDec(TransformarSeparadorDecimalWindows(Fila(14))) * Signo
                            RowIMPORTADORow.IMPORTE_PERCEPCION_MUNICIPAL = CDec(TransformarSeparadorDecimalWindows(Fila(15))) * Signo
                            RowIMPORTADORow.IMPORTE_PERCEPCION_IVA = CDec(TransformarSeparadorDecimalWindows(Fila(16))) * Signo
                            ' When the flag is off, the column is not read at all and the amount
                            ' is fixed at 0, which also keeps it out of the control sum below.
                            If LeerImpuestosInternos = True Then
                                RowIMPORTADORow.IMPORTE_IMPUESTOS_INTERNOS = CDec(TransformarSeparadorDecimalWindows(Fila(17))) * Signo
                            Else
                                RowIMPORTADORow.IMPORTE_IMPUESTOS_INTERNOS = 0
                            End If

                            If LeerOtrosTributos = True Then
                                RowIMPORTADORow.IMPORTE_OTROS_TRIBUTOS = CDec(TransformarSeparadorDecimalWindows(Fila(18))) * Signo
                            Else
                                RowIMPORTADORow.IMPORTE_OTROS_TRIBUTOS = 0
                            End If

                            ' Net amounts are read only from every other column, 19, 20, 22, 24,
                            ' 26 and 28. The column after each of 20 to 28 is not read. An empty
                            ' net column stores 0 instead of failing the row.
                            If Fila(19) <> "" Then RowIMPORTADORow.IMPORTE_NETO_0000 = CDec(TransformarSeparadorDecimalWindows(Fila(19))) * Signo Else RowIMPORTADORow.IMPORTE_NETO_0000 = 0 '19
                            If Fila(20) <> "" Then RowIMPORTADORow.IMPORTE_NETO_0250 = CDec(TransformarSeparadorDecimalWindows(Fila(20))) * Signo Else RowIMPORTADORow.IMPORTE_NETO_0250 = 0 '20,21
                            If Fila(22) <> "" Then RowIMPORTADORow.IMPORTE_NETO_0500 = CDec(TransformarSeparadorDecimalWindows(Fila(22))) * Signo Else RowIMPORTADORow.IMPORTE_NETO_0500 = 0 '22,23
                            If Fila(24) <> "" Then RowIMPORTADORow.IMPORTE_NETO_1050 = CDec(TransformarSeparadorDecimalWindows(Fila(24))) * Signo Else RowIMPORTADORow.IMPORTE_NETO_1050 = 0 '24,25
                            If Fila(26) <> "" Then RowIMPORTADORow.IMPORTE_NETO_2100 = CDec(TransformarSeparadorDecimalWindows(Fila(26))) * Signo Else RowIMPORTADORow.IMPORTE_NETO_2100 = 0 '26,27
                            If Fila(28) <> "" Then RowIMPORTADORow.IMPORTE_NETO_2700 = CDec(TransformarSeparadorDecimalWindows(Fila(28))) * Signo Else RowIMPORTADORow.IMPORTE_NETO_2700 = 0 '28,29
                            ' Unlike the net columns, the gravado subtotal and the IVA subtotal in
                            ' 30 and 31 have no empty check, so an empty value there drops the
                            ' row.
                            RowIMPORTADORow.IMPORTE_GRAVADO = CDec(TransformarSeparadorDecimalWindows(Fila(30))) * Signo 'SUBTOTAL s/iva acumulado
                            RowIMPORTADORow.IMPORTE_IVA = CDec(TransformarSeparadorDecimalWindows(Fila(31))) * Signo 'SUBTOTAL IVA

                            RowIMPORTADORow.X_CODIGO_CONCEPTO = "IMPO"
                            RowIMPORTADORow.X_ERRORR = False
                            RowIMPORTADORow.X_OBSERVACIONES = ""
                            RowIMPORTADORow.X_CODIGO_JURISDICCION = System.Int16.MinValue

                            ' X_CONTROL is written only when the component sum is not zero. For
                            ' example, total 1210 with gravado 1000 and IVA 210 gives X_CONTROL 0,
                            ' while total 1250 gives 40.
                            If RowIMPORTADORow.IMPORTE_GRAVADO + RowIMPORTADORow.IMPORTE_EXENTO + RowIMPORTADORow.IMPORTE_NO_GRAVADO + RowIMPORTADORow.IMPORTE_IVA + RowIMPORTADORow.IMPORTE_IMPUESTOS_INTERNOS + RowIMPORTADORow.IMPORTE_OTROS_TRIBUTOS + RowIMPORTADORow.IMPORTE_PERCEPCION_IVA + RowIMPORTADORow.IMPORTE_PERCEPCION_IIBB + RowIMPORTADORow.IMPORTE_PERCEPCION_MUNICIPAL + RowIMPORTADORow.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL <> 0 Then
                                RowIMPORTADORow.X_CONTROL = RowIMPORTADORow.IMPORTE_TOTAL - (RowIMPORTADORow.IMPORTE_GRAVADO + RowIMPORTADORow.IMPORTE_EXENTO + RowIMPORTADORow.IMPORTE_NO_GRAVADO + RowIMPORTADORow.IMPORTE_IVA + RowIMPORTADORow.IMPORTE_IMPUESTOS_INTERNOS + RowIMPORTADORow.IMPORTE_OTROS_TRIBUTOS + RowIMPORTADORow.IMPORTE_PERCEPCION_IVA + RowIMPORTADORow.IMPORTE_PERCEPCION_IIBB + RowIMPORTADORow.IMPORTE_PERCEPCION_MUNICIPAL + RowIMPORTADORow.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL)
                            End If

                            ' Conversion runs only on rows that pass validation, but the row is
                            ' added in either case, as long as nothing threw.
                            If IMPORTAR_VALIDAR_ROW(RowIMPORTADORow) = True Then
                                IMPORTAR_CONVERTIR_ROW_LIBRO_IVA(RowIMPORTADORow)
                            End If

                            ds.IMPORTADO.AddIMPORTADORow(RowIMPORTADORow)

                        Catch ex As Exception
                            ' The message is stored on a row that is never added, so it is
                            ' reported only through the error shown on the next line.
                            RowIMPORTADORow.X_OBSERVACIONES = ex.Message
                            Melrilia_Logger.MostrarError($"No pudo importarse el renglón {I}: {ex.Message}", "HERRAMIENTAS > IMPORTAR LIBRO IVA COMPRAS", "", Nothing)
                        End Try

                        I += 1

                        ' DoEvents lets the form process clicks between lines. A cancel action
                        ' that hides CancelarToolStrip2 stops the loop here, and the lines already
                        ' imported remain in IMPORTADO.
                        Application.DoEvents()
                        If Me.CancelarToolStrip2.Visible = False Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                    End If

                End While
            End Using

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Melrilia_Logger.MostrarExepcion("Error crítico durante la importación en el renglón " & I.ToString, "HERRAMIENTAS > IMPORTAR LIBRO IVA COMPRAS", ex, "")
            Exit Sub
        End Try

        Me.Cursor = Cursors.Default
        PVToolStripProgressBar1.Visible = False

    End Sub

    ''' <summary>
    ''' Reads the 34-column layout. Columns 4 and 5 are skipped, so every field from the document
    ''' type onward sits two positions further right than in the 32-column reader, and
    ''' FECHA_CONTABLE is copied from FECHA.
    ''' </summary>
    Private Sub IMPORTAR_LEER_LIBRO_IVA_CSV_FORMATO34(PathArchivo As String, NombreArchivoXLSX As String)

        ds.IMPORTADO.Clear()
        PVToolStripProgressBar1.Visible = True
        PVToolStripProgressBar1.Minimum = 0
        PVToolStripProgressBar1.Maximum = 0
        Me.Cursor = Cursors.WaitCursor

        Dim I As Integer = 0

        Try
            Using Parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(System.IO.Path.Combine(PathArchivo, NombreArchivoXLSX), System.Text.Encoding.GetEncoding(1252))
                Parser.SetDelimiters(";")

                While Parser.EndOfData = False
                    Dim Fila() As String = Parser.ReadFields

                    ' As in the 32-column reader, the first line is treated as a title, and data
                    ' lines are numbered from 1.
                    If I = 0 Then
                        I = 1
                    Else
                        ' ===== Validación de columnas =====
                        If Fila Is Nothing OrElse Fila.Length < 34 Then
                            ' The same message covers every data line that is too short, and any
                            ' such line ends the whole import instead of being skipped. Rows added
                            ' before it stay in IMPORTADO.
                            Melrilia_Logger.MostrarError($"Encabezado/registro con columnas insuficientes. Se esperaban 34, llegaron {If(Fila Is Nothing, 0, Fila.Length)}.", "HERRAMIENTAS > IMPORTAR LIBRO IVA COMPRAS", "", Nothing)
                            Exit Sub
                        End If

                        Dim RowIMPORTADORow As DataSetLI_Herramientas_compras_importar_libro_iva.IMPORTADORow = ds.IMPORTADO.NewIMPORTADORow

                        Dim TipoComprobante As Short = 0
                        ' This check runs outside the per-row handler, so an unreadable voucher
                        ' type ends the import instead of dropping one row.
                        If Short.TryParse(Fila(1), TipoComprobante) = False Then
                            Melrilia_Logger.MostrarError("No pudo inferirse el tipo de comprobante.", "HERRAMIENTAS > IMPORTAR LIBRO IVA COMPRAS", "", Nothing)
                            Exit Sub
                        End If

                        Dim Signo As Integer = oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(oLI_TIPOS_COMPROBANTE.SELECT_TIPO(TipoComprobante))

                        ' Only failures inside this block drop a single line. The column-count and
                        ' voucher-type checks above abort the whole import.
                        Try
                            RowIMPORTADORow.RENGLON = I
                            RowIMPORTADORow.FECHA = CDate(Fila(0).ToString)
                            ' FECHA_CONTABLE is set only by this reader. The 32-column reader
                            ' leaves it untouched.
                            RowIMPORTADORow.FECHA_CONTABLE = RowIMPORTADORow.FECHA
                            RowIMPORTADORow.TIPO_COMPROBANTE = Fila(1)
                            RowIMPORTADORow.PUNTO_VENTA = Fila(2)
                            RowIMPORTADORow.NUMERO = Fila(3)
                            ' Fila(4) y Fila(5) no se utilizan
                            RowIMPORTADORow.TIPO_DOCUMENTO = Fila(6)
                            RowIMPORTADORow.NUMERO_DOCUMENTO = Fila(7).TrimStart({"0"c})
                            RowIMPORTADORow.NOMBRE = Microsoft.VisualBasic.Strings.Left(Fila(8), 50)

                            RowIMPORTADORow.IMPORTE_TOTAL = CDec(TransformarSeparadorDecimalWindows(Fila(9))) * Signo
                            RowIMPORTADORow.MONEDA = Fila(10)
                            RowIMPORTADORow.TIPO_CAMBIO = Fila(11)

                            ' The If operator evaluates only the chosen branch, so an empty field
                            ' becomes CDec of the text 0, which is 0, without calling the
                            ' separator transform.
                            RowIMPORTADORow.IMPORTE_NO_GRAVADO = CDec(If(Fila(12) <> "", TransformarSeparadorDecimalWindows(Fila(12)), "0")) * Signo
                            RowIMPORTADORow.IMPORTE_EXENTO = CDec(If(Fila(13) <> "", TransformarSeparadorDecimalWindows(Fila(13)), "0")) * Signo

                            RowIMPORTADORow.IMPORTE_IVA_COMPUTABLE = CDec(TransformarSeparadorDecimalWindows(Fila(14))) * Signo
                            RowIMPORTADORow.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL = CDec(TransformarSeparadorDecimalWindows(Fila(15))) * Signo
                            RowIMPORTADORow.IMPORTE_PERCEPCION_IIBB = CDec(TransformarSeparadorDecimalWindows(Fila(16))) * Signo
                            RowIMPORTADORow.IMPORTE_PERCEPCION_MUNICIPAL = CDec(TransformarSeparadorDecimalWindows(Fila(17))) * Signo

                            RowIMPORTADORow.IMPORTE_PERCEPCION_IVA = CDec(TransformarSeparadorDecimalWindows(Fila(18))) * Signo

                            ' Same column-skipping rule as in the 32-column reader, moved to
                            ' columns 19 and 20.
                            If LeerImpuestosInternos = True Then
                                RowIMPORTADORow.IMPORTE_IMPUESTOS_INTERNOS = CDec(TransformarSeparadorDecimalWindows(Fila(19))) * Signo
                            Else
                                RowIMPORTADORow.IMPORTE_IMPUESTOS_INTERNOS = 0
                            End If

                            If LeerOtrosTributos = True Then
                                RowIMPORTADORow.IMPORTE_OTROS_TRIBUTOS = CDec(TransformarSeparadorDecimalWindows(Fila(20))) * Signo
                            Else
                                RowIMPORTADORow.IMPORTE_OTROS_TRIBUTOS = 0
                            End If

                            ' The net columns are 21, 22, 24, 26, 28 and 30, and the odd columns
                            ' from 23 to 31 are not read. Each empty net column gives 0D.
                            RowIMPORTADORow.IMPORTE_NETO_0000 = If(Fila(21) <> "", CDec(TransformarSeparadorDecimalWindows(Fila(21))) * Signo, 0D)
                            RowIMPORTADORow.IMPORTE_NETO_0250 = If(Fila(22) <> "", CDec(TransformarSeparadorDecimalWindows(Fila(22))) * Signo, 0D)
                            RowIMPORTADORow.IMPORTE_NETO_0500 = If(Fila(24) <> "", CDec(TransformarSeparadorDecimalWindows(Fila(24))) * Signo, 0D)
                            RowIMPORTADORow.IMPORTE_NETO_1050 = If(Fila(26) <> "", CDec(TransformarSeparadorDecimalWindows(Fila(26))) * Signo, 0D)
                            RowIMPORTADORow.IMPORTE_NETO_2100 = If(Fila(28) <> "", CDec(TransformarSeparadorDecimalWindows(Fila(28))) * Signo, 0D)
                            RowIMPORTADORow.IMPORTE_NETO_2700 = If(Fila(30) <> "", CDec(TransformarSeparadorDecimalWindows(Fila(30))) * Signo, 0D)
                            ' The subtotals come from columns 32 and 33, which are the last two of
                            ' the 34 columns the length check requires.
                            RowIMPORTADORow.IMPORTE_GRAVADO = CDec(TransformarSeparadorDecimalWindows(Fila(32))) * Signo
                            RowIMPORTADORow.IMPORTE_IVA = CDec(TransformarSeparadorDecimalWindows(Fila(33))) * Signo

                            RowIMPORTADORow.X_CODIGO_CONCEPTO = "IMPO"
                            RowIMPORTADORow.X_ERRORR = False
                            RowIMPORTADORow.X_OBSERVACIONES = ""
                            RowIMPORTADORow.X_CODIGO_JURISDICCION = System.Int16.MinValue

                            ' Same control rule as in the 32-column reader. When every component
                            ' is zero, X_CONTROL is not assigned.
                            If RowIMPORTADORow.IMPORTE_GRAVADO + RowIMPORTADORow.IMPORTE_EXENTO + RowIMPORTADORow.IMPORTE_NO_GRAVADO + RowIMPORTADORow.IMPORTE_IVA + RowIMPORTADORow.IMPORTE_IMPUESTOS_INTERNOS + RowIMPORTADORow.IMPORTE_OTROS_TRIBUTOS + RowIMPORTADORow.IMPORTE_PERCEPCION_IVA + RowIMPORTADORow.IMPORTE_PERCEPCION_IIBB + RowIMPORTADORow.IMPORTE_PERCEPCION_MUNICIPAL + RowIMPORTADORow.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL <> 0 Then
                                RowIMPORTADORow.X_CONTROL = RowIMPORTADORow.IMPORTE_TOTAL - (RowIMPORTADORow.IMPORTE_GRAVADO + RowIMPORTADORow.IMPORTE_EXENTO + RowIMPORTADORow.IMPORTE_NO_GRAVADO + RowIMPORTADORow.IMPORTE_IVA + RowIMPORTADORow.IMPORTE_IMPUESTOS_INTERNOS + RowIMPORTADORow.IMPORTE_OTROS_TRIBUTOS + RowIMPORTADORow.IMPORTE_PERCEPCION_IVA + RowIMPORTADORow.IMPORTE_PERCEPCION_IIBB + RowIMPORTADORow.IMPORTE_PERCEPCION_MUNICIPAL + RowIMPORTADORow.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL)
                            End If

                            If IMPORTAR_VALIDAR_ROW(RowIMPORTADORow) = True Then
                                IMPORTAR_CONVERTIR_ROW_LIBRO_IVA(RowIMPORTADORow)
                            End If

                            ' The row is added whether or not validation passed, so rows that fail
                            ' IMPORTAR_VALIDAR_ROW still appear in IMPORTADO, just unconverted.
                            ds.IMPORTADO.AddIMPORTADORow(RowIMPORTADORow)

                        Catch ex As Exception
                            RowIMPORTADORow.X_OBSERVACIONES = ex.Message
                            Melrilia_Logger.MostrarError($"No pudo importarse el renglón {I}: {ex.Message}", "HERRAMIENTAS > IMPORTAR LIBRO IVA COMPRAS", "", Nothing)
                        End Try

                        I += 1

                        ' Gives the form a chance to handle a cancel click before the next line is
                        ' read. The loop exits once CancelarToolStrip2 is hidden.
                        Application.DoEvents()
                        If Me.CancelarToolStrip2.Visible = False Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                End While
            End Using

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Melrilia_Logger.MostrarExepcion("Error crítico durante la importación en el renglón " & I.ToString, "HERRAMIENTAS > IMPORTAR LIBRO IVA COMPRAS", ex, "")
            Exit Sub
        End Try

        ' The normal end restores the cursor and hides the progress bar only after all lines have
        ' been read.
        Me.Cursor = Cursors.Default
        PVToolStripProgressBar1.Visible = False
    End Sub

End Class
