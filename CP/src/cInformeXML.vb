Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Reflection
Imports GalteMex
Imports WelviLor
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

''' <summary>
''' Holds a report definition (columns, filters, group breaks, sort fields and layout) that loads
''' from and saves to XML. It pulls the matching receipt rows from SQL Server and either prints them
''' or writes them to an Excel workbook, running the dynamically compiled column, condition and
''' legend code that oCompiladorReportes builds from the definition.
''' </summary>
Public Class cInformeXML
    ''' <summary>
    ''' Raised after each data row is consumed, with the running row count. A handler sets Cancelar
    ''' to True to stop the run, and the detail loops check it right after raising the event.
    ''' </summary>
    Public Event Avance(ByVal n As Integer, ByRef Cancelar As [Boolean])

    Public Ver As String
    Public Titulo As String
    Public NombreFuente As String
    Public TamanoFuente As Single
    ''' <summary>
    ''' Compared with TipoOrientacionPapel.Vertical; any other value prints landscape (printer
    ''' orientation 2).
    ''' </summary>
    Public Orientacion As Integer
    ''' <summary>
    ''' Vertical advance per printed detail line, in text-line units; Clear sets it to 1.5.
    ''' </summary>
    Public Interlineado As Single

    ''' <summary>
    ''' Horizontal offset added to every printed X coordinate, in the same character units as the
    ''' column positions.
    ''' </summary>
    Public MargenX As Single = 0
    ''' <summary>
    ''' When True, a grand total taken from accumulator slot 0 is produced after all groups.
    ''' </summary>
    Public imprime_total_general As Boolean = False

    ''' <summary>
    ''' Report columns in display order. Their position in this 1-based collection must match the
    ''' position in ColeccionColumnas, because the detail code copies values across by the same
    ''' index.
    ''' </summary>
    Public ColumnasInformeXML As New Collection
    ''' <summary>
    ''' Extra sort fields placed after the break fields in ORDER BY. Their concatenated values also
    ''' form the key that decides when grouped detail rows are merged.
    ''' </summary>
    Public CamposOrderBy As New Collection
    Public Parametros As New Collection

    ''' <summary>
    ''' When True, consecutive rows with the same sort key are merged into one output line, and the
    ''' totalling columns of that line are summed.
    ''' </summary>
    Public Agrupar_detalle As Boolean
    ''' <summary>
    ''' Group break definitions, 1-based. Index k is nesting level k and matches slot k of every
    ''' column's AcumuladorGrupo; slot 0 holds the grand total.
    ''' </summary>
    Public Cortes As New Collection
    ''' <summary>
    ''' Holds the detail condition with &lt; and &gt; encoded as &amp;lt; and &amp;gt;; read and
    ''' write it through DetalleCuando to get the plain text.
    ''' </summary>
    Public _DetalleCuando As String

    'ATRIBUTOS DE IMPRESION
    Private oPrinter As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
    ''' <summary>
    ''' Page counter printed in each page header; Imprimir resets it to 0 and ImprimirTitulos
    ''' increments it.
    ''' </summary>
    Private pagina As Integer
    ''' <summary>
    ''' Current vertical print position in text-line units. Every printing routine advances it and
    ''' compares it with MaximoY to decide page breaks.
    ''' </summary>
    Private PrinterY As Single
    ''' <summary>
    ''' Lowest usable Y on a page, four lines above the bottom of the scaled page. Detail lines stop
    ''' two units above it, and the footer line of each page is drawn at it.
    ''' </summary>
    Private MaximoY As Single

    'ATRIBUTOS DE EXPORTAR

    Public dtRecibos As DataTable = New DataTable
    ''' <summary>
    ''' Row currently being processed. The grouping routines read break values from it, so it must
    ''' stay the row whose receipt was last loaded with mRecibo.LoadRecibo.
    ''' </summary>
    Private drowRecibo As DataRow
    ''' <summary>
    ''' Zero-based index of drowRecibo in dtRecibos, advanced once per consumed row.
    ''' </summary>
    Private registro As Long
    ''' <summary>
    ''' Current worksheet row for Excel output; rows above 8 are reserved for the fixed company and
    ''' title block.
    ''' </summary>
    Private renglon As Integer
    ''' <summary>
    ''' Set through the Avance handler. Once True, every level unwinds and the output is discarded.
    ''' </summary>
    Private cancelar As Boolean
    ''' <summary>
    ''' Becomes True when the detail loop moves past the last row; every grouping loop stops on it.
    ''' </summary>
    Private fin_reporte As Boolean

    Private oExcel As Microsoft.Office.Interop.Excel.Application
    Private wBook As Microsoft.Office.Interop.Excel.Workbook
    Private xlSheet As Microsoft.Office.Interop.Excel.Worksheet
    ''' <summary>
    ''' Number of worksheets used so far; each detail section of an export gets its own sheet.
    ''' </summary>
    Private Hojas As Integer


    ''' <summary>
    ''' Resets the definition to its defaults. Both decoders call it first, so nothing from a
    ''' previously loaded report survives a load.
    ''' </summary>
    Public Sub Clear()
        Me.ColumnasInformeXML.Clear()
        Me.CamposOrderBy.Clear()
        Me.Parametros.Clear()
        Me.Cortes.Clear()
        Me.Titulo = ""
        Me.NombreFuente = "Courier New"
        Me.TamanoFuente = 8
        Me.Orientacion = TipoOrientacionPapel.Vertical
        Me.Interlineado = 1.5
        Me.DetalleCuando = "SI"
        Me.imprime_total_general = False
        Me.MargenX = 0
    End Sub

    ''' <summary>
    ''' Builds ORDER BY from the break fields first and then the sort fields, so the rows of each
    ''' group arrive together, as the grouping routines require. PERIODO is replaced by the same
    ''' year/zero-padded-month expression that GenerarDataTableRecibos selects. Example: breaks
    ''' CODIGO_AREA and PERIODO plus sort field LEGAJO give "ORDER BY CODIGO_AREA, LTRIM(STR(ANIO))
    ''' + ..., LEGAJO". With nothing configured the result is an empty string, so the query simply
    ''' has no ordering clause.
    ''' </summary>
    Public ReadOnly Property OrderBy() As String
        Get
            'ARMA EL ORDEN DEL REPORTE
            Dim orden As String = ""
            Dim campo As String

            For Each corte As cCampoCorteXML In Me.Cortes

                If corte.campo <> "PERIODO" Then
                    campo = corte.campo
                Else
                    campo = "LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2)"
                End If
                If orden = "" Then
                    orden = campo
                Else
                    orden = orden & ", " & campo
                End If
            Next

            For Each ocampo As cCampoRecibo In Me.CamposOrderBy
                If ocampo.Nombre_campo <> "PERIODO" Then
                    campo = ocampo.Nombre_campo
                Else
                    campo = "LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2)"
                End If
                If Len(orden) = 0 Then
                    orden = campo
                Else
                    orden = orden + ", " & campo
                End If
            Next

            If orden <> "" Then
                orden = "ORDER BY " & orden
            End If

            Return orden

        End Get
    End Property

    ''' <summary>
    ''' Returns a condition that always starts with "1 = 1", so each parameter can be appended with
    ''' " AND " and the result stays valid when no parameter has a value. An operator outside the
    ''' six listed names adds nothing. PERIODO and LIQUIDACION are compared through text expressions
    ''' built from ANIO, MES and LIQUIDACION. These string comparisons order correctly because the
    ''' month and liquidation parts are zero-padded to two digits.
    ''' </summary>
    Public ReadOnly Property Where() As String
        Get
            'GENERA EL WHERE PARA EL QUERY
            Dim buffer As String = "1 = 1"
            Dim campo As String

            For Each oParametro As cParametroInformeXML In Me.Parametros
                ' In Visual Basic, a string compared with Nothing treats Nothing as empty, so both
                ' a missing value and an empty value skip the parameter.
                If oParametro.Valor <> Nothing Then
                    If oParametro.Nombre_campo = "PERIODO" Then
                        campo = "LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2)"
                    ElseIf oParametro.Nombre_campo = "LIQUIDACION" Then
                        campo = "LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) + '-' + RIGHT('00' + LTRIM(STR(LIQUIDACION)),2)"
                    Else
                        campo = oParametro.Nombre_campo
                    End If
                    If oParametro.Tipo = "TEXTO" Then
                        ' Single quotes are doubled so the value stays inside the SQL string
                        ' literal.
                        Dim valorTexto As String = Replace(oParametro.Valor, "'", "''")
                        Select Case oParametro.Operador
                            Case "Igual"
                                buffer = buffer & " AND " & campo & "= '" & valorTexto & "'"
                            Case "Mayor o igual"
                                buffer = buffer & " AND " & campo & ">= '" & valorTexto & "'"
                            Case "Menor o igual"
                                buffer = buffer & " AND " & campo & "<= '" & valorTexto & "'"
                            Case "Mayor"
                                buffer = buffer & " AND " & campo & "> '" & valorTexto & "'"
                            Case "Menor"
                                buffer = buffer & " AND " & campo & "< '" & valorTexto & "'"
                            Case "Distinto"
                                buffer = buffer & " AND " & campo & "<> '" & valorTexto & "'"
                        End Select
                    ElseIf oParametro.Tipo = "PERIODO" Then
                        Select Case oParametro.Operador
                            Case "Igual"
                                ' The value is expected in the form mm/aaaa. Substring(3, 4) takes
                                ' the four year digits after the slash and Substring(0, 2) takes
                                ' the month, giving aaaa/mm to match the PERIODO expression. A
                                ' shorter value throws ArgumentOutOfRangeException.
                                buffer = buffer & " AND " & campo & "= '" & oParametro.Valor.Substring(3, 4) & "/" & oParametro.Valor.Substring(0, 2) & "'"
                            Case "Mayor o igual"
                                buffer = buffer & " AND " & campo & ">= '" & oParametro.Valor.Substring(3, 4) & "/" & oParametro.Valor.Substring(0, 2) & "'"
                            Case "Menor o igual"
                                buffer = buffer & " AND " & campo & "<= '" & oParametro.Valor.Substring(3, 4) & "/" & oParametro.Valor.Substring(0, 2) & "'"
                            Case "Mayor"
                                buffer = buffer & " AND " & campo & "> '" & oParametro.Valor.Substring(3, 4) & "/" & oParametro.Valor.Substring(0, 2) & "'"
                            Case "Menor"
                                buffer = buffer & " AND " & campo & "< '" & oParametro.Valor.Substring(3, 4) & "/" & oParametro.Valor.Substring(0, 2) & "'"
                            Case "Distinto"
                                buffer = buffer & " AND " & campo & "<> '" & oParametro.Valor.Substring(3, 4) & "/" & oParametro.Valor.Substring(0, 2) & "'"
                        End Select
                    ElseIf oParametro.Tipo = "FECHA" Then
                        Dim strFecha As String
                        ' CDate reads the text using the current culture. The yyyyMMdd form then
                        ' gives SQL Server a date literal that does not depend on the server
                        ' language.
                        strFecha = Format(CDate(oParametro.Valor), "yyyyMMdd")
                        Select Case oParametro.Operador
                            Case "Igual"
                                buffer = buffer & " AND " & campo & "= '" & strFecha & "'"
                            Case "Mayor o igual"
                                buffer = buffer & " AND " & campo & ">= '" & strFecha & "'"
                            Case "Menor o igual"
                                buffer = buffer & " AND " & campo & "<= '" & strFecha & "'"
                            Case "Mayor"
                                buffer = buffer & " AND " & campo & "> '" & strFecha & "'"
                            Case "Menor"
                                buffer = buffer & " AND " & campo & "< '" & strFecha & "'"
                            Case "Distinto"
                                buffer = buffer & " AND " & campo & "<> '" & strFecha & "'"
                        End Select
                    Else
                        ' Any other type is treated as numeric and inserted without quotes, after
                        ' normalising through LiteralNumerico.
                        Dim valorNumero As String = LiteralNumerico(oParametro.Valor)
                        Select Case oParametro.Operador
                            Case "Igual"
                                buffer = buffer & " AND " & campo & "=" & valorNumero
                            Case "Mayor o igual"
                                buffer = buffer & " AND " & campo & ">=" & valorNumero
                            Case "Menor o igual"
                                buffer = buffer & " AND " & campo & "<=" & valorNumero
                            Case "Mayor"
                                buffer = buffer & " AND " & campo & ">" & valorNumero
                            Case "Menor"
                                buffer = buffer & " AND " & campo & "<" & valorNumero
                            Case "Distinto"
                                buffer = buffer & " AND " & campo & "<>" & valorNumero
                        End Select
                    End If
                End If
            Next

            Return buffer

        End Get
    End Property

    ''' <summary>
    ''' Parses with the invariant culture and writes the value back the same way, so the literal
    ''' always uses a dot as the decimal separator. Example: "1e3" becomes "1000" and "-2.50" stays
    ''' "-2.50". Text that is not a number in this form, such as "1,5" with its comma, throws
    ''' FormatException, and building Where fails.
    ''' </summary>
    Private Shared Function LiteralNumerico(ByVal valor As String) As String
        Return Decimal.Parse(valor, NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Exposes the detail condition as plain text, while _DetalleCuando and the saved XML keep &lt;
    ''' and &gt; as &amp;lt; and &amp;gt;. Example: setting "IMPORTE &gt; 0" stores "IMPORTE
    ''' &amp;gt; 0", and reading gives "IMPORTE &gt; 0" back. Replace changes every occurrence in
    ''' one call, so each loop makes at most one replacement pass.
    ''' </summary>
    Public Property DetalleCuando() As String
        Get
            Dim param As String = Me._DetalleCuando
            Dim pos As Integer

            pos = InStr(param, "&lt;")
            Do Until pos = 0
                param = Replace(param, "&lt;", "<")
                pos = InStr(param, "&lt;")
            Loop
            param = Replace(param, "&gt;", ">")
            Do Until pos = 0
                param = Replace(param, "&gt;", ">")
                pos = InStr(param, "&gt;")
            Loop
            Return param
        End Get
        Set(ByVal value As String)

            Dim param As String = value
            Dim pos As Integer

            pos = InStr(param, "<")
            Do Until pos = 0
                param = Replace(param, "<", "&lt;")
                pos = InStr(param, "<")
            Loop
            pos = InStr(param, ">")
            Do Until pos = 0
                param = Replace(param, ">", "&gt;")
                pos = InStr(param, ">")
            Loop
            Me._DetalleCuando = param

        End Set
    End Property

    ''' <summary>
    ''' Refills dtRecibos from SQL Server. Clearing the rows first keeps the column schema from
    ''' earlier fills, so repeated runs do not append to old data. The query keeps only rows of the
    ''' current REGISTRO_CUIT and left-joins the area table, so receipts without a matching area
    ''' still appear. It also adds a computed PERIODO column, so breaks and sort fields named
    ''' PERIODO can be read from each row like a real column.
    ''' </summary>
    Public Sub GenerarDataTableRecibos()
        Me.dtRecibos.Rows.Clear()

        Using oConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()
            Dim comando As String
            comando = "SELECT *, LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)),2) AS PERIODO" & _
                        " FROM SJ_LIQUIDACIONES_RECIBOS" & _
                        " LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                        "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & Me.Where & " " & Me.OrderBy

            ' Rows must carry legajo, anio, mes and liquidacion, because every output routine
            ' passes them to mRecibo.LoadRecibo.
            Using oAdaptador As New SqlClient.SqlDataAdapter(comando, oConexion)
                oAdaptador.Fill(Me.dtRecibos)
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Builds an Excel workbook on screen from dtRecibos, which must already be filled. On a
    ''' compile error it shows the errors and stops before starting Excel. On success the workbook
    ''' is left open and visible and is not saved. On cancellation or a calculation failure it is
    ''' closed unsaved instead.
    ''' </summary>
    Public Sub ExportarXLS()

        Dim mensaje As String

        Me.cancelar = False

        ' The compiler steps run in this order: start, generate the column, condition and legend
        ' classes, compile, then instantiate the collections the detail routines read, such as
        ' ColeccionColumnas.
        oCompiladorReportes.IniciaCompilador()
        oCompiladorReportes.GeneraClasesColumnaReportesDinamico(Me)
        oCompiladorReportes.GenerarClassFuncionDetalleCuandoReporteDinamico(Me.DetalleCuando)
        oCompiladorReportes.GenerarClasesFuncionLeyendaCorte(Me)
        If oCompiladorReportes.CompilarCodigoDinamico() = False Then
            mensaje = oCompiladorReportes.sbErroresCompilacion.ToString & vbCrLf & _
                    vbCrLf & _
                    "Cuando se compilaba el Reporte."
            MessageBox.Show(mensaje, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            oCompiladorReportes.TerminaCompilador()
            Exit Sub
        End If
        oCompiladorReportes.InstanciarColeccionConceptosReportes()
        oCompiladorReportes.InstanciarColeccionColumnasReporte(Me)
        oCompiladorReportes.InstanciarColeccionLeyendasCamposCorte(Me)

        ' Cleared so that a value left over from an earlier run does not stop this one.
        FALLA_CALCULO = False

        For Each columna As cColumnaInformeXML In Me.ColumnasInformeXML
            ' Each column gets accumulator slots 0 to Cortes.Count, all zeroed. Slot 0 is the
            ' grand total and slot k the running total of break level k. Example: two breaks give
            ' slots 0, 1 and 2.
            ReDim Preserve columna.AcumuladorGrupo(Me.Cortes.Count)
            For i As Integer = 0 To Me.Cortes.Count
                columna.AcumuladorGrupo(i) = 0
            Next
        Next

        Me.registro = 0
        ' With no rows the run ends here, before Excel is started.
        If Me.dtRecibos.Rows.Count = 0 Then Exit Sub
        drowRecibo = Me.dtRecibos.Rows(Me.registro)
        ' The first row's receipt is loaded before grouping starts; the detail loops load each
        ' later row the same way before it is evaluated.
        mRecibo.LoadRecibo(drowRecibo.Item("legajo"), drowRecibo.Item("anio"), drowRecibo.Item("mes"), drowRecibo.Item("liquidacion"))

        Me.oExcel = New Microsoft.Office.Interop.Excel.Application
        Me.wBook = oExcel.Workbooks.Add
        Me.xlSheet = Me.wBook.ActiveSheet
        xlSheet.Name = "Hoja1"
        ' Starts below the fixed header block; ExportarDetalleXLSX recomputes the row for each
        ' sheet.
        renglon = 8
        Me.Hojas = 0

        ' With breaks, level 1 is exported repeatedly until the last row, and each finished
        ' level-1 group's totals are added into slot 0. Without breaks, the whole table is one
        ' detail section that totals straight into slot 0.
        If Me.Cortes.Count > 0 Then
            Do
                ExportarGrupoXLSX(1)
                If FALLA_CALCULO Then
                    Exit Do
                End If
                If cancelar Then
                    Exit Do
                End If
                For Each columna As cColumnaInformeXML In Me.ColumnasInformeXML
                    If columna.Totaliza Then
                        columna.AcumuladorGrupo(0) += columna.AcumuladorGrupo(1)
                    End If
                Next

            Loop Until Me.fin_reporte
        Else
            ExportarDetalleXLSX(0)
            If Me.imprime_total_general Then
                ExportarTotalGrupoXLSX(0)
            End If
            ExportarFinGrupoXLS()
        End If

        If Me.cancelar Or FALLA_CALCULO Then
            Me.wBook.Close(False)
            oExcel.Quit()
            oExcel = Nothing
            Exit Sub
        End If

        Me.wBook.Application.Visible = True
    End Sub


    ''' <summary>
    ''' Runs the same pipeline as ExportarXLS but with Excel hidden. It saves the workbook to
    ''' FileXLSX when Formato is "XLSX", exports it as PDF to that path when Formato is "PDF", and
    ''' writes nothing for any other value. The Finally block closes the workbook unsaved and quits
    ''' Excel only while oExcel is still set, which happens when an exception left the normal path;
    ''' the normal and cancel paths clear oExcel first.
    ''' </summary>
    Public Sub ExportarXLSX(ByVal FileXLSX As String, ByVal Formato As String)

        Dim mensaje As String

        Me.cancelar = False

        oCompiladorReportes.IniciaCompilador()
        oCompiladorReportes.GeneraClasesColumnaReportesDinamico(Me)
        oCompiladorReportes.GenerarClassFuncionDetalleCuandoReporteDinamico(Me.DetalleCuando)
        oCompiladorReportes.GenerarClasesFuncionLeyendaCorte(Me)
        If oCompiladorReportes.CompilarCodigoDinamico() = False Then
            mensaje = oCompiladorReportes.sbErroresCompilacion.ToString & vbCrLf & _
                    vbCrLf & _
                    "Cuando se compilaba el Reporte."
            MessageBox.Show(mensaje, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            oCompiladorReportes.TerminaCompilador()
            Exit Sub
        End If
        oCompiladorReportes.InstanciarColeccionConceptosReportes()
        oCompiladorReportes.InstanciarColeccionColumnasReporte(Me)
        oCompiladorReportes.InstanciarColeccionLeyendasCamposCorte(Me)

        FALLA_CALCULO = False

        For Each columna As cColumnaInformeXML In Me.ColumnasInformeXML
            ReDim Preserve columna.AcumuladorGrupo(Me.Cortes.Count)
            For i As Integer = 0 To Me.Cortes.Count
                columna.AcumuladorGrupo(i) = 0
            Next
        Next

        Me.registro = 0
        ' ElementAtOrDefault gives Nothing for an empty table, so the check below ends the run
        ' before Excel is started.
        drowRecibo = Me.dtRecibos.AsEnumerable().ElementAtOrDefault(CInt(Me.registro))
        If drowRecibo Is Nothing Then Exit Sub
        mRecibo.LoadRecibo(drowRecibo.Item("legajo"), drowRecibo.Item("anio"), drowRecibo.Item("mes"), drowRecibo.Item("liquidacion"))

        ' Cleared so the Finally block never closes a workbook that belongs to an earlier run.
        Me.wBook = Nothing
        Try
        Me.oExcel = New Microsoft.Office.Interop.Excel.Application
        Me.wBook = oExcel.Workbooks.Add
        Me.xlSheet = Me.wBook.ActiveSheet
        xlSheet.Name = "Hoja1"
        renglon = 8
        Me.Hojas = 0

        If Me.Cortes.Count > 0 Then
            Do
                ExportarGrupoXLSX(1)
                If FALLA_CALCULO Then
                    Exit Do
                End If
                If cancelar Then
                    Exit Do
                End If
                For Each columna As cColumnaInformeXML In Me.ColumnasInformeXML
                    If columna.Totaliza Then
                        columna.AcumuladorGrupo(0) += columna.AcumuladorGrupo(1)
                    End If
                Next

            Loop Until Me.fin_reporte
        Else
            ExportarDetalleXLSX(0)
            If Me.imprime_total_general Then
                ExportarTotalGrupoXLSX(0)
            End If
            ExportarFinGrupoXLS()
        End If


        If Me.cancelar Or FALLA_CALCULO Then
            Me.wBook.Close(False)
            oExcel.Quit()
            oExcel = Nothing
            Exit Sub
        End If

        If Formato = "XLSX" Then
            Me.wBook.SaveAs(FileXLSX)
        ElseIf Formato = "PDF" Then
            Me.wBook.ExportAsFixedFormat(Microsoft.Office.Interop.Excel.XlFixedFormatType.xlTypePDF, FileXLSX)
        End If
        Me.wBook.Close(False)
        oExcel.Quit()
        oExcel = Nothing
        Finally
            If oExcel IsNot Nothing Then
                If Me.wBook IsNot Nothing Then Me.wBook.Close(False)
                oExcel.Quit()
                oExcel = Nothing
            End If
        End Try

    End Sub

    Public Sub ExportarPDF(ByVal FileXLSX As String)

    End Sub

    ''' <summary>
    ''' Processes one group at break level nivel, starting at drowRecibo, and first records the
    ''' group's break value. Above the deepest level, it recurses into level nivel + 1 and adds each
    ''' child's slot nivel + 1 into its own slot nivel. At the deepest level, it writes the detail
    ''' rows on a new sheet, with an optional total row. It returns with drowRecibo already on the
    ''' first row of the next group, which is the row the caller compares.
    ''' </summary>
    Public Sub ExportarGrupoXLSX(ByVal nivel As Short)
        Dim corte As cCampoCorteXML


        For Each columna As cColumnaInformeXML In Me.ColumnasInformeXML
            ' Slot nivel starts at zero for each new group, so totals do not carry over from the
            ' previous group at this level.
            columna.AcumuladorGrupo(nivel) = 0
        Next

        corte = Me.Cortes(nivel)
        corte.Valor = drowRecibo.Item(corte.campo)

        If nivel < Me.Cortes.Count Then
            Do
                ExportarGrupoXLSX(nivel + 1)
                If FALLA_CALCULO Then Exit Sub
                If cancelar Then Exit Sub
                For Each columna As cColumnaInformeXML In Me.ColumnasInformeXML
                    If columna.Totaliza Then
                        columna.AcumuladorGrupo(nivel) += columna.AcumuladorGrupo(nivel + 1)
                    End If
                Next
                If Me.fin_reporte Then Exit Sub
                ' A change in any break from 1 to nivel ends this group; a change only in deeper
                ' breaks starts another child group inside it.
                For a As Integer = 1 To nivel
                    corte = Me.Cortes(a)
                    If drowRecibo.Item(corte.campo) <> corte.Valor Then Exit Do
                Next

            Loop

        Else
            ' At the deepest level, the detail routine consumes rows until a break changes or the
            ' data ends.
            ExportarDetalleXLSX(nivel)
            If FALLA_CALCULO Then Exit Sub
            If cancelar Then Exit Sub
            ' A TOTAL row is written only for breaks with Imprimir_total; the section border and
            ' alignment are applied either way.
            If Me.Cortes(nivel).Imprimir_total Then
                ExportarTotalGrupoXLSX(nivel)
            End If
            ExportarFinGrupoXLS()
        End If


    End Sub

    ''' <summary>
    ''' Writes the fixed header of a fresh sheet: company name, address and CUIT in rows 1 to 3, the
    ''' title in row 5, one row per non-empty parameter from row 8, one row per break legend with
    ''' Imprimir_titulo, and then the column heading row. Example: two parameters with values and
    ''' one titled break put the parameters in rows 8 and 9, the legend in row 11 and the headings
    ''' in row 12.
    ''' </summary>
    Private Sub ExportarTituloGrupoXLSX(ByVal nivel As Short)

        Dim campogrupo As ClassLeyendaCampoGrupo
        Dim columna As cColumnaInformeXML
        Dim parametro As cParametroInformeXML
        Dim rango As Microsoft.Office.Interop.Excel.Range
        Dim fila As Microsoft.Office.Interop.Excel.Border

        Me.xlSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(GalteMex.Module1.REGISTRO_CUIT)
        Me.xlSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(GalteMex.Module1.REGISTRO_CUIT)
        Me.xlSheet.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(GalteMex.Module1.REGISTRO_CUIT)
        Me.xlSheet.Cells(5, 1) = Me.Titulo
        Me.renglon = 7

        For Each parametro In Me.Parametros
            If parametro.Valor <> "" Then
                Me.renglon += 1
                Me.xlSheet.Cells(Me.renglon, 1) = parametro.Leyenda & ": " & parametro.Valor
            End If
        Next
        Me.renglon += 1

        For c As Integer = 1 To Me.Cortes.Count
            If Me.Cortes(c).Imprimir_titulo Then
                Me.renglon = Me.renglon + 1
                campogrupo = mGrupos.ColeccionLeyendaCampoGrupo(c)
                Me.xlSheet.Cells(Me.renglon, 1) = campogrupo.Leyenda
            End If
        Next

        Me.renglon += 1

        For i As Integer = 1 To Me.ColumnasInformeXML.Count
            columna = Me.ColumnasInformeXML(i)
            ' The three title lines share one cell, separated by line breaks. The column width is
            ' Longitud + 1 characters to leave a gap between columns.
            Me.xlSheet.Cells(Me.renglon, i) = columna.Titulo1 & vbCrLf & columna.Titulo2 & vbCrLf & columna.Titulo3
            Me.xlSheet.Range(Me.xlSheet.Cells(Me.renglon, i), Me.xlSheet.Cells(Me.renglon, i)).ColumnWidth = columna.Longitud + 1
        Next i

        rango = Me.xlSheet.Range(Me.xlSheet.Cells(Me.renglon, 1), Me.xlSheet.Cells(Me.renglon, Me.ColumnasInformeXML.Count))
        rango.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
        fila = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
        fila.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        fila.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        fila = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
        fila.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        fila.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

    End Sub

    ''' <summary>
    ''' Adds a TOTAL row holding slot nivel of each totalling column (slot 0 for the grand total).
    ''' It applies the column's number format and borders the row at top and bottom.
    ''' </summary>
    Private Sub ExportarTotalGrupoXLSX(ByVal nivel As Short)

        Dim columna As cColumnaInformeXML
        Dim rango As Microsoft.Office.Interop.Excel.Range
        Dim fila As Microsoft.Office.Interop.Excel.Border

        Me.renglon += 1
        Me.xlSheet.Cells(Me.renglon, 1) = "TOTAL"

        For i As Integer = 1 To Me.ColumnasInformeXML.Count
            columna = Me.ColumnasInformeXML(i)
            If columna.Totaliza Then
                Me.xlSheet.Cells(Me.renglon, i) = columna.AcumuladorGrupo(nivel)
                If columna.Formato <> "" Then
                    Me.xlSheet.Range(Me.xlSheet.Cells(Me.renglon, i), Me.xlSheet.Cells(Me.renglon, i)).NumberFormat = columna.Formato
                End If
            End If
        Next

        rango = Me.xlSheet.Range(Me.xlSheet.Cells(Me.renglon, 1), Me.xlSheet.Cells(Me.renglon, Me.ColumnasInformeXML.Count))
        fila = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
        fila.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        fila.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        fila = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
        fila.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        fila.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

    End Sub

    ''' <summary>
    ''' Closes a section: a bottom border under the last written row, and right alignment for
    ''' right-aligned columns from row 8 down to that row.
    ''' </summary>
    Private Sub ExportarFinGrupoXLS()

        Dim columna As cColumnaInformeXML
        Dim fila As Microsoft.Office.Interop.Excel.Border

        fila = Me.xlSheet.Range(Me.xlSheet.Cells(Me.renglon, 1), Me.xlSheet.Cells(Me.renglon, Me.ColumnasInformeXML.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
        fila.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        fila.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

        For i As Integer = 1 To Me.ColumnasInformeXML.Count
            columna = Me.ColumnasInformeXML(i)
            If columna.Alin = TipoAlineado.Derecha Then
                Me.xlSheet.Range(Me.xlSheet.Cells(8, i), Me.xlSheet.Cells(Me.renglon, i)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes one detail section at level nivel on its own sheet; each pass of the outer loop
    ''' builds one output line. The inner loop evaluates the compiled detail condition for the
    ''' current row, copies every column value when the condition holds, sums totalling columns into
    ''' totalrenglon, and moves to the next row. The outer loop ends when a break from 1 to nivel
    ''' changes or the data ends.
    ''' </summary>
    Private Sub ExportarDetalleXLSX(ByVal nivel As Short)

        Dim methodInfoReporte As MethodInfo
        Dim es_renglon_detalle As Boolean
        Dim objeto As Object
        Dim a As Integer
        Dim ordercampos_old As String
        Dim ordercampos_new As String
        Dim corte As cCampoCorteXML
        Dim columna As cColumnaInformeXML
        Dim fin_cambio_cortes As Boolean

        ' FuncionDetalleCuando is a shared method of the compiled class, so it is invoked with no
        ' target and no arguments.
        methodInfoReporte = oCompiladorReportes.cres.CompiledAssembly.GetType("ClassFuncionDetalleCuando").GetMethod("FuncionDetalleCuando")
        es_renglon_detalle = False
        ordercampos_old = ""
        ' Reuses the next existing sheet, or adds one after the current sheet once the existing
        ' ones are used up. The first call therefore writes to the sheet the workbook opened with.
        Me.Hojas += 1
        If Me.wBook.Worksheets.Count < Me.Hojas Then
            Me.xlSheet = CType(Me.wBook.Worksheets.Add(, Me.xlSheet, , ), Microsoft.Office.Interop.Excel.Worksheet)
        Else
            Me.xlSheet = Me.wBook.Worksheets.Item(Me.Hojas)
        End If

        ExportarTituloGrupoXLSX(nivel)

        ' The sort key concatenates every sort field padded or cut to 40 characters, so the
        ' boundaries between fields stay fixed. Example: the values "1" and "23" give a different
        ' key from "12" and "3".
        For a = 1 To Me.CamposOrderBy.Count
            ordercampos_old = ordercampos_old & Left(Me.drowRecibo.Item(DirectCast(Me.CamposOrderBy(a), cCampoRecibo).Nombre_campo).ToString & Space(40), 40)
        Next
        ordercampos_new = ordercampos_old
        ' Recomputes the heading row exactly as ExportarTituloGrupoXLSX placed it.
        ' ExportarRenglonXLSX increments the row before writing, so data starts directly below the
        ' headings on every sheet.
        Me.renglon = 7
        For Each parametro As cParametroInformeXML In Me.Parametros
            If parametro.Valor <> "" Then
                Me.renglon += 1
            End If
        Next
        Me.renglon += 1


        For Each corte In Me.Cortes
            If corte.Imprimir_titulo Then
                Me.renglon = Me.renglon + 1
            End If
        Next

        Me.renglon += 1

        fin_reporte = False
        Do
            For Each columna In Me.ColumnasInformeXML
                columna.totalrenglon = 0
            Next
            es_renglon_detalle = False

            Do
                ' The result is used as a Boolean. Rows where the condition is false are still
                ' consumed and counted but add nothing to the line.
                objeto = methodInfoReporte.Invoke(Nothing, Nothing)
                If FALLA_CALCULO Then
                    MessageBox.Show(FALLA_MENSAJE, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If

                If objeto Then

                    For a = 1 To Me.ColumnasInformeXML.Count
                        columna = DirectCast(Me.ColumnasInformeXML.Item(a), cColumnaInformeXML)
                        ' Values come from ColeccionColumnas at the same position, so both
                        ' collections must list the columns in the same order.
                        columna.Valor = DirectCast(ColeccionColumnas.Item(a), ClassColumnaReporte).Valor
                        If FALLA_CALCULO Then
                            MessageBox.Show(FALLA_MENSAJE, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Exit Sub
                        End If
                        If columna.Totaliza Then
                            columna.totalrenglon += columna.Valor
                        End If
                        ' Marks that at least one row qualified, so a line is written only when
                        ' the merged rows produced something.
                        es_renglon_detalle = True
                    Next
                End If

                Me.registro += 1
                RaiseEvent Avance(Me.registro, Me.cancelar)
                ' On cancel, control jumps past all writing, and the callers see cancelar and
                ' unwind.
                If Me.cancelar Then GoTo cancelado
                ' When rows remain, the next row becomes current and its sort key and break
                ' changes are computed; otherwise fin_reporte marks the end of the data.
                If Me.registro <= (Me.dtRecibos.Rows.Count - 1) Then
                    drowRecibo = Me.dtRecibos.Rows(Me.registro)

                    'indica el orderby para determinar si debe agrupar
                    ordercampos_new = ""
                    For a = 1 To Me.CamposOrderBy.Count
                        ordercampos_new = ordercampos_new & Left(Me.drowRecibo.Item(DirectCast(Me.CamposOrderBy(a), cCampoRecibo).Nombre_campo).ToString & Space(40), 40)
                    Next

                    fin_cambio_cortes = False
                    ' Compares every break from 1 to nivel. Example: with breaks AREA then PERIODO
                    ' at nivel 2, moving from area A, period p to area B, period p keeps PERIODO
                    ' equal, but AREA differs, so the section still ends.
                    For a = 1 To nivel
                        corte = Me.Cortes(a)
                        If Me.drowRecibo.Item(corte.campo) <> corte.Valor Then fin_cambio_cortes = True
                    Next

                Else
                    fin_reporte = True
                End If

                ' The current line ends when merging is off, the sort key changed, a break
                ' changed, or the data ended. Otherwise the next row's receipt is loaded and
                ' merged into the same line.
                If (Not Me.Agrupar_detalle) Or _
                    (Me.Agrupar_detalle And ordercampos_new <> ordercampos_old) Or fin_cambio_cortes Or fin_reporte Then
                    Exit Do
                End If
                mRecibo.LoadRecibo(drowRecibo.Item("legajo"), drowRecibo.Item("anio"), drowRecibo.Item("mes"), drowRecibo.Item("liquidacion"))

            Loop

            ' Writes the merged line and adds its totals into slot nivel of each totalling column.
            If es_renglon_detalle Then
                ExportarRenglonXLSX(renglon)
                For Each columna In Me.ColumnasInformeXML
                    If columna.Totaliza Then
                        columna.AcumuladorGrupo(nivel) += columna.totalrenglon
                    End If
                Next
            End If

            ordercampos_old = ordercampos_new

            'Si es el ultimo registro, sale
            If Me.fin_reporte Then Exit Do

            'igual que la primera vez que pasa.. cuando carga la primera pagina
            mRecibo.LoadRecibo(drowRecibo.Item("legajo"), drowRecibo.Item("anio"), drowRecibo.Item("mes"), drowRecibo.Item("liquidacion"))
            ' The new row's receipt is already loaded when this exits, so the caller starts the
            ' next group in the same state that was set up before the first group.
            If fin_cambio_cortes Then Exit Do
        Loop

        Exit Sub

cancelado:
        Exit Sub

    End Sub

    ''' <summary>
    ''' Writes the next worksheet row: totalrenglon for totalling columns and the last copied value
    ''' for the others, with each column's number format and alignment. The row counter is passed by
    ''' reference, so the shared renglon field moves on.
    ''' </summary>
    Private Sub ExportarRenglonXLSX(ByRef renglon As Integer)

        Dim columna As cColumnaInformeXML

        renglon += 1

        For i As Integer = 1 To Me.ColumnasInformeXML.Count
            columna = Me.ColumnasInformeXML(i)
            If columna.Totaliza Then
                Me.xlSheet.Cells(renglon, i) = columna.totalrenglon
            Else
                Me.xlSheet.Cells(renglon, i) = columna.Valor
            End If
            If columna.Formato <> "" Then
                Me.xlSheet.Range(Me.xlSheet.Cells(renglon, i), Me.xlSheet.Cells(renglon, i)).NumberFormat = columna.Formato
            End If
            Select Case columna.Alin
                Case TipoAlineado.Izquierda
                    Me.xlSheet.Range(Me.xlSheet.Cells(renglon, i), Me.xlSheet.Cells(renglon, i)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignLeft
                Case TipoAlineado.Derecha
                    Me.xlSheet.Range(Me.xlSheet.Cells(renglon, i), Me.xlSheet.Cells(renglon, i)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                Case TipoAlineado.Centrado
                    Me.xlSheet.Range(Me.xlSheet.Cells(renglon, i), Me.xlSheet.Cells(renglon, i)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Prints the report on the printer whose DeviceName equals NombreDispositivo, after compiling
    ''' the same dynamic code as the exports. A calculation failure or cancellation discards the job
    ''' with KillDoc. Otherwise the optional grand total is printed at the foot of the last page,
    ''' and the job is sent with EndDoc.
    ''' </summary>
    Public Sub Imprimir(ByVal NombreDispositivo As String)
        Dim nueva_pagina As Boolean
        Dim mensaje As String

        Me.cancelar = False
        Me.fin_reporte = False

        oCompiladorReportes.IniciaCompilador()
        oCompiladorReportes.GeneraClasesColumnaReportesDinamico(Me)
        oCompiladorReportes.GenerarClassFuncionDetalleCuandoReporteDinamico(Me.DetalleCuando)
        oCompiladorReportes.GenerarClasesFuncionLeyendaCorte(Me)

        If oCompiladorReportes.CompilarCodigoDinamico() = False Then
            mensaje = oCompiladorReportes.sbErroresCompilacion.ToString & vbCrLf & _
                   vbCrLf & _
                   "Cuando se compilaba el Reporte."
            MessageBox.Show(mensaje, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            oCompiladorReportes.TerminaCompilador()
            Exit Sub
        End If
        oCompiladorReportes.InstanciarColeccionConceptosReportes()
        oCompiladorReportes.InstanciarColeccionColumnasReporte(Me)
        oCompiladorReportes.InstanciarColeccionLeyendasCamposCorte(Me)
        oCompiladorReportes.FALLA_CALCULO = False

        'IMPRESION DEL INFORME
        For Each impresora As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer In Printers
            If impresora.DeviceName = NombreDispositivo Then
                Me.oPrinter = impresora
            End If
        Next
        If Me.Orientacion = TipoOrientacionPapel.Vertical Then
            Me.oPrinter.Orientation = 1
        Else
            Me.oPrinter.Orientation = 2
        End If
        Me.oPrinter.FontName = Me.NombreFuente
        Me.oPrinter.FontSize = Me.TamanoFuente
        ' Dividing the scale by the size of one "X" makes a text line roughly one vertical unit
        ' and a character roughly one horizontal unit for the fixed-width font. Example: a page 60
        ' lines tall gets ScaleHeight 60, and with the one-unit top offset set below, MaximoY
        ' becomes 60 - 1 - 4 = 55.
        Me.oPrinter.ScaleHeight = Me.oPrinter.ScaleHeight / Me.oPrinter.TextHeight("X")
        Me.oPrinter.ScaleWidth = Me.oPrinter.ScaleWidth / Me.oPrinter.TextWidth("X")
        ' The negative origin shifts coordinate 0 one character and one line in from the page
        ' edge.
        Me.oPrinter.ScaleLeft = -Me.oPrinter.TextWidth("X")
        Me.oPrinter.ScaleTop = -Me.oPrinter.TextHeight("X")
        Me.MaximoY = Me.oPrinter.ScaleHeight + Me.oPrinter.ScaleTop - 4

        ' Columns are laid out left to right starting at 1, each taking Longitud + 1 characters.
        ' Example: lengths 10 and 8 place the columns at x 1 and 12, and the next column at 21.
        Dim oinicioX As Single = 1
        For Each columna As cColumnaInformeXML In Me.ColumnasInformeXML
            columna.x = oinicioX
            oinicioX = oinicioX + Me.oPrinter.TextWidth(New String("X"c, columna.Longitud + 1))

            ReDim Preserve columna.AcumuladorGrupo(Me.Cortes.Count)
            For i As Integer = 0 To Me.Cortes.Count
                columna.AcumuladorGrupo(i) = 0
            Next

        Next

        Me.pagina = 0
        Me.registro = 0
        If Me.dtRecibos.Rows.Count = 0 Then Exit Sub
        Me.drowRecibo = Me.dtRecibos.Rows(Me.registro)
        mRecibo.LoadRecibo(drowRecibo.Item("legajo"), drowRecibo.Item("anio"), drowRecibo.Item("mes"), drowRecibo.Item("liquidacion"))
        ' The first page header is printed before any group, so the first group title and row land
        ' below it.
        ImprimirTitulos()
        ' nueva_pagina carries a page break requested by a break with salto_pagina. ImprimirGrupo
        ' performs it only when the next group title is printed, so no blank page follows the last
        ' group.
        nueva_pagina = False

        ' Same grouping scheme as the export: level 1 repeats until the end, adding its slot 1
        ' into the grand total slot 0.
        If Me.Cortes.Count > 0 Then
            Do
                ImprimirGrupo(1, nueva_pagina)
                If FALLA_CALCULO Then Exit Do
                If cancelar Then Exit Do
                For Each columna As cColumnaInformeXML In Me.ColumnasInformeXML
                    If columna.Totaliza Then
                        columna.AcumuladorGrupo(0) = columna.AcumuladorGrupo(0) + columna.AcumuladorGrupo(1)
                    End If
                Next
            Loop Until fin_reporte
        Else
            ImprimirDetalle(0)
        End If

        If FALLA_CALCULO Then
            ' KillDoc discards everything sent so far, so a failed or cancelled run prints
            ' nothing.
            oPrinter.KillDoc()
            Exit Sub
        End If

        If Me.cancelar Then
            oPrinter.KillDoc()
            Exit Sub
        End If

        If Me.imprime_total_general Then
            ImprimirTotalGeneral()
        End If

        oPrinter.EndDoc()
cancelado:
    End Sub

    ''' <summary>
    ''' Prints one group at level nivel. It records the break value and prints the group title if
    ''' wanted, first honouring a pending page break. Then it recurses or prints the detail rows,
    ''' and finally prints the group total and sets nueva_pagina if the break asks for a page break.
    ''' The recursion and accumulation follow the same pattern as ExportarGrupoXLSX.
    ''' </summary>
    Public Sub ImprimirGrupo(ByVal nivel As Short, ByRef nueva_pagina As Boolean)

        Dim corte As cCampoCorteXML
        Dim columna As cColumnaInformeXML


        For Each columna In Me.ColumnasInformeXML
            columna.AcumuladorGrupo(nivel) = 0
        Next

        corte = Me.Cortes(nivel)
        corte.Valor = Me.drowRecibo.Item(corte.campo)

        If corte.Imprimir_titulo Then
            If nueva_pagina Then
                oPrinter.NewPage()
                ImprimirTitulos()
                nueva_pagina = False
            End If
            ImprimirTituloGrupo(nivel)
        End If

        If nivel < Me.Cortes.Count Then
            Do
                ImprimirGrupo(nivel + 1, nueva_pagina)
                If FALLA_CALCULO Then Exit Do
                If cancelar Then Exit Sub
                For Each columna In Me.ColumnasInformeXML
                    If columna.Totaliza Then
                        columna.AcumuladorGrupo(nivel) = columna.AcumuladorGrupo(nivel) + columna.AcumuladorGrupo(nivel + 1)
                    End If
                Next
                If Me.fin_reporte Then Exit Do
                For a As Integer = 1 To nivel
                    corte = Me.Cortes(a)
                    If Me.drowRecibo.Item(DirectCast(corte, cCampoCorteXML).campo) <> corte.Valor Then Exit Do
                Next
            Loop

        Else
            ImprimirDetalle(nivel)
            If FALLA_CALCULO Then Exit Sub
            If cancelar Then Exit Sub
        End If

        ' After a calculation failure, the loop above exits without returning, so this check keeps
        ' a partial group's total from printing.
        If Not FALLA_CALCULO Then
            If Me.Cortes(nivel).Imprimir_total Then
                ImprimirTotalGrupo(nivel)
            End If
            If Me.Cortes(nivel).salto_pagina Then
                nueva_pagina = True
            End If
        End If

    End Sub


    ''' <summary>
    ''' Printing counterpart of ExportarDetalleXLSX, with the same merging, condition and break
    ''' logic. Instead of using a new sheet, it checks the remaining page space before each line.
    ''' When space runs out, it starts a new page with the header and repeats the titles of
    ''' enclosing groups marked repetir_titulo_cada_pagina.
    ''' </summary>
    Public Sub ImprimirDetalle(ByVal nivel As Short)

        Dim columna As cColumnaInformeXML
        Dim corte As cCampoCorteXML
        Dim es_renglon_detalle As Boolean
        Dim objeto As Object
        Dim fin_cambio_cortes As Boolean

        For Each columna In Me.ColumnasInformeXML
            columna.AcumuladorGrupo(nivel) = 0
        Next

        Dim methodInfoReporte As MethodInfo
        methodInfoReporte = oCompiladorReportes.cres.CompiledAssembly.GetType("ClassFuncionDetalleCuando").GetMethod("FuncionDetalleCuando")
        es_renglon_detalle = False

        Dim ordercampos_old As String
        Dim ordercampos_new As String
        Dim a As Integer
        ordercampos_old = ""
        For a = 1 To Me.CamposOrderBy.Count
            ordercampos_old = ordercampos_old & Left(Me.drowRecibo.Item(DirectCast(Me.CamposOrderBy(a), cCampoRecibo).Nombre_campo).ToString & Space(40), 40)
        Next
        ordercampos_new = ordercampos_old


        For Each corte In Me.Cortes
            If corte.Imprimir_titulo Then
                Me.renglon = Me.renglon + 1
            End If
        Next

        Me.fin_reporte = False
        Do
            For Each columna In Me.ColumnasInformeXML
                columna.totalrenglon = 0
            Next
            es_renglon_detalle = False

            Do
                objeto = methodInfoReporte.Invoke(Nothing, Nothing)
                If FALLA_CALCULO Then
                    MessageBox.Show(FALLA_MENSAJE, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If

                If objeto Then

                    For a = 1 To Me.ColumnasInformeXML.Count
                        columna = DirectCast(Me.ColumnasInformeXML(a), cColumnaInformeXML)
                        columna.Valor = DirectCast(ColeccionColumnas.Item(a), ClassColumnaReporte).Valor
                        If FALLA_CALCULO Then
                            MessageBox.Show(FALLA_MENSAJE, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Exit Sub
                        End If
                        If columna.Totaliza Then
                            columna.totalrenglon += columna.Valor
                        End If
                        es_renglon_detalle = True
                    Next
                End If

                Me.registro += 1
                RaiseEvent Avance(Me.registro, Me.cancelar)
                If Me.cancelar Then GoTo cancelado
                If Me.registro <= (Me.dtRecibos.Rows.Count - 1) Then
                    drowRecibo = Me.dtRecibos.Rows(Me.registro)

                    'indica el orderby para determinar si debe agrupar
                    ordercampos_new = ""
                    For a = 1 To Me.CamposOrderBy.Count
                        ordercampos_new = ordercampos_new & Left(Me.drowRecibo.Item(DirectCast(Me.CamposOrderBy(a), cCampoRecibo).Nombre_campo).ToString & Space(40), 40)
                    Next

                    fin_cambio_cortes = False
                    For a = 1 To nivel
                        corte = Me.Cortes(a)
                        If Me.drowRecibo.Item(DirectCast(corte, cCampoCorteXML).campo) <> corte.Valor Then fin_cambio_cortes = True
                    Next

                Else
                    fin_reporte = True
                End If

                If (Not Me.Agrupar_detalle) Or _
                    (Me.Agrupar_detalle And ordercampos_new <> ordercampos_old) Or fin_cambio_cortes Or fin_reporte Then
                    Exit Do
                End If
                mRecibo.LoadRecibo(drowRecibo.Item("legajo"), drowRecibo.Item("anio"), drowRecibo.Item("mes"), drowRecibo.Item("liquidacion"))

            Loop

            If es_renglon_detalle Then
                ' A line needs Interlineado units, and two more units are kept free above MaximoY.
                ' Example: with MaximoY 55 and Interlineado 1.5, a line fits at PrinterY 51 (52.5
                ' is within 53). At 52 the sum 53.5 exceeds 53, so a new page starts.
                If Me.PrinterY + Me.Interlineado > Me.MaximoY - 2 Then
                    oPrinter.NewPage()
                    ImprimirTitulos()
                    ' Only levels 1 to nivel enclose these rows, so only their titles are
                    ' repeated.
                    For cc As Integer = 1 To nivel
                        If Me.Cortes(cc).Imprimir_titulo And Me.Cortes(cc).repetir_titulo_cada_pagina Then
                            ImprimirTituloGrupo(cc)
                        End If
                    Next
                End If

                ImprimirRenglon()
                For Each columna In Me.ColumnasInformeXML
                    If columna.Totaliza Then
                        columna.AcumuladorGrupo(nivel) += columna.totalrenglon
                    End If
                Next
            End If

            ordercampos_old = ordercampos_new

            'Si es el ultimo registro, sale
            If Me.fin_reporte Then Exit Do

            'igual que la primera vez que pasa.. cuando carga la primera pagina
            mRecibo.LoadRecibo(drowRecibo.Item("legajo"), drowRecibo.Item("anio"), drowRecibo.Item("mes"), drowRecibo.Item("liquidacion"))
            If fin_cambio_cortes Then Exit Do
        Loop

        Exit Sub

cancelado:
        Exit Sub

    End Sub

    ''' <summary>
    ''' Advances PrinterY first, so each line sits one Interlineado below the previous one.
    ''' Right-aligned text is left-padded and keeps its last Longitud characters; other text keeps
    ''' its first Longitud characters. Example: with Longitud 6, right-aligned "12.50" becomes "
    ''' 12.50", and "1234567.00" becomes "567.00".
    ''' </summary>
    Private Sub ImprimirRenglon()
        Me.PrinterY = Me.PrinterY + Me.Interlineado
        Dim columna As cColumnaInformeXML
        Dim texto As String
        For Each columna In Me.ColumnasInformeXML
            If columna.Totaliza Then
                If columna.Formato <> "" Then
                    texto = Format(columna.totalrenglon, columna.Formato)
                Else
                    texto = columna.totalrenglon.ToString
                End If
            Else
                If columna.Formato <> "" Then
                    texto = Format(columna.Valor, columna.Formato)
                Else
                    texto = columna.Valor.ToString
                End If
            End If
            If columna.Alin = TipoAlineado.Derecha Then
                texto = Right(Space(columna.Longitud) & texto, columna.Longitud)
            Else
                texto = Left(texto, columna.Longitud)
            End If
            oPrinter.CurrentX = Me.MargenX + columna.x
            oPrinter.CurrentY = Me.PrinterY
            oPrinter.Print(texto)
        Next
    End Sub

    ''' <summary>
    ''' Requires four units above MaximoY, otherwise it starts a new page. It draws a line shape
    ''' from PrinterY + 2 to PrinterY + 4 across the report width (last column x plus its Longitud
    ''' plus 2), prints the group legend in bold just inside it, and leaves PrinterY three units
    ''' lower.
    ''' </summary>
    Private Sub ImprimirTituloGrupo(ByVal nivel As Short)
        Dim ancho As Single
        Dim pos As Single
        Dim campogrupo As ClassLeyendaCampoGrupo

        pos = DirectCast(Me.ColumnasInformeXML.Item(Me.ColumnasInformeXML.Count), cColumnaInformeXML).x
        ancho = DirectCast(Me.ColumnasInformeXML.Item(Me.ColumnasInformeXML.Count), cColumnaInformeXML).Longitud
        If Me.PrinterY + 4 > Me.MaximoY - 2 Then
            oPrinter.NewPage()
            ImprimirTitulos()
        End If
        oPrinter.Line(Me.MargenX, Me.PrinterY + 2, Me.MargenX + pos + ancho + 2, Me.PrinterY + 4, , True)
        Me.PrinterY = Me.PrinterY + 2
        oPrinter.FontBold = True
        oPrinter.CurrentX = Me.MargenX + 1.4
        oPrinter.CurrentY = Me.PrinterY + 0.4
        campogrupo = mGrupos.ColeccionLeyendaCampoGrupo(nivel)
        oPrinter.Print(campogrupo.Leyenda)
        oPrinter.FontBold = False
        Me.PrinterY = Me.PrinterY + 1
    End Sub

    ''' <summary>
    ''' Prints the group total line two units below the current position. At each totalling column's
    ''' x, it prints slot nivel in bold, and a value wider than Longitud is shown as Longitud '#'
    ''' characters. Example: Longitud 5 and a total formatted as "123,456.78" is too wide, so
    ''' "#####" prints.
    ''' </summary>
    Private Sub ImprimirTotalGrupo(ByVal nivel As Short)
        Dim pos As Single
        Dim ancho As Single
        Dim corte As cCampoCorteXML
        Dim texto As String
        Dim columna As cColumnaInformeXML

        If Me.PrinterY + 2 > Me.MaximoY - 2 Then
            oPrinter.NewPage()
            ImprimirTitulos()
        End If
        corte = Me.Cortes(nivel)
        pos = DirectCast(Me.ColumnasInformeXML.Item(Me.ColumnasInformeXML.Count), cColumnaInformeXML).x
        ancho = DirectCast(Me.ColumnasInformeXML.Item(Me.ColumnasInformeXML.Count), cColumnaInformeXML).Longitud
        texto = ""
        Me.PrinterY = Me.PrinterY + 2
        For Each columna In Me.ColumnasInformeXML
            If columna.Totaliza Then
                oPrinter.FontBold = True
                oPrinter.CurrentX = Me.MargenX
                oPrinter.CurrentY = Me.PrinterY + 0.4
                ' corte.Valor still holds the value recorded when this group started, not the
                ' value of the row that ended it.
                oPrinter.Print("TOTAL " & corte.titulo & ": " & corte.Valor)
                If columna.Formato <> "" Then
                    texto = Format(columna.AcumuladorGrupo(nivel), columna.Formato)
                Else
                    texto = columna.AcumuladorGrupo(nivel).ToString
                End If
                If Len(texto) > columna.Longitud Then
                    texto = New String("#"c, columna.Longitud)
                End If
                If columna.Alin = TipoAlineado.Derecha Then
                    texto = Right(Space(columna.Longitud) & texto, columna.Longitud)
                End If
                oPrinter.CurrentX = Me.MargenX + columna.x
                oPrinter.CurrentY = Me.PrinterY
                oPrinter.Print(texto)
                oPrinter.FontBold = False
            End If
        Next
        Me.PrinterY = Me.PrinterY + 1
    End Sub

    ''' <summary>
    ''' Prints the grand total from slot 0 at a fixed position two units above MaximoY, below a line
    ''' across the report width. The total therefore sits at the foot of the last page rather than
    ''' under the last row. A value wider than Longitud prints as a run of "w" characters of that
    ''' length.
    ''' </summary>
    Private Sub ImprimirTotalGeneral()
        Dim pos As Single
        Dim ancho As Single
        Dim texto As String
        Dim columna As cColumnaInformeXML
        Dim imprime_titulo As Boolean

        If Me.PrinterY + 2 > Me.MaximoY - 2 Then
            oPrinter.NewPage()
            ImprimirTitulos()
        End If
        Me.PrinterY = Me.MaximoY - 2
        pos = DirectCast(Me.ColumnasInformeXML.Item(Me.ColumnasInformeXML.Count), cColumnaInformeXML).x
        ancho = DirectCast(Me.ColumnasInformeXML.Item(Me.ColumnasInformeXML.Count), cColumnaInformeXML).Longitud
        texto = ""
        imprime_titulo = True
        oPrinter.Line(Me.MargenX, Me.PrinterY, Me.MargenX + pos + ancho + 2, Me.PrinterY)
        For Each columna In Me.ColumnasInformeXML
            If columna.Totaliza Then
                If imprime_titulo Then
                    oPrinter.CurrentX = Me.MargenX
                    oPrinter.CurrentY = Me.PrinterY + 0.4
                    oPrinter.Print("TOTAL GENERAL")
                End If
                If columna.Formato <> "" Then
                    texto = Format(columna.AcumuladorGrupo(0), columna.Formato)
                    If columna.Alin = TipoAlineado.Derecha Then
                        texto = texto.PadLeft(columna.Longitud)
                    End If
                Else
                    texto = columna.AcumuladorGrupo(0).ToString
                    If columna.Alin = TipoAlineado.Derecha Then
                        texto = texto.PadLeft(columna.Longitud)
                    End If
                End If
                If Len(texto) <= columna.Longitud Then
                    oPrinter.CurrentX = Me.MargenX + columna.x
                    oPrinter.CurrentY = Me.PrinterY + 0.4
                    oPrinter.Print(texto)
                Else
                    oPrinter.CurrentX = Me.MargenX + columna.x
                    oPrinter.CurrentY = Me.PrinterY + 0.4
                    oPrinter.Print(New String("w"c, columna.Longitud))
                End If
            End If
        Next
    End Sub

    Private Sub ImprimirTitulos()
        Dim ancho As Single
        Dim alto_titulos As Single
        Dim columna As cColumnaInformeXML
        Dim parametro As cParametroInformeXML

        alto_titulos = 0
        ancho = DirectCast(Me.ColumnasInformeXML.Item(Me.ColumnasInformeXML.Count), cColumnaInformeXML).x + DirectCast(Me.ColumnasInformeXML.Item(Me.ColumnasInformeXML.Count), cColumnaInformeXML).Longitud

        Me.pagina += 1
        Me.oPrinter.CurrentX = Me.MargenX
        Me.oPrinter.CurrentY = 0
        Me.oPrinter.Print(oTABLA_CUIT.SELECT_NOMBRE(GalteMex.Module1.REGISTRO_CUIT))
        Me.oPrinter.CurrentX = Me.MargenX
        Me.oPrinter.CurrentY = 1.5
        Me.oPrinter.Print(oTABLA_CUIT.SELECT_DIRECCION(GalteMex.Module1.REGISTRO_CUIT))
        Me.oPrinter.CurrentX = Me.MargenX
        Me.oPrinter.CurrentY = 3
        Me.oPrinter.Print("CUIT:" & oTABLA_CUIT.SELECT_CUIT(GalteMex.Module1.REGISTRO_CUIT))

        ' Centres the title: half the report width minus half the title's own width.
        Me.oPrinter.CurrentX = Me.MargenX + ancho / 2 - Me.oPrinter.TextWidth(Me.Titulo) / 2
        Me.oPrinter.CurrentY = 4.5
        Me.oPrinter.FontUnderline = True
        Me.oPrinter.Print(Me.Titulo)
        Me.oPrinter.FontUnderline = False
        Me.oPrinter.CurrentX = Me.MargenX + ancho - 17
        Me.oPrinter.CurrentY = 6
        Me.oPrinter.Print("FECHA: " & Format(Date.Today, "dd/MM/yyyy"))
        Me.oPrinter.CurrentX = Me.MargenX + ancho - 17
        Me.oPrinter.CurrentY = 7.5
        Me.oPrinter.Print("PAGINA: " & Format(Me.pagina, "0000"))

        Me.PrinterY = 6.5
        For Each parametro In Me.Parametros
            If parametro.Valor <> "" Then
                Me.PrinterY = Me.PrinterY + 1
                Me.oPrinter.CurrentX = Me.MargenX
                Me.oPrinter.CurrentY = Me.PrinterY
                If parametro.ValorExtendido <> "" Then
                    Me.oPrinter.Print(parametro.Leyenda & " : " & parametro.Valor & " - " & parametro.ValorExtendido)
                Else
                    Me.oPrinter.Print(parametro.Leyenda & " : " & parametro.Valor)
                End If
            End If
        Next

        Me.PrinterY = Me.PrinterY + 2

        ' Right-aligned and centred columns both right-justify their titles; only Izquierda prints
        ' them as they are. alto_titulos ends as the deepest title line used by any column.
        For i As Integer = 1 To Me.ColumnasInformeXML.Count
            columna = DirectCast(Me.ColumnasInformeXML.Item(i), cColumnaInformeXML)

            If columna.Titulo1 <> "" Then If alto_titulos < 1 Then alto_titulos = 1
            If columna.Titulo2 <> "" Then If alto_titulos < 2 Then alto_titulos = 2
            If columna.Titulo3 <> "" Then If alto_titulos < 3 Then alto_titulos = 3

            If columna.Alin = TipoAlineado.Izquierda Then
                oPrinter.CurrentX = Me.MargenX + columna.x
                oPrinter.CurrentY = Me.PrinterY + 0.5
                oPrinter.Print(columna.Titulo1)
                oPrinter.CurrentX = Me.MargenX + columna.x
                oPrinter.CurrentY = Me.PrinterY + 2
                oPrinter.Print(columna.Titulo2)
                oPrinter.CurrentX = Me.MargenX + columna.x
                oPrinter.CurrentY = Me.PrinterY + 3.5
                oPrinter.Print(columna.Titulo3)
            Else
                oPrinter.CurrentX = Me.MargenX + columna.x
                oPrinter.CurrentY = Me.PrinterY + 0.5
                oPrinter.Print(Right(Space(columna.Longitud) & columna.Titulo1, columna.Longitud))
                oPrinter.CurrentX = Me.MargenX + columna.x
                oPrinter.CurrentY = Me.PrinterY + 2
                oPrinter.Print(Right(Space(columna.Longitud) & columna.Titulo2, columna.Longitud))
                oPrinter.CurrentX = Me.MargenX + columna.x
                oPrinter.CurrentY = Me.PrinterY + 3.5
                oPrinter.Print(Right(Space(columna.Longitud) & columna.Titulo3, columna.Longitud))
            End If
        Next

        ' The heading frame is alto_titulos * 1.5 units tall, matching the 1.5 spacing of the
        ' three title lines, and is skipped when no column has a title. Example: with two
        ' parameters, PrinterY is 10.5 before the headings; with two title lines the frame spans
        ' 10.5 to 13.5, and PrinterY ends at 13.5.
        If alto_titulos <> 0 Then
            oPrinter.Line(Me.MargenX, Me.PrinterY, Me.MargenX + ancho + 2, Me.PrinterY + (alto_titulos * 1.5), , True)
        End If

        ' The footer line is drawn at MaximoY on every page, below the lowest position a row may
        ' use.
        oPrinter.Line(Me.MargenX, Me.MaximoY, Me.MargenX + ancho + 2, Me.MaximoY)
        Me.PrinterY = Me.PrinterY + alto_titulos + 1
    End Sub



    ''' <summary>
    ''' Loads a definition from a file; with XmlResolver set to Nothing, external resources
    ''' referenced by the document are not fetched. The version is read by position from the first
    ''' child of the document's first node, which is VER in files written by CodigoXML, and it
    ''' selects the decoder. Any other version leaves the current definition untouched.
    ''' </summary>
    Public Sub LoadArchivoXML(ByVal pPathXML As String)
        Dim classXML As New System.Xml.XmlDocument
        classXML.XmlResolver = Nothing

        classXML.Load(pPathXML)

        Dim ver As String = classXML.ChildNodes(0).ChildNodes(0).InnerText
        Select Case ver
            Case "000001"
                Me.DecodificarXML1(classXML)
            Case "000002"
                Me.DecodificarXML2(classXML)
        End Select



    End Sub

    ''' <summary>
    ''' Same as LoadArchivoXML, but reads the XML from a string.
    ''' </summary>
    Public Sub LoadCadenaXML(ByVal CadenaXML As String)
        Dim classXML As New System.Xml.XmlDocument
        classXML.XmlResolver = Nothing

        classXML.LoadXml(CadenaXML)

        Dim ver As String = classXML.ChildNodes(0).ChildNodes(0).InnerText
        Select Case ver
            Case "000001"
                Me.DecodificarXML1(classXML)
            Case "000002"
                Me.DecodificarXML2(classXML)
        End Select

    End Sub

    ''' <summary>
    ''' Decodes version 000001 purely by position: child k of REPORTE_SUELDOS is read whatever its
    ''' element name, so the order must match the layout this version used. It differs from 000002
    ''' only by having no MARGENX element, so every later index is one lower, and MargenX stays at
    ''' the 0 set by Clear.
    ''' </summary>
    Private Sub DecodificarXML1(ByVal DocX As System.Xml.XmlDocument)

        Me.Clear()

        Dim nodoraiz As System.Xml.XmlNode = DocX.SelectSingleNode("REPORTE_SUELDOS")
        Me.Ver = nodoraiz.ChildNodes(0).InnerText
        Me.NombreFuente = nodoraiz.ChildNodes(1).InnerText
        ' Val reads a dot decimal regardless of culture, matching the Str used when saving.
        ' Example: Str(1.5) writes " 1.5", and Val(" 1.5") returns 1.5.
        Me.TamanoFuente = Val(nodoraiz.ChildNodes(2).InnerText)
        Me.Orientacion = nodoraiz.ChildNodes(3).InnerText
        Me.Titulo = nodoraiz.ChildNodes(4).InnerText

        Me.Parametros = New Collection
        Dim parametros As System.Xml.XmlNode = nodoraiz.ChildNodes(5)
        For i As Integer = 0 To parametros.ChildNodes.Count - 1
            Dim oparametro As New cParametroInformeXML(parametros.ChildNodes(i).ChildNodes(0).InnerText, _
                                                      parametros.ChildNodes(i).ChildNodes(1).InnerText, _
                                                      parametros.ChildNodes(i).ChildNodes(2).InnerText, _
                                                      parametros.ChildNodes(i).ChildNodes(3).InnerText, _
                                                      parametros.ChildNodes(i).ChildNodes(4).InnerText, _
                                                      CBool(parametros.ChildNodes(i).ChildNodes(5).InnerText))
            ' Parameters are keyed by Leyenda, breaks by titulo and sort fields by Titulo_campo. A
            ' duplicate key in the file makes Collection.Add throw ArgumentException, and the load
            ' stops part way through.
            Me.Parametros.Add(oparametro, oparametro.Leyenda)
        Next

        Me.Cortes = New Collection
        Dim cortes As System.Xml.XmlNode = nodoraiz.ChildNodes(6)
        For i As Integer = 0 To cortes.ChildNodes.Count - 1
            Dim corte As New cCampoCorteXML(cortes.ChildNodes(i).ChildNodes(0).InnerText, _
                                                cortes.ChildNodes(i).ChildNodes(1).InnerText, _
                                                cortes.ChildNodes(i).ChildNodes(2).InnerText, _
                                                CBool(cortes.ChildNodes(i).ChildNodes(3).InnerText), _
                                                CBool(cortes.ChildNodes(i).ChildNodes(4).InnerText), _
                                                CBool(cortes.ChildNodes(i).ChildNodes(5).InnerText), _
                                                CBool(cortes.ChildNodes(i).ChildNodes(6).InnerText))
            Me.Cortes.Add(corte, corte.titulo)
        Next

        Me.CamposOrderBy = New Collection
        Dim campos As System.Xml.XmlNode = nodoraiz.ChildNodes(7)
        For i As Integer = 0 To campos.ChildNodes.Count - 1
            ' Both constructor arguments receive the same CAMPO text, because the file stores only
            ' the field name.
            Dim ocampo As New cCampoRecibo(campos.ChildNodes(i).ChildNodes(0).InnerText, _
                                           campos.ChildNodes(i).ChildNodes(0).InnerText, "")
            Me.CamposOrderBy.Add(ocampo, ocampo.Titulo_campo)
        Next

        Me.Agrupar_detalle = Boolean.Parse(nodoraiz.ChildNodes(8).InnerText)

        Me.imprime_total_general = Boolean.Parse(nodoraiz.ChildNodes(9).InnerText)

        Me.Interlineado = Val(nodoraiz.ChildNodes(10).InnerText)
        ' Assigned straight to the field, because the file already holds the encoded form that was
        ' written from _DetalleCuando.
        Me._DetalleCuando = nodoraiz.ChildNodes(11).InnerText
        Dim nodocols As System.Xml.XmlNodeList = nodoraiz.ChildNodes(12).ChildNodes

        For i As Integer = 0 To nodocols.Count - 1
            Dim nodocol As System.Xml.XmlNode = nodocols(i)
            Dim ocolumna As New cColumnaInformeXML
            ocolumna.Longitud = Short.Parse(nodocol.ChildNodes(0).InnerText)
            ocolumna.Titulo1 = nodocol.ChildNodes(1).InnerText
            ocolumna.Titulo2 = nodocol.ChildNodes(2).InnerText
            ocolumna.Titulo3 = nodocol.ChildNodes(3).InnerText
            ocolumna.Alin = Integer.Parse(nodocol.ChildNodes(4).InnerText)
            ' Only the exact text "SI" turns totalling on; anything else, including "si", turns it
            ' off.
            ocolumna.Totaliza = IIf(nodocol.ChildNodes(5).InnerText = "SI", True, False)
            ocolumna.Formula = nodocol.ChildNodes(6).InnerText
            ocolumna.Formato = nodocol.ChildNodes(7).InnerText
            ' Columns are added without keys, in file order, which becomes both their display
            ' order and their compiled-value order.
            Me.ColumnasInformeXML.Add(ocolumna)
        Next

    End Sub


    ''' <summary>
    ''' Decodes version 000002, the layout CodigoXML writes: MARGENX is at position 5, and every
    ''' later element sits one position higher than in version 000001.
    ''' </summary>
    Private Sub DecodificarXML2(ByVal DocX As System.Xml.XmlDocument)

        Me.Clear()

        Dim nodoraiz As System.Xml.XmlNode = DocX.SelectSingleNode("REPORTE_SUELDOS")
        Me.Ver = nodoraiz.ChildNodes(0).InnerText
        Me.NombreFuente = nodoraiz.ChildNodes(1).InnerText
        Me.TamanoFuente = Val(nodoraiz.ChildNodes(2).InnerText)
        Me.Orientacion = nodoraiz.ChildNodes(3).InnerText
        Me.Titulo = nodoraiz.ChildNodes(4).InnerText
        Me.MargenX = Val(nodoraiz.ChildNodes(5).InnerText)

        Me.Parametros = New Collection
        Dim parametros As System.Xml.XmlNode = nodoraiz.ChildNodes(6)
        For i As Integer = 0 To parametros.ChildNodes.Count - 1
            Dim oparametro As New cParametroInformeXML(parametros.ChildNodes(i).ChildNodes(0).InnerText, _
                                                      parametros.ChildNodes(i).ChildNodes(1).InnerText, _
                                                      parametros.ChildNodes(i).ChildNodes(2).InnerText, _
                                                      parametros.ChildNodes(i).ChildNodes(3).InnerText, _
                                                      parametros.ChildNodes(i).ChildNodes(4).InnerText, _
                                                      CBool(parametros.ChildNodes(i).ChildNodes(5).InnerText))
            Me.Parametros.Add(oparametro, oparametro.Leyenda)
        Next

        Me.Cortes = New Collection
        Dim cortes As System.Xml.XmlNode = nodoraiz.ChildNodes(7)
        For i As Integer = 0 To cortes.ChildNodes.Count - 1
            Dim corte As New cCampoCorteXML(cortes.ChildNodes(i).ChildNodes(0).InnerText, _
                                                cortes.ChildNodes(i).ChildNodes(1).InnerText, _
                                                cortes.ChildNodes(i).ChildNodes(2).InnerText, _
                                                CBool(cortes.ChildNodes(i).ChildNodes(3).InnerText), _
                                                CBool(cortes.ChildNodes(i).ChildNodes(4).InnerText), _
                                                CBool(cortes.ChildNodes(i).ChildNodes(5).InnerText), _
                                                CBool(cortes.ChildNodes(i).ChildNodes(6).InnerText))
            Me.Cortes.Add(corte, corte.titulo)
        Next

        Me.CamposOrderBy = New Collection
        Dim campos As System.Xml.XmlNode = nodoraiz.ChildNodes(8)
        For i As Integer = 0 To campos.ChildNodes.Count - 1
            Dim ocampo As New cCampoRecibo(campos.ChildNodes(i).ChildNodes(0).InnerText, _
                                           campos.ChildNodes(i).ChildNodes(0).InnerText, "")
            Me.CamposOrderBy.Add(ocampo, ocampo.Titulo_campo)
        Next

        Me.Agrupar_detalle = Boolean.Parse(nodoraiz.ChildNodes(9).InnerText)

        Me.imprime_total_general = Boolean.Parse(nodoraiz.ChildNodes(10).InnerText)

        Me.Interlineado = Val(nodoraiz.ChildNodes(11).InnerText)
        Me._DetalleCuando = nodoraiz.ChildNodes(12).InnerText
        Dim nodocols As System.Xml.XmlNodeList = nodoraiz.ChildNodes(13).ChildNodes

        For i As Integer = 0 To nodocols.Count - 1
            Dim nodocol As System.Xml.XmlNode = nodocols(i)
            Dim ocolumna As New cColumnaInformeXML
            ocolumna.Longitud = Short.Parse(nodocol.ChildNodes(0).InnerText)
            ocolumna.Titulo1 = nodocol.ChildNodes(1).InnerText
            ocolumna.Titulo2 = nodocol.ChildNodes(2).InnerText
            ocolumna.Titulo3 = nodocol.ChildNodes(3).InnerText
            ocolumna.Alin = Integer.Parse(nodocol.ChildNodes(4).InnerText)
            ocolumna.Totaliza = IIf(nodocol.ChildNodes(5).InnerText = "SI", True, False)
            ocolumna.Formula = nodocol.ChildNodes(6).InnerText
            ocolumna.Formato = nodocol.ChildNodes(7).InnerText
            Me.ColumnasInformeXML.Add(ocolumna)
        Next

    End Sub


    ''' <summary>
    ''' Writes the current definition to a file in the version 000002 layout.
    ''' </summary>
    Public Sub GrabarReporteXML(ByVal pPathXML As String)
        Me.CodigoXML.Save(pPathXML)
    End Sub

    ''' <summary>
    ''' Builds the definition as XML in the exact element order DecodificarXML2 reads by position,
    ''' so adding, removing or reordering an element here needs the same change there. Parameter
    ''' values are not written, only how each parameter is compared and labelled. Booleans are
    ''' written as True or False text and read back with CBool or Boolean.Parse.
    ''' </summary>
    Public Function CodigoXML() As System.Xml.XmlDocument
        Dim classXML As New System.Xml.XmlDocument

        Dim Reporte_Sueldos As System.Xml.XmlElement
        Dim Version, Nombre_Fuente, Tamano_Fuente, numOrientacion, Titulo, nodoMargenX As System.Xml.XmlElement
        Dim Parametros As System.Xml.XmlElement
        Dim Parametro As System.Xml.XmlElement
        Dim oComparacion, oNombre_campo, oTitulo_campo, oTipo, oLeyenda, oobligatorio As System.Xml.XmlElement
        Dim Cortes As System.Xml.XmlElement
        Dim oCorte As System.Xml.XmlElement
        Dim campo, corte, imprimir_titulo, imprimir_total, repetir_titulo_cada_pagina, salto_pagina As System.Xml.XmlElement
        Dim Order_by As System.Xml.XmlElement
        Dim Campo_order As System.Xml.XmlElement
        Dim Agrupar_detalle, imprime_total_general, Interlineado, DetalleCuando As System.Xml.XmlElement
        Dim Columnas As System.Xml.XmlElement
        Dim Columna As System.Xml.XmlElement
        Dim Longitud, Titulo1, Titulo2, Titulo3, Alin, Totaliza, Formula, Formato As System.Xml.XmlElement
        Dim i, c As Integer

        Reporte_Sueldos = classXML.CreateElement("REPORTE_SUELDOS")

        Version = Reporte_Sueldos.AppendChild(classXML.CreateElement("VER"))
        ' Always tags the output as 000002, so saved files load through DecodificarXML2.
        Version.AppendChild(classXML.CreateTextNode("000002"))

        Nombre_Fuente = Reporte_Sueldos.AppendChild(classXML.CreateElement("NOMBRE_FUENTE"))
        Nombre_Fuente.AppendChild(classXML.CreateTextNode(Me.NombreFuente))
        Tamano_Fuente = Reporte_Sueldos.AppendChild(classXML.CreateElement("TAMANO_FUENTE"))
        ' Str writes a dot decimal separator and a leading space for non-negative numbers, which
        ' Val reads back.
        Tamano_Fuente.AppendChild(classXML.CreateTextNode(Str(Me.TamanoFuente)))
        numOrientacion = Reporte_Sueldos.AppendChild(classXML.CreateElement("ORIENTACION"))
        numOrientacion.AppendChild(classXML.CreateTextNode(Me.Orientacion.ToString))

        Titulo = Reporte_Sueldos.AppendChild(classXML.CreateElement("TITULO"))
        Titulo.AppendChild(classXML.CreateTextNode(Me.Titulo))
        nodoMargenX = Reporte_Sueldos.AppendChild(classXML.CreateElement("MARGENX"))
        nodoMargenX.AppendChild(classXML.CreateTextNode(Str(Me.MargenX)))


        'PARAMETROS
        Parametros = classXML.CreateElement("PARAMETROS")
        For i = 1 To Me.Parametros.Count
            Parametro = DirectCast(Parametros.AppendChild(classXML.CreateElement("PARAMETRO")), System.Xml.XmlElement)
            Dim oparametro As cParametroInformeXML = DirectCast(Me.Parametros(i), cParametroInformeXML)
            oComparacion = Parametro.AppendChild(classXML.CreateElement("COMPARACION"))
            oComparacion.AppendChild(classXML.CreateTextNode(oparametro.Operador))
            oNombre_campo = Parametro.AppendChild(classXML.CreateElement("NOMBRE_CAMPO"))
            oNombre_campo.AppendChild(classXML.CreateTextNode(oparametro.Nombre_campo))
            oTitulo_campo = Parametro.AppendChild(classXML.CreateElement("TITULO_CAMPO"))
            oTitulo_campo.AppendChild(classXML.CreateTextNode(oparametro.Tiutlo_campo))
            oTipo = Parametro.AppendChild(classXML.CreateElement("TIPO"))
            oTipo.AppendChild(classXML.CreateTextNode(oparametro.Tipo))
            oLeyenda = Parametro.AppendChild(classXML.CreateElement("LEYENDA"))
            oLeyenda.AppendChild(classXML.CreateTextNode(oparametro.Leyenda))
            oobligatorio = Parametro.AppendChild(classXML.CreateElement("OBLIGATORIO"))
            oobligatorio.AppendChild(classXML.CreateTextNode(oparametro.Obligatorio))
        Next
        Reporte_Sueldos.AppendChild(Parametros)

        'CORTES
        Cortes = classXML.CreateElement("CORTES")
        For c = 1 To Me.Cortes.Count
            oCorte = DirectCast(Cortes.AppendChild(classXML.CreateElement("CORTE")), System.Xml.XmlElement)

            Dim ocampocorte As cCampoCorteXML = DirectCast(Me.Cortes.Item(c), cCampoCorteXML)
            campo = oCorte.AppendChild(classXML.CreateElement("CAMPO"))
            campo.AppendChild(classXML.CreateTextNode(ocampocorte.campo))
            corte = oCorte.AppendChild(classXML.CreateElement("TITULO"))
            corte.AppendChild(classXML.CreateTextNode(ocampocorte.titulo))
            corte = oCorte.AppendChild(classXML.CreateElement("LEYENDA"))
            corte.AppendChild(classXML.CreateTextNode(ocampocorte.leyenda))
            imprimir_titulo = oCorte.AppendChild(classXML.CreateElement("IMPRIMIR_TITULO"))
            imprimir_titulo.AppendChild(classXML.CreateTextNode(ocampocorte.Imprimir_titulo))
            ' These four flags fill positions 3 to 6 of each CORTE, which the decoders pass to the
            ' cCampoCorteXML constructor in that order.
            repetir_titulo_cada_pagina = oCorte.AppendChild(classXML.CreateElement("REPETIR_TITULO_CADA_HOJA"))
            repetir_titulo_cada_pagina.AppendChild(classXML.CreateTextNode(ocampocorte.repetir_titulo_cada_pagina))
            imprimir_total = oCorte.AppendChild(classXML.CreateElement("IMPRIMIR_TOTALES"))
            imprimir_total.AppendChild(classXML.CreateTextNode(ocampocorte.Imprimir_total))
            salto_pagina = oCorte.AppendChild(classXML.CreateElement("SALTO_PAGINA"))
            salto_pagina.AppendChild(classXML.CreateTextNode(ocampocorte.salto_pagina))
        Next
        Reporte_Sueldos.AppendChild(Cortes)

        'ORDER BY
        Order_by = classXML.CreateElement("ORDER_BY")
        For c = 1 To Me.CamposOrderBy.Count
            Campo_order = Order_by.AppendChild(classXML.CreateElement("CAMPO"))
            Campo_order.AppendChild(classXML.CreateTextNode(DirectCast(Me.CamposOrderBy(c), cCampoRecibo).Nombre_campo))
        Next
        Reporte_Sueldos.AppendChild(Order_by)

        Agrupar_detalle = Reporte_Sueldos.AppendChild(classXML.CreateElement("AGRUPAR_DETALLE"))
        Agrupar_detalle.AppendChild(classXML.CreateTextNode(Me.Agrupar_detalle.ToString))

        imprime_total_general = Reporte_Sueldos.AppendChild(classXML.CreateElement("IMPRIME_TOTAL_GENERAL"))
        imprime_total_general.AppendChild(classXML.CreateTextNode(Me.imprime_total_general.ToString))


        Interlineado = Reporte_Sueldos.AppendChild(classXML.CreateElement("INTERLINEADO"))
        Interlineado.AppendChild(classXML.CreateTextNode(Str(Me.Interlineado)))
        DetalleCuando = Reporte_Sueldos.AppendChild(classXML.CreateElement("DETALLE_CUANDO"))
        ' The stored, entity-encoded condition is written. CreateTextNode escapes it again when
        ' saving and InnerText undoes that on load, so the field comes back unchanged.
        DetalleCuando.AppendChild(classXML.CreateTextNode(Me._DetalleCuando))

        Columnas = classXML.CreateElement("COLUMNAS")
        For i = 1 To Me.ColumnasInformeXML.Count
            Dim ocolumna As cColumnaInformeXML = DirectCast(Me.ColumnasInformeXML(i), cColumnaInformeXML)
            Columna = classXML.CreateElement("COLUMNA")
            Longitud = Columna.AppendChild(classXML.CreateElement("LONGITUD"))
            Longitud.AppendChild(classXML.CreateTextNode(ocolumna.Longitud.ToString))
            Titulo1 = Columna.AppendChild(classXML.CreateElement("TITULO1"))
            Titulo1.AppendChild(classXML.CreateTextNode(ocolumna.Titulo1))
            Titulo2 = Columna.AppendChild(classXML.CreateElement("TITULO2"))
            Titulo2.AppendChild(classXML.CreateTextNode(ocolumna.Titulo2))
            Titulo3 = Columna.AppendChild(classXML.CreateElement("TITULO3"))
            Titulo3.AppendChild(classXML.CreateTextNode(ocolumna.Titulo3))
            Alin = Columna.AppendChild(classXML.CreateElement("ALIN"))
            ' Str adds a leading space, which Integer.Parse in the decoders accepts as leading
            ' white space.
            Alin.AppendChild(classXML.CreateTextNode(Str(ocolumna.Alin)))
            Totaliza = Columna.AppendChild(classXML.CreateElement("TOTALIZAR"))
            ' Writes SI or NO, matching the decoders' check for "SI".
            Totaliza.AppendChild(classXML.CreateTextNode(IIf(ocolumna.Totaliza, "SI", "NO")))
            Formula = Columna.AppendChild(classXML.CreateElement("FORMULA"))
            Formula.AppendChild(classXML.CreateTextNode(ocolumna.Formula))
            Formato = Columna.AppendChild(classXML.CreateElement("FORMATO"))
            Formato.AppendChild(classXML.CreateTextNode(ocolumna.Formato))
            Columnas.AppendChild(Columna)
        Next
        Reporte_Sueldos.AppendChild(Columnas)

        classXML.AppendChild(Reporte_Sueldos)

        Return classXML

    End Function
End Class
