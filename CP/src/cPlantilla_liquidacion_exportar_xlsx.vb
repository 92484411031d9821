' Builds a payroll-settlement report as an Excel workbook from a template of requested columns,
' and saves and loads that template as XML. GenerarXLSX loads one key row per LEGAJO for the
' chosen anio, mes and liquidacion. For each row of dtColumnas it calls a DataTable* builder
' chosen by TIPO; each builder queries SQL Server, returns CLAVE plus value columns, and appends
' descriptors to dtDatosColumna, which fixes the sheet's column order and headers. The builders'
' columns are merged into dtOutput by key, and GrabarXLSX filters and sorts those rows, writes one
' worksheet per CAMPO_GROUP_BY value with totals and formatting, and saves through Excel interop.
' The public fields are the layout options that DecodificarXML fills and CodigoXML writes back in
' a fixed positional order.
Imports GalteMex
Imports System.Xml
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Each instance holds one template: set the public fields and dtColumnas directly, or through
''' LoadArchivoXML or LoadCadenaXML, before calling GenerarXLSX; GrabarArchivoXML writes the same
''' state back out.
''' </summary>
Public Class cPlantilla_liquidacion_exportar_xlsx

    ''' <summary>
    ''' Optional heading lines. GrabaXLSX_Titulos writes each one only when it is not empty, and
    ''' every title it writes pushes the column-header row down by one.
    ''' </summary>
    Public titulo1 As String = ""
    Public titulo2 As String = ""
    Public titulo3 As String = ""
    '0=vertical, 1=horizontal
    Public orientacion As Short = 0
    '0=OFICIO, 1=A4, 2=EXECUTIVE
    Public tamano_papel As Int32 = 0
    '0=porcentaje (100), 1=ajustar
    Public tipo_ajuste As Int32 = 0
    ''' <summary>
    ''' Used as PageSetup.Zoom only when tipo_ajuste is 0. It is written with Str and read back with
    ''' Val, so the decimal point survives the XML round trip.
    ''' </summary>
    Public ajustar_porcentaje As Decimal = 100
    ''' <summary>
    ''' Page counts passed to FitToPagesWide and FitToPagesTall when tipo_ajuste is nonzero. The
    ''' defaults fit all columns into one page width, with a height limit of 9999 pages.
    ''' </summary>
    Public ajustar_ancho As Int32 = 1
    Public ajustar_largo As Int32 = 9999
    Public fuente As String = "Arial"
    Public tamano_fuente As Decimal = 10
    ''' <summary>
    ''' Shading and border switches. GrabarXLSX reads the alternate-row option; GrabarXLSX_Formateo
    ''' reads the header-row, last-row, vertical-line and horizontal-line options.
    ''' </summary>
    Public sombrear_titulos_columna As Boolean = False
    Public sombrear_intercalado As Boolean = False
    Public sombrear_totales_columna As Boolean = False
    Public separar_columnas_lineas As Boolean = True
    Public separar_filas_lineas As Boolean = False
    ''' <summary>
    ''' Name of a SJ_LIQUIDACIONES_RECIBOS column that GenerarXLSX selects as CAMPO_ORDER_BY. It has
    ''' no initializer, but VB compares Nothing as equal to an empty string, so an unset value means
    ''' no ordering.
    ''' </summary>
    Public CampoOrderBy As String
    ''' <summary>
    ''' Name of a receipt column that is selected as CAMPO_GROUP_BY. Each distinct value gets its
    ''' own worksheet named after it, so the values must be distinct Excel sheet names of at most 31
    ''' characters, with none of : \ / ? * [ ].
    ''' </summary>
    Public CampoGroupBy As String
    ''' <summary>
    ''' DataTable.Select expression evaluated against dtOutput, so it may refer to CLAVE,
    ''' CAMPO_GROUP_BY, CAMPO_ORDER_BY or any merged column. An empty string keeps every row; a
    ''' malformed expression makes GrabarXLSX show the error and stop without saving.
    ''' </summary>
    Public filtro As String = ""

    ''' <summary>
    ''' When True, every sheet gets an extra TOTALES column. For each row it sums the columns that
    ''' come after the last CAMPO_LEGAJO column.
    ''' </summary>
    Public totales_fila As Boolean = False

    ''' <summary>
    ''' Template of requested columns, one row per CAMPO, processed in row order. TIPO selects the
    ''' builder in GenerarXLSX; the extra flag columns are read only for TIPO_CONCEPTO rows.
    ''' </summary>
    Public dtColumnas As DataTable
    ''' <summary>
    ''' Raised once per data row written, with the running count and the row total after filtering.
    ''' RaiseEvent runs the handlers synchronously on the thread that is doing the export.
    ''' </summary>
    Public Event Progreso(n As Integer, registros As Integer)

    ''' <summary>
    ''' Creates only the empty template schema. dtColumnas stays empty until rows are added or an
    ''' XML template is decoded.
    ''' </summary>
    Public Sub New()
        dtColumnas = New DataTable
        dtColumnas.Columns.Add("CAMPO", GetType(String))
        dtColumnas.Columns.Add("LEYENDA", GetType(String))
        dtColumnas.Columns.Add("TIPO", GetType(String))
        dtColumnas.Columns.Add("TOTALIZA", GetType(Boolean))
        dtColumnas.Columns.Add("MONTO", GetType(Boolean))
        dtColumnas.Columns.Add("IMPORTE", GetType(Boolean))
        dtColumnas.Columns.Add("PORCENTAJE", GetType(Boolean))
        dtColumnas.Columns.Add("PRECIO", GetType(Boolean))
        dtColumnas.Columns.Add("CANTIDAD", GetType(Boolean))
        dtColumnas.Columns.Add("TOTALIZA_MONTO", GetType(Boolean))
        dtColumnas.Columns.Add("TOTALIZA_IMPORTE", GetType(Boolean))
        dtColumnas.Columns.Add("TOTALIZA_PORCENTAJE", GetType(Boolean))
        dtColumnas.Columns.Add("TOTALIZA_PRECIO", GetType(Boolean))
        dtColumnas.Columns.Add("TOTALIZA_CANTIDAD", GetType(Boolean))
        ' Keying on CAMPO makes a second row with the same CAMPO throw, so a template can never
        ' request one field twice. DataTable column lookups ignore case, which is why later code
        ' can use lower-case names such as campo and tipo.
        dtColumnas.PrimaryKey = {dtColumnas.Columns("CAMPO")}
    End Sub

    ''' <summary>
    ''' Entry point. It loads the base key list, runs one builder per template row, merges their
    ''' columns into dtOutput by LEGAJO and hands everything to GrabarXLSX. anio, mes and
    ''' liquidacion select the settlement in every query; PathPlanilla is the workbook path passed
    ''' to SaveAs.
    ''' </summary>
    Public Sub GenerarXLSX(anio As Int16, mes As Int16, liquidacion As Int16, PathPlanilla As String)
        Dim dtDatosColumna As New DataTable
        Dim dtOutput As New DataTable
        Dim strSelect As String

        ' dtDatosColumna receives one descriptor row per sheet column, appended by the builders in
        ' call order. Its row order becomes the sheet's column order, and each CAMPO value must
        ' name a column of dtOutput.
        dtDatosColumna = New DataTable
        dtDatosColumna.Columns.Add("CAMPO", GetType(String))
        dtDatosColumna.Columns.Add("LEYENDA", GetType(String))
        dtDatosColumna.Columns.Add("TIPO", GetType(String))
        dtDatosColumna.Columns.Add("TOTALIZA", GetType(Boolean))
        ' The select list is built with a trailing comma and space that are trimmed afterwards.
        ' Because it always starts with LEGAJO AS CLAVE, the trim never cuts into a name. With
        ' CampoGroupBy set to X and no order field, the result is LEGAJO AS CLAVE, [X] AS
        ' CAMPO_GROUP_BY.
        strSelect = "LEGAJO AS CLAVE, "
        If CampoGroupBy <> "" Then
            strSelect &= IdentificadorSQL(CampoGroupBy) & " AS CAMPO_GROUP_BY, "
        End If
        If CampoOrderBy <> "" Then
            strSelect &= IdentificadorSQL(CampoOrderBy) & " AS CAMPO_ORDER_BY, "
        End If
        strSelect = Left(strSelect, strSelect.Length - 2)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Returns one row per receipt of the chosen settlement for the current REGISTRO_CUIT.
            ' These keys become the rows of the finished sheet, before filtro is applied.
            Dim strSelectGCP As String = "SELECT " & strSelect & " FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
            Using da As New SqlClient.SqlDataAdapter(strSelectGCP, cn)
                da.Fill(dtOutput)
                ' Keying on CLAVE lets each builder's rows be matched with Rows.Find. Setting the
                ' key fails if the settlement holds two receipts for the same LEGAJO.
                dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
            End Using
        End Using
        ' Builders run in template order. An earlier row therefore claims a column name first, and
        ' the builders' own checks skip any later duplicate of it.
        For Each drowCampo As DataRow In dtColumnas.Rows
            Dim dtNueva As DataTable = Nothing
            ' A TIPO not listed here leaves dtNueva as Nothing. No builder runs, so nothing is
            ' merged and no descriptor is added, and the column does not appear in the sheet.
            Select Case drowCampo.Item("tipo").ToString
                Case "CAMPO_LEGAJO"
                    dtNueva = DataTableCampoLegajo(drowCampo, anio, mes, liquidacion, dtDatosColumna)
                Case "MONTO_CONCEPTO"
                    dtNueva = DataTableMontoConcepto(drowCampo, anio, mes, liquidacion, dtDatosColumna)
                Case "IMPORTE_CONCEPTO"
                    dtNueva = DataTableImporteConcepto(drowCampo, anio, mes, liquidacion, dtDatosColumna)
                Case "PORCENTAJE_CONCEPTO"
                    dtNueva = DataTablePorcentajeConcepto(drowCampo, anio, mes, liquidacion, dtDatosColumna)
                Case "PRECIO_CONCEPTO"
                    dtNueva = DataTablePrecioConcepto(drowCampo, anio, mes, liquidacion, dtDatosColumna)
                Case "CANTIDAD_CONCEPTO"
                    dtNueva = DataTableCantidadConcepto(drowCampo, anio, mes, liquidacion, dtDatosColumna)
                Case "TIPO_CONCEPTO"
                    dtNueva = DataTableTipoConcepto(drowCampo, anio, mes, liquidacion, dtDatosColumna)
                Case "TOTAL_TIPO"
                    dtNueva = DataTableTotalTipo(drowCampo, anio, mes, liquidacion, dtDatosColumna)
                Case "CAMPO_CALCULADO"
                    dtNueva = DataTableCampoCalculado(drowCampo, anio, mes, liquidacion, dtDatosColumna)
            End Select
            ' The single-concept builders return Nothing when their CAMPO was already produced
            ' earlier in the run. In that case only the descriptor they appended refers to it.
            If Not IsNothing(dtNueva) Then
                ' Index 0 of every builder result is CLAVE, which dtOutput already has, so copying
                ' starts at 1. Adding a name that dtOutput already contains would throw
                ' DuplicateNameException.
                For Indice As Integer = 1 To dtNueva.Columns.Count - 1
                    dtOutput.Columns.Add(New DataColumn(dtNueva.Columns(Indice).ColumnName, dtNueva.Columns(Indice).DataType))
                Next
                For Each drowclave As DataRow In dtNueva.Rows
                    ' Rows.Find returns Nothing for a key that dtOutput lacks, and the assignment
                    ' below would then fail. Every builder takes its keys from receipts of the
                    ' same settlement, so each key is expected to be found here.
                    Dim drowOutput As DataRow = dtOutput.Rows.Find(drowclave.Item("clave"))
                    For Indice As Integer = 1 To dtNueva.Columns.Count - 1
                        drowOutput(dtNueva.Columns(Indice).ColumnName) = drowclave.Item(Indice)
                    Next
                Next
            End If
        Next
        GrabarXLSX(anio, mes, liquidacion, dtOutput, dtDatosColumna, PathPlanilla)
    End Sub

    ''' <summary>
    ''' Writes the rows of dtOutput into a new Excel workbook, using dtDatosColumna for column
    ''' order, headers and totals, then saves it to RutaArchivo. The Finally block closes the
    ''' workbook without saving again and quits Excel on every path, including the early exit on a
    ''' bad filter.
    ''' </summary>
    Public Sub GrabarXLSX(anio As Int16, mes As Int16, liquidacion As Int16, dtOutput As DataTable, dtDatosColumna As DataTable, RutaArchivo As String)
        Dim xlExcel As New Excel.Application
        Dim xlLibro As Excel.Workbook = xlExcel.Workbooks.Add()
        Dim xlSheet As Excel.Worksheet
        Try

        ' intFila counts the worksheets used so far, not rows. intFilaTitulos is the header row
        ' returned by GrabaXLSX_Titulos. intRenglon counts the rows under the headers on the
        ' current sheet, including a totals row once one is added.
        Dim intFila As Integer = 0, intFilaTitulos As Integer = 0, intRenglon As Integer = 0
        Dim strGroupBy As String = ""
        Dim bTotalizaColumnas As Boolean = False
        Dim bTotalizaFilas As Boolean = False
        Dim intRegistro As Integer = 0

        ' Sorting by CAMPO_GROUP_BY first keeps each group contiguous, which the loop below relies
        ' on. The loop opens a new sheet whenever the value changes, so an unsorted group would be
        ' spread over several sheets.
        Dim strOrder As String = ""
        If CampoGroupBy <> "" Then
            strOrder &= "CAMPO_GROUP_BY, "
        End If
        If CampoOrderBy <> "" Then
            strOrder &= "CAMPO_ORDER_BY, "
        End If
        If strOrder <> "" Then
            ' Drops the final comma and space. With both fields set, the sort becomes
            ' CAMPO_GROUP_BY, CAMPO_ORDER_BY, ascending on each.
            strOrder = Left(strOrder, strOrder.Length - 2)
        End If

        Dim drowLiquidaciones As DataRow()
        Try
            ' Select applies filtro and the sort in one call; an empty filter returns all rows.
            drowLiquidaciones = dtOutput.Select(filtro, strOrder)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Exit Sub inside the outer Try still runs its Finally, so Excel is closed even though
            ' nothing is saved.
            Exit Sub
        End Try

        ' Row count after filtering, passed to Progreso as the denominator.
        Dim intTotalRegistros As Integer = drowLiquidaciones.Count

        intFila = 1
        ' Workbooks.Add creates as many sheets as Excel is configured to start with. Further
        ' sheets are added below only when a group needs one.
        xlSheet = xlLibro.Worksheets(1)
        If drowLiquidaciones.Count > 0 Then
            If CampoGroupBy <> "" Then
                ' The first sheet takes the first group value as its name. strGroupBy remembers
                ' that value so the loop does not treat the first row as a group change.
                xlSheet.Name = drowLiquidaciones(0).Item("CAMPO_GROUP_BY").ToString
                strGroupBy = drowLiquidaciones(0).Item("CAMPO_GROUP_BY").ToString
            Else
                strGroupBy = ""
            End If
        End If
        ' Titles and headers are written even when no row passes the filter, so an empty result
        ' still yields a sheet with headers.
        GrabaXLSX_Titulos(anio, mes, liquidacion, xlSheet, dtDatosColumna, intFilaTitulos)
        If intTotalRegistros > 0 Then
            For Each drowPeriodo In drowLiquidaciones
                intRegistro = intRegistro + 1
                If CampoGroupBy <> "" Then
                    ' A change of group value finishes the current sheet (totals, then formatting)
                    ' before switching, because those steps need the group's final intRenglon.
                    If drowPeriodo.Item("CAMPO_GROUP_BY").ToString <> strGroupBy Then
                        GrabarXLSX_CalcularTotalesColumna(xlSheet, dtDatosColumna, intFilaTitulos, intRenglon, bTotalizaColumnas)
                        If totales_fila Then
                            ' Row totals run after column totals, so their range includes the
                            ' column-totals row and the corner cell holds the grand total.
                            GrabarXLSX_CalcularTotalesFila(xlSheet, dtDatosColumna, intFilaTitulos, intRenglon, bTotalizaFilas)
                        End If
                        GrabarXLSX_Formateo(xlSheet, dtOutput, dtDatosColumna, intFilaTitulos, intRenglon, bTotalizaColumnas, bTotalizaFilas)
                        intFila = intFila + 1
                        ' Existing worksheets are reused in order. A new one is inserted after the
                        ' last used sheet only when the workbook has none left.
                        If intFila > xlLibro.Worksheets.Count Then xlLibro.Worksheets.Add(After:=xlLibro.Worksheets(intFila - 1))
                        xlSheet = xlLibro.Worksheets(intFila)
                        xlSheet.Name = drowPeriodo.Item("CAMPO_GROUP_BY").ToString
                        GrabaXLSX_Titulos(anio, mes, liquidacion, xlSheet, dtDatosColumna, intFilaTitulos)
                        strGroupBy = drowPeriodo.Item("CAMPO_GROUP_BY").ToString
                        ' Reset so that the increment below places the group's first row directly
                        ' under the new header row.
                        intRenglon = 0
                    End If
                End If
                intRenglon = intRenglon + 1
                For Indice As Integer = 0 To dtDatosColumna.Rows.Count - 1
                    ' Column Indice+1 takes the dtOutput field named by descriptor Indice. For
                    ' example, with headers in row 10, the third data row of a group goes to row
                    ' 13.
                    xlSheet.Cells(intFilaTitulos + intRenglon, Indice + 1) = drowPeriodo.Item(dtDatosColumna.Rows(Indice).Item("campo").ToString)
                Next
                If sombrear_intercalado Then
                    ' Rows with an odd intRenglon are shaded, so the first, third, fifth and later
                    ' odd rows are tinted. The count restarts on each sheet.
                    If intRenglon Mod 2 <> 0 Then
                        With xlSheet.Range(xlSheet.Cells(intFilaTitulos + intRenglon, 1), xlSheet.Cells(intFilaTitulos + intRenglon, dtDatosColumna.Rows.Count)).Interior
                            .Pattern = Excel.Constants.xlSolid
                            .PatternColorIndex = Excel.Constants.xlAutomatic
                            .ThemeColor = Excel.XlThemeColor.xlThemeColorDark1
                            .TintAndShade = -0.0499893185216834
                            .PatternTintAndShade = 0
                        End With
                    End If
                End If
                RaiseEvent Progreso(intRegistro, intTotalRegistros)
            Next
            ' Finishes the last or only group the same way a group change does. It is skipped when
            ' no row passed the filter, which leaves intRenglon at 0.
            GrabarXLSX_CalcularTotalesColumna(xlSheet, dtDatosColumna, intFilaTitulos, intRenglon, bTotalizaColumnas)
            If totales_fila Then
                GrabarXLSX_CalcularTotalesFila(xlSheet, dtDatosColumna, intFilaTitulos, intRenglon, bTotalizaFilas)
            End If
        End If
        ' Formatting runs once more for the final sheet. With no data rows, renglon is 0 and only
        ' the header row is formatted.
        GrabarXLSX_Formateo(xlSheet, dtOutput, dtDatosColumna, intFilaTitulos, intRenglon, bTotalizaColumnas, bTotalizaFilas)

        Try
            ' A failed save, for example a locked file or a bad path, is reported in a message box
            ' and not raised to the caller.
            xlLibro.SaveAs(RutaArchivo)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Finally
            ' Close(False) discards unsaved changes, so when SaveAs has failed the generated
            ' workbook is lost.
            xlLibro.Close(False)     'Cerrar libro
            xlExcel.Quit()      'Cerrar Excel
            xlExcel = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Writes one SUM formula per totaling column in the row just below the data. Only if at least
    ''' one column totals does it advance renglon, so later steps treat that row as part of the
    ''' block. Example: with headers at 8 and renglon 5, the formula goes in row 14 as
    ''' =SUM(R[-5]C:R[-1]C), covering rows 9 to 13.
    ''' </summary>
    Private Sub GrabarXLSX_CalcularTotalesColumna(xlSheet As Excel.Worksheet, dtDatosColumna As DataTable, fila_titulos As Integer, ByRef renglon As Integer, ByRef totaliza_columnas As Boolean)
        totaliza_columnas = False
        For iColumna As Integer = 0 To dtDatosColumna.Rows.Count - 1
            ' Columns whose descriptor has totaliza False get no cell in the totals row;
            ' GrabarXLSX_Formateo may later put the TOTAL label in column 1.
            If dtDatosColumna.Rows(iColumna).Item("totaliza") Then
                totaliza_columnas = True
                xlSheet.Range(xlSheet.Cells(fila_titulos + renglon + 1, iColumna + 1), xlSheet.Cells(fila_titulos + renglon + 1, iColumna + 1)).FormulaR1C1 = "=SUM(R[-" & renglon & "]C:R[-1]C)"
            End If
        Next
        If totaliza_columnas Then
            renglon = renglon + 1
        End If
    End Sub

    ''' <summary>
    ''' Adds a TOTALES column just past the last descriptor column. Each row gets one SUM across the
    ''' columns that follow the last CAMPO_LEGAJO descriptor, so everything to the right of the
    ''' personal data is treated as summable.
    ''' </summary>
    Private Sub GrabarXLSX_CalcularTotalesFila(xlSheet As Excel.Worksheet, dtDatosColumna As DataTable, fila_titulos As Integer, ByRef renglon As Integer, ByRef totaliza_filas As Boolean)
        totaliza_filas = False

        ' Scans backwards for the last CAMPO_LEGAJO column. index ends at -1 when there is none,
        ' and then every column is summed.
        Dim index As Integer = dtDatosColumna.Rows.Count - 1
        While index >= 0
            If dtDatosColumna.Rows(index).Item("tipo").ToString = "CAMPO_LEGAJO" Then Exit While
            index = index - 1
        End While

        ' When the last column is itself CAMPO_LEGAJO, nothing follows it. No TOTALES column is
        ' made and totaliza_filas stays False.
        If index < dtDatosColumna.Rows.Count - 1 Then
            totaliza_filas = True

            xlSheet.Cells(fila_titulos, dtDatosColumna.Rows.Count + 1) = "TOTALES"
            ' Number of columns to the left that are summed. With 6 descriptors and the last
            ' CAMPO_LEGAJO at index 2, fila is 3 and column 7 gets =SUM(RC[-3]:RC[-1]), covering
            ' columns 4 to 6.
            Dim fila As Integer = dtDatosColumna.Rows.Count - (index + 1)
            ' The range runs from the first data row through renglon, which already includes the
            ' column-totals row when one was added.
            xlSheet.Range(xlSheet.Cells(fila_titulos + 1, dtDatosColumna.Rows.Count + 1), xlSheet.Cells(fila_titulos + renglon, dtDatosColumna.Rows.Count + 1)).FormulaR1C1 = "=SUM(RC[-" & fila & "]:RC[-1])"
        End If
    End Sub

    ''' <summary>
    ''' Writes the company block, optional titles, settlement line and column headers, and returns
    ''' the header row through fila_titulos. Rows 1 to 3 hold company data and row 4 is blank;
    ''' titles start at row 5, then come one blank row, the LIQUIDACION line and the headers. With
    ''' no titles the headers land in row 7; with all three they land in row 10.
    ''' </summary>
    Private Sub GrabaXLSX_Titulos(anio As Int16, mes As Int16, liquidacion As Int16, xlSheet As Excel.Worksheet, dtDatosColumna As DataTable, ByRef fila_titulos As Integer)
        xlSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
        xlSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
        ' The leading apostrophe makes Excel keep the value as text instead of converting it to a
        ' number.
        xlSheet.Cells(3, 1) = "'" & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
        fila_titulos = 4
        If titulo1 <> "" Then
            fila_titulos = fila_titulos + 1
            xlSheet.Cells(fila_titulos, 1) = titulo1
            xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        End If
        If titulo2 <> "" Then
            fila_titulos = fila_titulos + 1
            xlSheet.Cells(fila_titulos, 1) = titulo2
            xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        End If
        If titulo3 <> "" Then
            fila_titulos = fila_titulos + 1
            xlSheet.Cells(fila_titulos, 1) = titulo3
            xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        End If
        fila_titulos = fila_titulos + 1
        ' The first increment leaves a blank row; the second gives the row of the settlement line.
        fila_titulos = fila_titulos + 1
        ' Format pads the numbers: mes 3 and liquidacion 1 appear as 03 and 01, and anio always
        ' has four digits.
        xlSheet.Cells(fila_titulos, 1) = "LIQUIDACION: " & Format(anio, "0000") & "/" & Format(mes, "00") & " - " & Format(liquidacion, "00") & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(anio, mes, liquidacion)
        fila_titulos = fila_titulos + 1
        ' Headers follow dtDatosColumna order, the same order GrabarXLSX uses for the data cells.
        For Indice As Integer = 0 To dtDatosColumna.Rows.Count - 1
            xlSheet.Cells(fila_titulos, Indice + 1) = dtDatosColumna.Rows(Indice).Item("leyenda").ToString
        Next
    End Sub

    ''' <summary>
    ''' Applies number formats, alignment, shading, borders and page setup to the block from the
    ''' header row through fila_titulos+renglon. It must run after the totals steps have advanced
    ''' renglon. Columnas is the block width: one more than the descriptor count when a TOTALES
    ''' column exists.
    ''' </summary>
    Private Sub GrabarXLSX_Formateo(xlSheet As Excel.Worksheet, dtOutput As DataTable, dtDatosColumna As DataTable, fila_titulos As Integer, renglon As Integer, totaliza_columnas As Boolean, totaliza_filas As Boolean)
        Dim Columnas As Integer = 0
        If totaliza_filas Then
            Columnas = dtDatosColumna.Rows.Count + 1
        Else
            Columnas = dtDatosColumna.Rows.Count
        End If
        For Indice As Integer = 0 To dtDatosColumna.Rows.Count - 1
            ' The data type is taken from dtOutput as loaded from SQL Server. Decimal, float and
            ' real columns get a two-decimal thousands format starting below the header, and their
            ' header and data cells are right-aligned and wrapped.
            If dtOutput.Columns(dtDatosColumna.Rows(Indice).Item("campo").ToString).DataType = GetType(Decimal) Or dtOutput.Columns(dtDatosColumna.Rows(Indice).Item("campo").ToString).DataType = GetType(Double) Or dtOutput.Columns(dtDatosColumna.Rows(Indice).Item("campo").ToString).DataType = GetType(Single) Then
                xlSheet.Range(xlSheet.Cells(fila_titulos + 1, Indice + 1), xlSheet.Cells(fila_titulos + renglon, Indice + 1)).NumberFormat = "#,###,##0.00"
                With xlSheet.Range(xlSheet.Cells(fila_titulos, Indice + 1), xlSheet.Cells(fila_titulos + renglon, Indice + 1))
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                    .WrapText = True
                End With
            ElseIf dtOutput.Columns(dtDatosColumna.Rows(Indice).Item("campo").ToString).DataType = GetType(Integer) Then
                xlSheet.Range(xlSheet.Cells(fila_titulos, Indice + 1), xlSheet.Cells(fila_titulos + renglon, Indice + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            End If
        Next
        ' The TOTALES column is always formatted as a two-decimal amount, whatever types it sums.
        If totaliza_filas Then
            xlSheet.Range(xlSheet.Cells(fila_titulos + 1, Columnas), xlSheet.Cells(fila_titulos + renglon, Columnas)).NumberFormat = "#,###,##0.00"
            xlSheet.Range(xlSheet.Cells(fila_titulos, Columnas), xlSheet.Cells(fila_titulos + renglon, Columnas)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
        End If

        ' AutoFit covers only the header row through the last row, so long title lines above it do
        ' not widen the columns.
        xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, Columnas)).Columns.AutoFit()
        If sombrear_titulos_columna Then
            ' Header shading uses the same theme color and tint as the alternate rows and the
            ' totals row.
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, Columnas)).Interior
                .Pattern = Excel.Constants.xlSolid
                .PatternColorIndex = Excel.Constants.xlAutomatic
                .ThemeColor = Excel.XlThemeColor.xlThemeColorDark1
                .TintAndShade = -0.0499893185216834
                .PatternTintAndShade = 0
            End With
        End If
        If sombrear_totales_columna Then
            ' Shades the last row of the block. That is the totals row when column totals exist,
            ' and otherwise the last data row.
            With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, Columnas)).Interior
                .Pattern = Excel.Constants.xlSolid
                .PatternColorIndex = Excel.Constants.xlAutomatic
                .ThemeColor = Excel.XlThemeColor.xlThemeColorDark1
                .TintAndShade = -0.0499893185216834
                .PatternTintAndShade = 0
            End With
        End If
        If separar_columnas_lineas Then
            ' Vertical lines: thin inside separators plus thin left and right edges around the
            ' whole block.
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, Columnas)).Borders(Excel.XlBordersIndex.xlInsideVertical)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, Columnas)).Borders(Excel.XlBordersIndex.xlEdgeLeft)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, Columnas)).Borders(Excel.XlBordersIndex.xlEdgeRight)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
        End If
        If separar_filas_lineas Then
            ' Hairline separators between every pair of rows, from the headers down to the last
            ' row.
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, Columnas)).Borders(Excel.XlBordersIndex.xlInsideHorizontal)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlHairline
            End With
        End If
        ' The header row always gets top and bottom borders and top alignment, whatever the
        ' separator options, so wrapped headers line up at the top.
        With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, Columnas))
            .VerticalAlignment = Excel.XlVAlign.xlVAlignTop
            With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
        End With
        ' A totals row is framed above and below. Without totals, only a bottom edge closes the
        ' block.
        If totaliza_columnas Then
            With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, Columnas)).Borders(Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, Columnas)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
        Else
            With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, Columnas)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
        End If
        'orientación y tamaño de papel
        With xlSheet.PageSetup
            ' Rows 1 through the header row repeat on every printed page, so company data, titles
            ' and headers appear on each page.
            .PrintTitleRows = "$1:$" & fila_titulos
            If orientacion = 0 Then
                .Orientation = Excel.XlPageOrientation.xlPortrait
            Else
                .Orientation = Excel.XlPageOrientation.xlLandscape
            End If
            ' Values 0, 1 and 2 follow the list noted at tamano_papel; any other value leaves the
            ' paper size unchanged.
            Select Case tamano_papel
                Case 0
                    ' Setting the paper size can raise an error when the active printer does not
                    ' offer that size. Only the legal size is wrapped, and its error is ignored,
                    ' which leaves the previous size in place.
                    Try
                        .PaperSize = Excel.XlPaperSize.xlPaperLegal
                    Catch ex As Exception

                    End Try
                Case 1
                    .PaperSize = Excel.XlPaperSize.xlPaperA4
                Case 2
                    .PaperSize = Excel.XlPaperSize.xlPaperExecutive
            End Select
            ' Zoom must be False for FitToPagesWide and FitToPagesTall to take effect; otherwise
            ' the zoom percentage is used.
            If tipo_ajuste = 0 Then
                .Zoom = ajustar_porcentaje
            Else
                .Zoom = False
                .FitToPagesWide = ajustar_ancho
                .FitToPagesTall = ajustar_largo
            End If
        End With

        If totaliza_columnas Then
            ' The TOTAL label goes into column 1 of the totals row only when that column has no
            ' SUM formula, so it never overwrites a total.
            If Not CBool(dtDatosColumna.Rows(0).Item("totaliza")) Then
                xlSheet.Cells(fila_titulos + renglon, 1) = "TOTAL"
            End If
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    'Procesos de obtención de datos en DataTable para luego acumularlos en la planilla que se busca exportar a XLSX
    '-----------------------------------------------------------------------------------------------------------------------

    Private Function DataTableCampoLegajo(drowCampo As DataRow, anio As Int16, mes As Int16, liquidacion As Int16, dtDatosColumna As DataTable) As DataTable
        ' Returns CLAVE plus one receipt or employee field named by CAMPO. Only legajos of the
        ' settlement that also have a SJ_TABLA_LEGAJOS row are included.
        Dim dtOutput As New DataTable
        Dim strSQL As String
        Dim strSQLCampos As String = ""

        ' The subquery exposes every receipt column plus lookups. Sex, civil-status and condition
        ' descriptions come by LEFT JOIN, so missing codes give NULL; the INNER JOIN on
        ' SJ_TABLA_LEGAJOS drops receipts without an employee record. EDAD is the age at
        ' FECHA_HASTA: DATEDIFF(YEAR) counts year boundaries, so when the end's month-day key is
        ' below the birth month-day it is reduced by one, e.g. 40 becomes 39. A NULL birth date
        ' gives -1.
        strSQL = "SELECT SJ_LIQUIDACIONES_RECIBOS.*, SJ_TIPOS_SEXO.DESCRIPCION AS SEXO, SJ_TABLA_LEGAJOS.FECHA_NACIMIENTO, SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS ESTADO_CIVIL, SJ_TABLA_LEGAJOS.NACIONALIDAD, SJ_TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_CONDICION, CASE WHEN NOT SJ_TABLA_LEGAJOS.FECHA_NACIMIENTO IS NULL THEN (CASE WHEN RIGHT('00' + LTRIM(STR(MONTH(SJ_LIQUIDACIONES.FECHA_HASTA))),2) + RIGHT('00' + LTRIM(STR(DAY(SJ_LIQUIDACIONES.FECHA_HASTA))),2) >= RIGHT('00' + LTRIM(STR(MONTH(SJ_TABLA_LEGAJOS.FECHA_NACIMIENTO))),2) + RIGHT('00' + LTRIM(STR(DAY(SJ_TABLA_LEGAJOS.FECHA_NACIMIENTO))),2) THEN DATEDIFF(YEAR,SJ_TABLA_LEGAJOS.FECHA_NACIMIENTO, SJ_LIQUIDACIONES.FECHA_HASTA) ELSE DATEDIFF(YEAR,SJ_TABLA_LEGAJOS.FECHA_NACIMIENTO, SJ_LIQUIDACIONES.FECHA_HASTA) -1 END) ELSE -1 END AS EDAD FROM SJ_LIQUIDACIONES_RECIBOS" & " INNER JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION" & " INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO" & " LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_SEXO" & " LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_ESTADO_CIVIL" & " LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_CONDICION" & " WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & anio & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & mes & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = " & liquidacion
        ' The outer query picks CLAVE and the requested column by bracketed name, so CAMPO must be
        ' a receipt column or one of the aliases above. The result column keeps that name, which
        ' matches the descriptor's CAMPO.
        strSQLCampos = "SELECT LEGAJO AS CLAVE, " & IdentificadorSQL(drowCampo.Item("campo").ToString) & " FROM (" & strSQL & ") AS SUB_CONSULTA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using da As New SqlClient.SqlDataAdapter(strSQLCampos, cn)
                da.Fill(dtOutput)
                ' Setting the key fails if the joins return two rows for one LEGAJO.
                dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
            End Using
        End Using
        ' There is no duplicate check here; the template's CAMPO key already keeps a field from
        ' being requested twice as CAMPO_LEGAJO.
        Dim drowDatosColumna As DataRow = dtDatosColumna.NewRow
        drowDatosColumna.Item("campo") = drowCampo.Item("campo")
        drowDatosColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatosColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatosColumna)
        Return dtOutput
    End Function

    ''' <summary>
    ''' Returns, for each LEGAJO of the settlement, the sum of MONTO over the concept lines of one
    ''' TIPO, chosen by the CAMPO name.
    ''' </summary>
    Private Function DataTableTotalTipo(drowCampo As DataRow, anio As Int16, mes As Int16, liquidacion As Int16, dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As New DataTable
        Dim dtResultado As New DataTable
        Dim strSQLCampos As String = ""
        Dim strSelectConcepto As String = ""
        ' CAMPO must be one of these nine names. Each maps to one TIPO from 1 to 9, and its alias
        ' equals the CAMPO, so the result column matches the descriptor. TOTAL_DESCUENTO negates
        ' MONTO, so discounts show as negative amounts.
        Select Case drowCampo.Item("campo").ToString
            Case "TOTAL_REMUNERATIVO"
                strSelectConcepto = "SUM(CASE WHEN TIPO = 1 THEN MONTO ELSE 0 END) AS TOTAL_REMUNERATIVO"
            Case "TOTAL_DESCUENTO"
                strSelectConcepto = "SUM(CASE WHEN TIPO = 2 THEN -MONTO ELSE 0 END) AS TOTAL_DESCUENTO"
            Case "TOTAL_SAC"
                strSelectConcepto = "SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) AS TOTAL_SAC"
            Case "TOTAL_NO_REMUNERATIVO"
                strSelectConcepto = "SUM(CASE WHEN TIPO = 4 THEN MONTO ELSE 0 END) AS TOTAL_NO_REMUNERATIVO"
            Case "TOTAL_REDONDEO"
                strSelectConcepto = "SUM(CASE WHEN TIPO = 5 THEN MONTO ELSE 0 END) AS TOTAL_REDONDEO"
            Case "TOTAL_ASIGNACION_FAMILIAR"
                strSelectConcepto = "SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) AS TOTAL_ASIGNACION_FAMILIAR"
            Case "TOTAL_RETENCION"
                strSelectConcepto = "SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) AS TOTAL_RETENCION"
            Case "TOTAL_CONTRIBUCION"
                strSelectConcepto = "SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) AS TOTAL_CONTRIBUCION"
            Case "TOTAL_PROVISION_SAC"
                strSelectConcepto = "SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) AS TOTAL_PROVISION_SAC"
        End Select

        Dim drowDatosColumna As DataRow = dtDatosColumna.NewRow
        drowDatosColumna.Item("campo") = drowCampo.Item("campo")
        drowDatosColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatosColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatosColumna)

        ' Concept lines are joined to their receipt and grouped per LEGAJO; legajos with no lines
        ' are missing here and are filled with 0 below. Example: TIPO 1 lines worth 100 and 50 and
        ' a TIPO 2 line worth 20 give TOTAL_REMUNERATIVO 150, or TOTAL_DESCUENTO -20.
        strSQLCampos = "SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO AS CLAVE, " & strSelectConcepto & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO" & " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion & " GROUP BY SJ_LIQUIDACIONES_RECIBOS.LEGAJO"
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The settlement's full key list is loaded first, so the result has exactly the
            ' receipts that GenerarXLSX loaded.
            Dim strSelectGCP As String = "SELECT LEGAJO AS CLAVE FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
            Using da As New SqlClient.SqlDataAdapter(strSelectGCP, cn)
                da.Fill(dtResultado)
                dtResultado.PrimaryKey = {dtResultado.Columns("clave")}
            End Using
            Using da As New SqlClient.SqlDataAdapter(strSQLCampos, cn)
                da.Fill(dtOutput)
                dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
            End Using
        End Using
        ' Column 1 of the grouped result is the single total. Its name and type are copied so the
        ' values can be assigned without conversion.
        dtResultado.Columns.Add(New DataColumn(dtOutput.Columns(1).ColumnName, dtOutput.Columns(1).DataType))
        For Each drowclave As DataRow In dtResultado.Rows
            Dim drowOutput As DataRow = dtOutput.Rows.Find(drowclave.Item("clave"))
            If Not IsNothing(drowOutput) Then
                drowclave(1) = drowOutput(1)
            Else
                ' Legajos without concept lines get 0 rather than DBNull, so SUM formulas and
                ' alignment see a number.
                drowclave(1) = 0
            End If
        Next
        Return dtResultado
    End Function

    ''' <summary>
    ''' Computes BRUTO, NETO or COMPROMISO per LEGAJO from the nine per-TIPO totals, then pads
    ''' missing legajos with 0 the same way as DataTableTotalTipo.
    ''' </summary>
    Private Function DataTableCampoCalculado(drowCampo As DataRow, anio As Int16, mes As Int16, liquidacion As Int16, dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As New DataTable
        Dim dtResultado As New DataTable
        Dim strSelectCalculado As String = ""
        Dim strSQLCampos As String = ""
        ' Here TOTAL_DESCUENTO is a positive sum that the formulas below subtract, unlike
        ' DataTableTotalTipo, which negates it for display.
        strSQLCampos &= "SUM(CASE WHEN TIPO = 1 THEN MONTO ELSE 0 END) AS TOTAL_REMUNERATIVO, "
        strSQLCampos &= "SUM(CASE WHEN TIPO = 2 THEN MONTO ELSE 0 END) AS TOTAL_DESCUENTO, "
        strSQLCampos &= "SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) AS TOTAL_SAC, "
        strSQLCampos &= "SUM(CASE WHEN TIPO = 4 THEN MONTO ELSE 0 END) AS TOTAL_NO_REMUNERATIVO, "
        strSQLCampos &= "SUM(CASE WHEN TIPO = 5 THEN MONTO ELSE 0 END) AS TOTAL_REDONDEO, "
        strSQLCampos &= "SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) AS TOTAL_ASIGNACION_FAMILIAR, "
        strSQLCampos &= "SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) AS TOTAL_RETENCION, "
        strSQLCampos &= "SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) AS TOTAL_CONTRIBUCION, "
        strSQLCampos &= "SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) AS TOTAL_PROVISION_SAC "
        ' strSQLCampos now becomes the full grouped query, one row per LEGAJO holding every total
        ' column. It is used as a subquery so the formulas can refer to those aliases.
        strSQLCampos = "SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " & strSQLCampos & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO" & " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion & " GROUP BY SJ_LIQUIDACIONES_RECIBOS.LEGAJO"
        ' CAMPO must be one of these three names. Example: remunerative 1000, discounts 100,
        ' retention 50 and everything else 0 give BRUTO 900 and NETO 850. COMPROMISO adds
        ' contributions and SAC provision to BRUTO instead of subtracting retention.
        Select Case drowCampo.Item("campo").ToString
            Case "BRUTO"
                strSelectCalculado = "TOTAL_REMUNERATIVO - TOTAL_DESCUENTO + TOTAL_SAC + TOTAL_NO_REMUNERATIVO + TOTAL_REDONDEO + TOTAL_ASIGNACION_FAMILIAR AS BRUTO"
            Case "NETO"
                strSelectCalculado = "TOTAL_REMUNERATIVO - TOTAL_DESCUENTO + TOTAL_SAC + TOTAL_NO_REMUNERATIVO + TOTAL_REDONDEO + TOTAL_ASIGNACION_FAMILIAR - TOTAL_RETENCION AS NETO"
            Case "COMPROMISO"
                strSelectCalculado = "TOTAL_REMUNERATIVO - TOTAL_DESCUENTO + TOTAL_SAC + TOTAL_NO_REMUNERATIVO + TOTAL_REDONDEO + TOTAL_ASIGNACION_FAMILIAR + TOTAL_CONTRIBUCION + TOTAL_PROVISION_SAC AS COMPROMISO"
        End Select

        Dim drowDatosColumna As DataRow = dtDatosColumna.NewRow
        drowDatosColumna.Item("campo") = drowCampo.Item("campo")
        drowDatosColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatosColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatosColumna)

        ' Each formula's alias equals CAMPO, so the result column name matches the descriptor.
        Dim strSQL As String = "SELECT LEGAJO AS CLAVE, " & strSelectCalculado & " FROM (" & strSQLCampos & ") AS SUB_CONSULTA"
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim strSelectGCP As String = "SELECT LEGAJO AS CLAVE FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
            Using da As New SqlClient.SqlDataAdapter(strSelectGCP, cn)
                da.Fill(dtResultado)
                dtResultado.PrimaryKey = {dtResultado.Columns("clave")}
            End Using
            Using da As New SqlClient.SqlDataAdapter(strSQL, cn)
                da.Fill(dtOutput)
                dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
            End Using
        End Using
        dtResultado.Columns.Add(New DataColumn(dtOutput.Columns(1).ColumnName, dtOutput.Columns(1).DataType))
        For Each drowclave As DataRow In dtResultado.Rows
            Dim drowOutput As DataRow = dtOutput.Rows.Find(drowclave.Item("clave"))
            If Not IsNothing(drowOutput) Then
                drowclave(1) = drowOutput(1)
            Else
                drowclave(1) = 0
            End If
        Next
        Return dtResultado
    End Function

    ''' <summary>
    ''' Returns the MONTO of one concept code per LEGAJO. It returns Nothing when a column with this
    ''' CAMPO was already produced earlier in the run, for example by a TIPO_CONCEPTO row, and then
    ''' only a descriptor is added.
    ''' </summary>
    Private Function DataTableMontoConcepto(drowCampo As DataRow, anio As Int16, mes As Int16, liquidacion As Int16, dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = Nothing
        Dim strSQLCampos As String = ""
        ' Duplicate check against the descriptors added so far in this run; the filter text places
        ' CAMPO between single quotes.
        If dtDatosColumna.Select("CAMPO = '" & drowCampo.Item("campo").ToString & "'").Count = 0 Then
            dtOutput = New DataTable
            Dim dtMonto As New DataTable
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Dim strSelect As String = "SELECT LEGAJO AS CLAVE FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
                Using da As New SqlClient.SqlDataAdapter(strSelect, cn)
                    da.Fill(dtOutput)
                    dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
                End Using
                ' CAMPO is MONTO_ followed by the concept code, and Mid from position 7 skips the
                ' six prefix characters. So MONTO_45 reads code 45 and names the column MONTO_45.
                ' A non-numeric suffix makes Integer.Parse throw, and MONTO is taken without any
                ' sign change.
                strSQLCampos = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AS CLAVE, MONTO AS " & IdentificadorSQL("MONTO_" & Mid(drowCampo.Item("campo").ToString, 7)) & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" & " INNER JOIN SJ_LIQUIDACIONES_RECIBOS" & " ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = " & Integer.Parse(Mid(drowCampo.Item("campo").ToString, 7))
                Using da As New SqlClient.SqlDataAdapter(strSQLCampos, cn)
                    da.Fill(dtMonto)
                    ' Setting the key fails if one LEGAJO has two lines with this code.
                    dtMonto.PrimaryKey = {dtMonto.Columns("clave")}
                End Using
            End Using
            dtOutput.Columns.Add(New DataColumn(dtMonto.Columns(1).ColumnName, dtMonto.Columns(1).DataType))
            For Each drowclave As DataRow In dtOutput.Rows
                Dim drowOutput As DataRow = dtMonto.Rows.Find(drowclave.Item("clave"))
                If Not IsNothing(drowOutput) Then
                    drowclave(1) = drowOutput(1)
                Else
                    ' Legajos without this concept show 0, keeping the column numeric.
                    drowclave(1) = 0
                End If
            Next
        End If
        ' The descriptor is appended whether or not data was loaded. A duplicate CAMPO therefore
        ' shows the existing dtOutput column again at this position.
        Dim drowDatosColumna As DataRow = dtDatosColumna.NewRow
        drowDatosColumna.Item("campo") = drowCampo.Item("campo")
        drowDatosColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatosColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatosColumna)
        Return dtOutput
    End Function

    ''' <summary>
    ''' Follows the same pattern as DataTableMontoConcepto for the IMPORTE of one code, including
    ''' returning Nothing when the CAMPO already exists.
    ''' </summary>
    Private Function DataTableImporteConcepto(drowCampo As DataRow, anio As Int16, mes As Int16, liquidacion As Int16, dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = Nothing
        Dim strSQLCampos As String = ""
        If dtDatosColumna.Select("CAMPO = '" & drowCampo.Item("campo").ToString & "'").Count = 0 Then
            dtOutput = New DataTable
            Dim dtConcepto As New DataTable
            ' Mid from position 9 skips the eight characters of IMPORTE_, so IMPORTE_45 reads code
            ' 45. IMPORTE is multiplied by -1 on TIPO 2 lines, so discount amounts come out
            ' negative.
            strSQLCampos = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AS CLAVE, IMPORTE * (CASE WHEN TIPO <> 2 THEN 1 ELSE -1 END) AS " & IdentificadorSQL("IMPORTE_" & Mid(drowCampo.Item("campo").ToString, 9)) & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" & " INNER JOIN SJ_LIQUIDACIONES_RECIBOS" & " ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = " & Integer.Parse(Mid(drowCampo.Item("campo").ToString, 9))
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, cn)
                    da.Fill(dtOutput)
                    dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
                End Using
                Using da As New SqlClient.SqlDataAdapter(strSQLCampos, cn)
                    da.Fill(dtConcepto)
                    ' Setting the key fails if one LEGAJO has two lines with this code.
                    dtConcepto.PrimaryKey = {dtConcepto.Columns("clave")}
                End Using
                dtOutput.Columns.Add(New DataColumn(dtConcepto.Columns(1).ColumnName, dtConcepto.Columns(1).DataType))
            End Using
            For Each drowclave As DataRow In dtOutput.Rows
                Dim drowOutput As DataRow = dtConcepto.Rows.Find(drowclave.Item("clave"))
                If Not IsNothing(drowOutput) Then
                    drowclave(1) = drowOutput(1)
                Else
                    drowclave(1) = 0
                End If
            Next
        End If
        ' Appended even when the CAMPO was a duplicate, as in the other single-concept builders.
        Dim drowDatosColumna As DataRow = dtDatosColumna.NewRow
        drowDatosColumna.Item("campo") = drowCampo.Item("campo")
        drowDatosColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatosColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatosColumna)
        Return dtOutput
    End Function

    ''' <summary>
    ''' Returns the PORCENTAJE of one code per LEGAJO, with the same duplicate rule and zero default
    ''' as the other single-concept builders.
    ''' </summary>
    Private Function DataTablePorcentajeConcepto(drowCampo As DataRow, anio As Int16, mes As Int16, liquidacion As Int16, dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = Nothing
        If dtDatosColumna.Select("CAMPO = '" & drowCampo.Item("campo").ToString & "'").Count = 0 Then
            dtOutput = New DataTable
            Dim dtPorcentaje As New DataTable
            ' Mid from position 12 skips the eleven characters of PORCENTAJE_, so PORCENTAJE_45
            ' reads code 45; the value gets no sign change.
            Dim strSQLCampos As String = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AS CLAVE, PORCENTAJE AS " & IdentificadorSQL("PORCENTAJE_" & Mid(drowCampo.Item("campo").ToString, 12)) & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" & " INNER JOIN SJ_LIQUIDACIONES_RECIBOS" & " ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = " & Integer.Parse(Mid(drowCampo.Item("campo").ToString, 12))
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, cn)
                    da.Fill(dtOutput)
                    dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
                End Using
                Using da As New SqlClient.SqlDataAdapter(strSQLCampos, cn)
                    da.Fill(dtPorcentaje)
                    ' Setting the key fails if one LEGAJO has two lines with this code.
                    dtPorcentaje.PrimaryKey = {dtPorcentaje.Columns("clave")}
                End Using
            End Using
            dtOutput.Columns.Add(New DataColumn(dtPorcentaje.Columns(1).ColumnName, dtPorcentaje.Columns(1).DataType))
            For Each drowclave As DataRow In dtOutput.Rows
                Dim drowOutput As DataRow = dtPorcentaje.Rows.Find(drowclave.Item("clave"))
                If Not IsNothing(drowOutput) Then
                    drowclave(1) = drowOutput(1)
                Else
                    drowclave(1) = 0
                End If
            Next
        End If
        Dim drowDatosColumna As DataRow = dtDatosColumna.NewRow
        drowDatosColumna.Item("campo") = drowCampo.Item("campo")
        drowDatosColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatosColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatosColumna)
        Return dtOutput
    End Function

    ''' <summary>
    ''' Returns the PRECIO of one code per LEGAJO, with the same duplicate rule and zero default as
    ''' the other single-concept builders.
    ''' </summary>
    Private Function DataTablePrecioConcepto(drowCampo As DataRow, anio As Int16, mes As Int16, liquidacion As Int16, dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = Nothing
        Dim strSQLCampos As String = ""
        If dtDatosColumna.Select("CAMPO = '" & drowCampo.Item("campo").ToString & "'").Count = 0 Then
            dtOutput = New DataTable
            Dim dtPrecio As New DataTable
            ' Mid from position 8 skips the seven characters of PRECIO_, so PRECIO_45 reads code
            ' 45; the raw value is used with no sign change.
            strSQLCampos = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AS CLAVE, PRECIO AS " & IdentificadorSQL("PRECIO_" & Mid(drowCampo.Item("campo").ToString, 8)) & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" & " INNER JOIN SJ_LIQUIDACIONES_RECIBOS" & " ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = " & Integer.Parse(Mid(drowCampo.Item("campo").ToString, 8))
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, cn)
                    da.Fill(dtOutput)
                    dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
                End Using
                Using da As New SqlClient.SqlDataAdapter(strSQLCampos, cn)
                    da.Fill(dtPrecio)
                    dtPrecio.PrimaryKey = {dtPrecio.Columns("clave")}
                End Using
            End Using
            dtOutput.Columns.Add(New DataColumn(dtPrecio.Columns(1).ColumnName, dtPrecio.Columns(1).DataType))
            For Each drowclave As DataRow In dtOutput.Rows
                Dim drowOutput As DataRow = dtPrecio.Rows.Find(drowclave.Item("clave"))
                If Not IsNothing(drowOutput) Then
                    drowclave(1) = drowOutput(1)
                Else
                    drowclave(1) = 0
                End If
            Next
        End If
        Dim drowDatosColumna As DataRow = dtDatosColumna.NewRow
        drowDatosColumna.Item("campo") = drowCampo.Item("campo")
        drowDatosColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatosColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatosColumna)
        Return dtOutput
    End Function

    ''' <summary>
    ''' Returns the CANTIDAD of one code per LEGAJO, with the same duplicate rule and zero default
    ''' as the other single-concept builders.
    ''' </summary>
    Private Function DataTableCantidadConcepto(drowCampo As DataRow, anio As Int16, mes As Int16, liquidacion As Int16, dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = Nothing
        Dim strSQLCampos As String = ""
        If dtDatosColumna.Select("CAMPO = '" & drowCampo.Item("campo").ToString & "'").Count = 0 Then
            dtOutput = New DataTable
            Dim dtCantidad As New DataTable
            ' Mid from position 10 skips the nine characters of CANTIDAD_, so CANTIDAD_45 reads
            ' code 45; the raw value is used with no sign change.
            strSQLCampos = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AS CLAVE, CANTIDAD AS " & IdentificadorSQL("CANTIDAD_" & Mid(drowCampo.Item("campo").ToString, 10)) & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" & " INNER JOIN SJ_LIQUIDACIONES_RECIBOS" & " ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = " & Integer.Parse(Mid(drowCampo.Item("campo").ToString, 10))
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, cn)
                    da.Fill(dtOutput)
                    dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
                End Using
                Using da As New SqlClient.SqlDataAdapter(strSQLCampos, cn)
                    da.Fill(dtCantidad)
                    dtCantidad.PrimaryKey = {dtCantidad.Columns("clave")}
                End Using
            End Using
            dtOutput.Columns.Add(New DataColumn(dtCantidad.Columns(1).ColumnName, dtCantidad.Columns(1).DataType))
            For Each drowclave As DataRow In dtOutput.Rows
                Dim drowOutput As DataRow = dtCantidad.Rows.Find(drowclave.Item("clave"))
                If Not IsNothing(drowOutput) Then
                    drowclave(1) = drowOutput(1)
                Else
                    drowclave(1) = 0
                End If
            Next
        End If
        Dim drowDatosColumna As DataRow = dtDatosColumna.NewRow
        drowDatosColumna.Item("campo") = drowCampo.Item("campo")
        drowDatosColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatosColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatosColumna)
        Return dtOutput
    End Function

    ''' <summary>
    ''' Expands one template row into several columns. For every concept code of the chosen TIPO in
    ''' the settlement, it adds one column per selected value, named value_code, e.g. MONTO_45 and
    ''' CANTIDAD_45. Unlike the single-concept builders, it always returns a table whose column 0 is
    ''' CLAVE.
    ''' </summary>
    Private Function DataTableTipoConcepto(drowCampo As DataRow, anio As Int16, mes As Int16, liquidacion As Int16, dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As New DataTable
        Dim strSelectConcepto As String = ""
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim strSelect As String = "SELECT LEGAJO AS CLAVE FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
            Using da As New SqlClient.SqlDataAdapter(strSelect, cn)
                da.Fill(dtOutput)
                dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
            End Using
        End Using
        ' The flags come from the template row and must not be null, which DecodificarXML ensures
        ' for TIPO_CONCEPTO rows. Only MONTO gets the sign flip on TIPO 2 here; IMPORTE is taken
        ' as stored, unlike DataTableImporteConcepto.
        If drowCampo.Item("monto") Then strSelectConcepto &= "MONTO * (CASE WHEN TIPO <> 2 THEN 1 ELSE -1 END) AS MONTO, "
        If drowCampo.Item("importe") Then strSelectConcepto &= "IMPORTE, "
        If drowCampo.Item("porcentaje") Then strSelectConcepto &= "PORCENTAJE, "
        If drowCampo.Item("precio") Then strSelectConcepto &= "PRECIO, "
        If drowCampo.Item("cantidad") Then strSelectConcepto &= "CANTIDAD, "
        ' At least one flag must be True. With none, the list is empty, Left receives a length of
        ' -2 and throws.
        strSelectConcepto = Left(strSelectConcepto, strSelectConcepto.Length - 2)
        Dim dtTodosCodigos As New DataTable
        ' Each case lists the distinct codes of one TIPO, 1 to 11, in ascending order. An unknown
        ' CAMPO leaves dtTodosCodigos empty, so only CLAVE is returned and no descriptors are
        ' added.
        Select Case drowCampo.Item("campo").ToString
            Case "TIPO_REMUNERATIVO"
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND TIPO = 1 GROUP BY CODIGO ORDER BY CODIGO", cn)
                        da.Fill(dtTodosCodigos)
                    End Using
                End Using
            Case "TIPO_DESCUENTO"
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND TIPO = 2 GROUP BY CODIGO ORDER BY CODIGO", cn)
                        da.Fill(dtTodosCodigos)
                    End Using
                End Using
            Case "TIPO_SAC"
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND TIPO = 3 GROUP BY CODIGO ORDER BY CODIGO", cn)
                        da.Fill(dtTodosCodigos)
                    End Using
                End Using
            Case "TIPO_NO_REMUNERATIVO"
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND TIPO = 4 GROUP BY CODIGO ORDER BY CODIGO", cn)
                        da.Fill(dtTodosCodigos)
                    End Using
                End Using
            Case "TIPO_REDONDEO"
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND TIPO = 5 GROUP BY CODIGO ORDER BY CODIGO", cn)
                        da.Fill(dtTodosCodigos)
                    End Using
                End Using
            Case "TIPO_ASIGNACION_FAMILIAR"
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND TIPO = 6 GROUP BY CODIGO ORDER BY CODIGO", cn)
                        da.Fill(dtTodosCodigos)
                    End Using
                End Using
            Case "TIPO_RETENCION"
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND TIPO = 7 GROUP BY CODIGO ORDER BY CODIGO", cn)
                        da.Fill(dtTodosCodigos)
                    End Using
                End Using
            Case "TIPO_CONTRIBUCION"
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND TIPO = 8 GROUP BY CODIGO ORDER BY CODIGO", cn)
                        da.Fill(dtTodosCodigos)
                    End Using
                End Using
            Case "TIPO_PROVISION_SAC"
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND TIPO = 9 GROUP BY CODIGO ORDER BY CODIGO", cn)
                        da.Fill(dtTodosCodigos)
                    End Using
                End Using
            Case "TIPO_NETO"
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND TIPO = 10 GROUP BY CODIGO ORDER BY CODIGO", cn)
                        da.Fill(dtTodosCodigos)
                    End Using
                End Using
            Case "TIPO_OTRO"
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND TIPO = 11 GROUP BY CODIGO ORDER BY CODIGO", cn)
                        da.Fill(dtTodosCodigos)
                    End Using
                End Using
        End Select
        ' Codes are handled in ascending order, each with its own query. Within a code, values
        ' follow the fixed order MONTO, IMPORTE, PORCENTAJE, PRECIO, CANTIDAD, which becomes the
        ' resulting column order.
        For Each drowCodigo As DataRow In dtTodosCodigos.Rows
            Dim strSelect As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO AS CLAVE, " & strSelectConcepto & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" & " INNER JOIN SJ_LIQUIDACIONES_RECIBOS" & " ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion & " AND CODIGO = " & drowCodigo.Item("codigo").ToString
            Dim dtUnColumna As New DataTable
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using da As New SqlClient.SqlDataAdapter(strSelect, cn)
                    da.Fill(dtUnColumna)
                    ' Setting the key fails if one LEGAJO has two lines with this code.
                    dtUnColumna.PrimaryKey = {dtUnColumna.Columns("clave")}
                End Using
            End Using
            For Indice As Integer = 1 To dtUnColumna.Columns.Count - 1
                ' A name already produced earlier in this run, such as MONTO_45 from a
                ' MONTO_CONCEPTO row, is not added again. This keeps GenerarXLSX from adding a
                ' duplicate column to dtOutput.
                If dtDatosColumna.Select("CAMPO='" & dtUnColumna.Columns(Indice).ColumnName & "_" & drowCodigo.Item("codigo").ToString & "'").Count = 0 Then
                    dtOutput.Columns.Add(New DataColumn(dtUnColumna.Columns(Indice).ColumnName & "_" & drowCodigo.Item("codigo").ToString, dtUnColumna.Columns(Indice).DataType))
                End If
            Next
            ' Each LEGAJO takes its values for this code; legajos without the code get 0 in every
            ' value column.
            For Each drowclave As DataRow In dtOutput.Rows
                Dim drowOutput As DataRow = dtUnColumna.Rows.Find(drowclave.Item("clave"))
                If Not IsNothing(drowOutput) Then
                    For Indice As Integer = 1 To dtUnColumna.Columns.Count - 1
                        ' The Contains test skips the values whose column was suppressed above.
                        If dtOutput.Columns.Contains(dtUnColumna.Columns(Indice).ColumnName & "_" & drowCodigo.Item("codigo").ToString) Then
                            drowclave(dtUnColumna.Columns(Indice).ColumnName & "_" & drowCodigo.Item("codigo").ToString) = drowOutput(Indice)
                        End If
                    Next
                Else
                    For Indice As Integer = 1 To dtUnColumna.Columns.Count - 1
                        If dtOutput.Columns.Contains(dtUnColumna.Columns(Indice).ColumnName & "_" & drowCodigo.Item("codigo").ToString) Then
                            drowclave(dtUnColumna.Columns(Indice).ColumnName & "_" & drowCodigo.Item("codigo").ToString) = 0
                        End If
                    Next
                End If
            Next
            ' A descriptor is appended for every value column, including suppressed ones. Those
            ' fields therefore appear again at this position, reading the column that already
            ' exists.
            For Indice As Integer = 1 To dtUnColumna.Columns.Count - 1
                Dim drowDatosColumna As DataRow = dtDatosColumna.NewRow
                drowDatosColumna.Item("campo") = dtUnColumna.Columns(Indice).ColumnName & "_" & drowCodigo.Item("codigo").ToString
                ' The header text is the code, the concept description and the value name in
                ' brackets, e.g. 45 - description - [MONTO].
                drowDatosColumna.Item("leyenda") = drowCodigo.Item("codigo").ToString & " - " & oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(drowCodigo.Item("codigo"))) & " - [" & dtUnColumna.Columns(Indice).ColumnName & "]"
                ' Totaling comes from the per-value TOTALIZA_ flags of the template row, not from
                ' its TOTALIZA column.
                Select Case dtUnColumna.Columns(Indice).ColumnName
                    Case "MONTO"
                        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza_monto")
                    Case "IMPORTE"
                        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza_importe")
                    Case "PORCENTAJE"
                        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza_porcentaje")
                    Case "PRECIO"
                        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza_precio")
                    Case "CANTIDAD"
                        drowDatosColumna.Item("totaliza") = drowCampo.Item("totaliza_cantidad")
                End Select
                dtDatosColumna.Rows.Add(drowDatosColumna)
            Next
        Next
        Return dtOutput
    End Function

    '-----------------------------------------------------------------------------------------------------------------------
    'Fin de procesos de obtención de datos para exportar a XLSX
    '-----------------------------------------------------------------------------------------------------------------------

    Private Shared Function IdentificadorSQL(nombre As String) As String
        ' Wraps a name in square brackets and doubles every closing bracket, so SQL Server reads
        ' it as one identifier: A]B becomes [A]]B].
        Return "[" & nombre.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Reads a template file and decodes it into the fields and dtColumnas. A malformed document
    ''' makes Load throw before any field changes.
    ''' </summary>
    Public Sub LoadArchivoXML(pPath As String)
        Dim doc As New XmlDocument

        doc.Load(pPath)
        DecodificarXML(doc)
    End Sub

    ''' <summary>
    ''' Same as LoadArchivoXML, but parses the template from a string.
    ''' </summary>
    Public Sub LoadCadenaXML(CadenaXML As String)
        Dim doc As New XmlDocument

        doc.LoadXml(CadenaXML)
        DecodificarXML(doc)
    End Sub

    ''' <summary>
    ''' Reads the template by child position, not by element name, so the order must be exactly the
    ''' one CodigoXML writes. A comment or an extra element would shift every later index.
    ''' </summary>
    Private Sub DecodificarXML(DocX As XmlDocument)
        Dim nodoColumnas As XmlNode
        Dim Indice As Integer
        Dim drowColumna As DataRow
        Dim nodoPlantilla As XmlNode
        Dim Version As String


        ' Previous template rows are discarded first; all the scalar fields are overwritten below.
        dtColumnas.Rows.Clear()
        nodoPlantilla = DocX.SelectSingleNode("PLANTILLA_XLSX")
        Version = nodoPlantilla.ChildNodes(0).InnerText
        titulo1 = nodoPlantilla.ChildNodes(1).InnerText
        titulo2 = nodoPlantilla.ChildNodes(2).InnerText
        titulo3 = nodoPlantilla.ChildNodes(3).InnerText
        ' Short.Parse is used even for the Int32 fields, so the values must fit in Int16; the
        ' defaults, at most 9999, do.
        orientacion = Short.Parse(nodoPlantilla.ChildNodes(4).InnerText)
        tamano_papel = Short.Parse(nodoPlantilla.ChildNodes(5).InnerText)
        tipo_ajuste = Short.Parse(nodoPlantilla.ChildNodes(6).InnerText)
        ' Val pairs with Str in CodigoXML. Str(100) writes 100 with a leading space and a dot as
        ' decimal separator, and Val reads it back as 100 whatever the regional settings.
        ajustar_porcentaje = Val(nodoPlantilla.ChildNodes(7).InnerText)
        ajustar_ancho = Short.Parse(nodoPlantilla.ChildNodes(8).InnerText)
        ajustar_largo = Short.Parse(nodoPlantilla.ChildNodes(9).InnerText)
        fuente = nodoPlantilla.ChildNodes(10).InnerText
        ' Decimal.Parse uses the current culture, the same culture that the ToString in CodigoXML
        ' writes with.
        tamano_fuente = Decimal.Parse(nodoPlantilla.ChildNodes(11).InnerText)
        ' Boolean.Parse accepts the True and False text written by Boolean.ToString.
        sombrear_titulos_columna = Boolean.Parse(nodoPlantilla.ChildNodes(12).InnerText)
        sombrear_intercalado = Boolean.Parse(nodoPlantilla.ChildNodes(13).InnerText)
        sombrear_totales_columna = Boolean.Parse(nodoPlantilla.ChildNodes(14).InnerText)
        separar_columnas_lineas = Boolean.Parse(nodoPlantilla.ChildNodes(15).InnerText)
        separar_filas_lineas = Boolean.Parse(nodoPlantilla.ChildNodes(16).InnerText)
        CampoOrderBy = nodoPlantilla.ChildNodes(17).InnerText
        CampoGroupBy = nodoPlantilla.ChildNodes(18).InnerText
        filtro = nodoPlantilla.ChildNodes(19).InnerText
        totales_fila = Boolean.Parse(nodoPlantilla.ChildNodes(20).InnerText)
        ' Child 21 is COLUMNAS; each COLUMNA holds CAMPO, LEYENDA, TIPO and TOTALIZA in that
        ' order.
        nodoColumnas = nodoPlantilla.ChildNodes(21)
        For Indice = 0 To nodoColumnas.ChildNodes.Count - 1
            drowColumna = dtColumnas.NewRow
            drowColumna.Item("campo") = nodoColumnas.ChildNodes(Indice).ChildNodes(0).InnerText
            drowColumna.Item("leyenda") = nodoColumnas.ChildNodes(Indice).ChildNodes(1).InnerText
            drowColumna.Item("tipo") = nodoColumnas.ChildNodes(Indice).ChildNodes(2).InnerText
            ' The TOTALIZA text is converted to the Boolean column type on assignment.
            drowColumna.Item("totaliza") = nodoColumnas.ChildNodes(Indice).ChildNodes(3).InnerText
            ' For TIPO_CONCEPTO, the ten flags are attributes of the CAMPO element; a missing
            ' attribute makes Attributes return Nothing and the read throws. Rows of other types
            ' leave those flag columns null.
            If nodoColumnas.ChildNodes(Indice).ChildNodes(2).InnerText = "TIPO_CONCEPTO" Then
                drowColumna.Item("monto") = CBool(nodoColumnas.ChildNodes(Indice).ChildNodes(0).Attributes("MONTO").InnerText)
                drowColumna.Item("importe") = CBool(nodoColumnas.ChildNodes(Indice).ChildNodes(0).Attributes("IMPORTE").InnerText)
                drowColumna.Item("porcentaje") = CBool(nodoColumnas.ChildNodes(Indice).ChildNodes(0).Attributes("PORCENTAJE").InnerText)
                drowColumna.Item("precio") = CBool(nodoColumnas.ChildNodes(Indice).ChildNodes(0).Attributes("PRECIO").InnerText)
                drowColumna.Item("cantidad") = CBool(nodoColumnas.ChildNodes(Indice).ChildNodes(0).Attributes("CANTIDAD").InnerText)
                drowColumna.Item("totaliza_monto") = CBool(nodoColumnas.ChildNodes(Indice).ChildNodes(0).Attributes("TOTALIZA_MONTO").InnerText)
                drowColumna.Item("totaliza_importe") = CBool(nodoColumnas.ChildNodes(Indice).ChildNodes(0).Attributes("TOTALIZA_IMPORTE").InnerText)
                drowColumna.Item("totaliza_porcentaje") = CBool(nodoColumnas.ChildNodes(Indice).ChildNodes(0).Attributes("TOTALIZA_PORCENTAJE").InnerText)
                drowColumna.Item("totaliza_precio") = CBool(nodoColumnas.ChildNodes(Indice).ChildNodes(0).Attributes("TOTALIZA_PRECIO").InnerText)
                drowColumna.Item("totaliza_cantidad") = CBool(nodoColumnas.ChildNodes(Indice).ChildNodes(0).Attributes("TOTALIZA_CANTIDAD").InnerText)
            End If
            ' Add enforces the CAMPO key, so a template listing a CAMPO twice throws here, after
            ' the rows before it have been added.
            dtColumnas.Rows.Add(drowColumna)
        Next
    End Sub


    ''' <summary>
    ''' Serializes the current state with CodigoXML and writes it to pPath, replacing any existing
    ''' file.
    ''' </summary>
    Public Sub GrabarArchivoXML(pPath As String)
        CodigoXML.Save(pPath)
    End Sub

    ''' <summary>
    ''' Builds the template document in the exact positional order that DecodificarXML expects.
    ''' Element names such as ORDEN, GRUPO and SOMBREAR_TITULOS only describe the values, since
    ''' reading ignores them.
    ''' </summary>
    Public Function CodigoXML() As XmlDocument
        Dim doc As New XmlDocument
        Dim plantilla As XmlElement
        Dim Columnas As XmlElement
        Dim Columna As XmlNode
        Dim Indice As Integer

        plantilla = doc.CreateElement("PLANTILLA_XLSX")
        Dim Version As XmlElement = doc.CreateElement("VERSION")
        ' The version text is always 1.
        Version.AppendChild(doc.CreateTextNode("1"))
        plantilla.AppendChild(Version)
        Dim xTitulo1 As XmlElement = doc.CreateElement("TITULO1")
        xTitulo1.AppendChild(doc.CreateTextNode(titulo1))
        plantilla.AppendChild(xTitulo1)
        ' xTitulo1 is reused for the second and third title elements.
        xTitulo1 = doc.CreateElement("TITULO2")
        xTitulo1.AppendChild(doc.CreateTextNode(titulo2))
        plantilla.AppendChild(xTitulo1)
        xTitulo1 = doc.CreateElement("TITULO3")
        xTitulo1.AppendChild(doc.CreateTextNode(titulo3))
        plantilla.AppendChild(xTitulo1)
        Dim xOrientacion As XmlElement = doc.CreateElement("ORIENTACION")
        xOrientacion.AppendChild(doc.CreateTextNode(orientacion.ToString))
        plantilla.AppendChild(xOrientacion)
        Dim xPapel As XmlElement = doc.CreateElement("TAMANO_PAPEL")
        xPapel.AppendChild(doc.CreateTextNode(tamano_papel.ToString))
        plantilla.AppendChild(xPapel)
        Dim xTipoAjuste As XmlElement = doc.CreateElement("TIPO_AJUSTE")
        xTipoAjuste.AppendChild(doc.CreateTextNode(tipo_ajuste.ToString))
        plantilla.AppendChild(xTipoAjuste)
        Dim xAjustarPorcentaje As XmlElement = doc.CreateElement("AJUSTAR_PORCENTAJE")
        ' Str is used instead of ToString so the decimal separator is always a dot for Val to read
        ' back.
        xAjustarPorcentaje.AppendChild(doc.CreateTextNode(Str(ajustar_porcentaje)))
        plantilla.AppendChild(xAjustarPorcentaje)
        Dim xAjustarAncho As XmlElement = doc.CreateElement("AJUSTAR_ANCHO")
        xAjustarAncho.AppendChild(doc.CreateTextNode(ajustar_ancho.ToString))
        plantilla.AppendChild(xAjustarAncho)
        Dim xAjustarLargo As XmlElement = doc.CreateElement("AJUSTAR_LARGO")
        xAjustarLargo.AppendChild(doc.CreateTextNode(ajustar_largo.ToString))
        plantilla.AppendChild(xAjustarLargo)
        Dim xFuente As XmlElement = doc.CreateElement("FUENTE")
        xFuente.AppendChild(doc.CreateTextNode(fuente))
        plantilla.AppendChild(xFuente)
        Dim xTamanoFuente As XmlElement = doc.CreateElement("TAMANO_FUENTE")
        xTamanoFuente.AppendChild(doc.CreateTextNode(tamano_fuente.ToString))
        plantilla.AppendChild(xTamanoFuente)
        Dim xSombreadoTitutlos As XmlElement = doc.CreateElement("SOMBREAR_TITULOS")
        xSombreadoTitutlos.AppendChild(doc.CreateTextNode(sombrear_titulos_columna.ToString))
        plantilla.AppendChild(xSombreadoTitutlos)
        Dim xSombreadoIntercalado As XmlElement = doc.CreateElement("SOMBREAR_INTERCALADO")
        xSombreadoIntercalado.AppendChild(doc.CreateTextNode(sombrear_intercalado.ToString))
        plantilla.AppendChild(xSombreadoIntercalado)
        Dim xSombreadoTotales As XmlElement = doc.CreateElement("SOMBREAR_TOTALES_COLUMNA")
        xSombreadoTotales.AppendChild(doc.CreateTextNode(sombrear_totales_columna.ToString))
        plantilla.AppendChild(xSombreadoTotales)
        Dim xLineasColumna As XmlElement = doc.CreateElement("SEPARAR_COLUMNAS_LINEAS")
        xLineasColumna.AppendChild(doc.CreateTextNode(separar_columnas_lineas.ToString))
        plantilla.AppendChild(xLineasColumna)
        Dim xLineasFilas As XmlElement = doc.CreateElement("SEPARAR_FILAS_LINEAS")
        xLineasFilas.AppendChild(doc.CreateTextNode(separar_filas_lineas.ToString))
        plantilla.AppendChild(xLineasFilas)
        Dim xCampoOrderBy As XmlElement = doc.CreateElement("ORDEN")
        xCampoOrderBy.AppendChild(doc.CreateTextNode(CampoOrderBy))
        plantilla.AppendChild(xCampoOrderBy)
        Dim xCampoGroupBy As XmlElement = doc.CreateElement("GRUPO")
        xCampoGroupBy.AppendChild(doc.CreateTextNode(CampoGroupBy))
        plantilla.AppendChild(xCampoGroupBy)
        Dim xFiltro As XmlElement = doc.CreateElement("FILTRO")
        xFiltro.AppendChild(doc.CreateTextNode(filtro))
        plantilla.AppendChild(xFiltro)
        Dim xTotalesFila As XmlElement = doc.CreateElement("TOTALES_FILA")
        xTotalesFila.AppendChild(doc.CreateTextNode(totales_fila.ToString))
        plantilla.AppendChild(xTotalesFila)
        ' One COLUMNA per dtColumnas row in its current order, which is the order GenerarXLSX will
        ' process them after reloading.
        Columnas = doc.CreateElement("COLUMNAS")
        For Indice = 0 To dtColumnas.Rows.Count - 1
            Columna = Columnas.AppendChild(doc.CreateElement("COLUMNA"))
            Columna.AppendChild(doc.CreateElement("CAMPO")).AppendChild(doc.CreateTextNode(dtColumnas.Rows(Indice).Item("campo").ToString))
            Columna.AppendChild(doc.CreateElement("LEYENDA")).AppendChild(doc.CreateTextNode(dtColumnas.Rows(Indice).Item("leyenda").ToString))
            Columna.AppendChild(doc.CreateElement("TIPO")).AppendChild(doc.CreateTextNode(dtColumnas.Rows(Indice).Item("tipo").ToString))
            Columna.AppendChild(doc.CreateElement("TOTALIZA")).AppendChild(doc.CreateTextNode(dtColumnas.Rows(Indice).Item("totaliza").ToString))
            ' The flags become attributes of the CAMPO child, which Columna.Item finds by name.
            ' Rows of this type need all ten flags set, because a null flag writes empty text that
            ' CBool cannot read back.
            If dtColumnas.Rows(Indice).Item("tipo").ToString = "TIPO_CONCEPTO" Then
                Columna.Item("CAMPO").SetAttribute("MONTO", dtColumnas.Rows(Indice).Item("monto").ToString)
                Columna.Item("CAMPO").SetAttribute("TOTALIZA_MONTO", dtColumnas.Rows(Indice).Item("totaliza_monto").ToString)
                Columna.Item("CAMPO").SetAttribute("IMPORTE", dtColumnas.Rows(Indice).Item("importe").ToString)
                Columna.Item("CAMPO").SetAttribute("TOTALIZA_IMPORTE", dtColumnas.Rows(Indice).Item("totaliza_importe").ToString)
                Columna.Item("CAMPO").SetAttribute("PORCENTAJE", dtColumnas.Rows(Indice).Item("porcentaje").ToString)
                Columna.Item("CAMPO").SetAttribute("TOTALIZA_PORCENTAJE", dtColumnas.Rows(Indice).Item("totaliza_porcentaje").ToString)
                Columna.Item("CAMPO").SetAttribute("PRECIO", dtColumnas.Rows(Indice).Item("precio").ToString)
                Columna.Item("CAMPO").SetAttribute("TOTALIZA_PRECIO", dtColumnas.Rows(Indice).Item("totaliza_precio").ToString)
                Columna.Item("CAMPO").SetAttribute("CANTIDAD", dtColumnas.Rows(Indice).Item("cantidad").ToString)
                Columna.Item("CAMPO").SetAttribute("TOTALIZA_CANTIDAD", dtColumnas.Rows(Indice).Item("totaliza_cantidad").ToString)
            End If
        Next
        plantilla.AppendChild(Columnas)
        ' The root element is appended last, after all of its children have been built.
        doc.AppendChild(plantilla)
        Return doc
    End Function

End Class
