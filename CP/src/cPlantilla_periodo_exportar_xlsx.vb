' Builds an Excel workbook of per-employee payroll data for a range of periods from a column
' template, and saves and loads that template as XML. GenerarXLSX queries one base row per LEGAJO,
' keyed as CLAVE. It sends each dtColumnas row, by TIPO, to a DataTable* builder and merges each
' CLAVE-keyed result into the base. Meanwhile it collects layout rows that fix column order,
' captions and totals. GrabarXLSX filters and sorts the merged rows and writes one sheet per group
' value through Excel interop, adding SUM formulas, formatting and page setup. CodigoXML and
' DecodificarXML rely on the same element positions.
Imports GalteMex
''' <summary>
''' The public fields are the template settings and are read when GenerarXLSX and GrabarXLSX run, so
''' changing them between calls changes the next workbook; DecodificarXML overwrites all of them at
''' once.
''' </summary>
Public Class cPlantilla_periodo_exportar_xlsx
    ''' <summary>
    ''' Up to three optional heading lines; each non-empty one takes its own underlined row from row
    ''' 5 down and pushes the column caption row down by one.
    ''' </summary>
    Public titulo1 As String = "", titulo2 As String = "", titulo3 As String = ""
    ''' <summary>
    ''' 0 prints portrait; any other value prints landscape.
    ''' </summary>
    Public orientacion As Short = 0  'rotacion del papel
    ''' <summary>
    ''' 0 selects legal paper, 1 A4 and 2 executive; any other value leaves the sheet's paper size
    ''' untouched.
    ''' </summary>
    Public tamano_papel As Integer = 0  'tamaño del papel
    ''' <summary>
    ''' 0 applies ajustar_porcentaje as the print zoom; any other value turns zoom off and scales to
    ''' ajustar_ancho pages wide by ajustar_largo pages tall.
    ''' </summary>
    Public tipo_ajuste As Integer = 0  'tipo de ajuste 0 porcentaje 1 a cantidade de paginas
    ''' <summary>
    ''' Zoom percentage, applied only when tipo_ajuste is 0. CodigoXML writes it with Str and
    ''' DecodificarXML reads it with Val, and both always use a period as the decimal separator, so
    ''' the value survives any regional setting.
    ''' </summary>
    Public ajustar_porcentaje As Decimal = 100
    ''' <summary>
    ''' Pages wide for fit-to-pages. It is an Integer but is read back with Short.Parse, so an XML
    ''' value above 32767 throws OverflowException on load.
    ''' </summary>
    Public ajustar_ancho As Integer = 1
    ''' <summary>
    ''' Pages tall for fit-to-pages; the large default means width, not height, normally sets the
    ''' print scale. Short.Parse limits it the same way as ajustar_ancho.
    ''' </summary>
    Public ajustar_largo As Integer = 9999
    ''' <summary>
    ''' Font name and size are round-tripped through the template XML as the FUENTE and
    ''' TAMANO_FUENTE elements at positions 10 and 11.
    ''' </summary>
    Public fuente As String = "Arial"
    Public tamano_fuente As Decimal = 10
    ''' <summary>
    ''' Shades the column caption row, including the TOTALES column when row totals were added.
    ''' </summary>
    Public sombrear_titulos_columna As Boolean = False
    ''' <summary>
    ''' Shades odd data rows (renglon 1, 3, 5...) counted from the first row under the captions; the
    ''' count restarts on each new group sheet.
    ''' </summary>
    Public sombrear_intercalado As Boolean = False
    ''' <summary>
    ''' Shades the last row of each sheet: the totals row when column totals exist, otherwise the
    ''' last data row, or the caption row when the sheet has no data.
    ''' </summary>
    Public sombrear_totales_columna As Boolean = False
    ''' <summary>
    ''' Draws thin vertical lines between columns and on the left and right edges, from the caption
    ''' row to the last row.
    ''' </summary>
    Public separar_columnas_lineas As Boolean = True
    ''' <summary>
    ''' Draws hairline horizontal lines between all rows from the caption row to the last row.
    ''' </summary>
    Public separar_filas_lineas As Boolean = False
    ''' <summary>
    ''' Column of the base query to sort by, selected as CAMPO_ORDER_BY and used as the second sort
    ''' key after the group value. Nothing compares equal to "" in VB, so an unset field disables
    ''' sorting.
    ''' </summary>
    Public CampoOrderBy As String
    ''' <summary>
    ''' Column of the base query whose value opens a new worksheet, selected as CAMPO_GROUP_BY; it
    ''' is also the first sort key, so each value's rows are contiguous. Empty or Nothing means a
    ''' single sheet.
    ''' </summary>
    Public CampoGroupBy As String
    ''' <summary>
    ''' DataTable.Select expression over the merged rows. It can refer to CLAVE, CAMPO_GROUP_BY,
    ''' CAMPO_ORDER_BY and any data column name such as MONTO_123; an empty string keeps every row.
    ''' </summary>
    Public filtro As String = ""
    ''' <summary>
    ''' When True, a TOTALES column sums the non-employee columns of each row.
    ''' </summary>
    Public totales_fila As Boolean = False

    ''' <summary>
    ''' Template with one row per requested column, processed in row order. CAMPO is the primary
    ''' key, so two columns with the same CAMPO throw ConstraintException when added. The
    ''' MONTO..CANTIDAD flags and the TOTALIZA_* flags are filled only for TIPO_CONCEPTO rows.
    ''' </summary>
    Public dtColumnas As DataTable = New DataTable


    ''' <summary>
    ''' Raised once per row written to Excel with the running count across all sheets and the total
    ''' row count after filtering, e.g. (3, 120) for the third of 120 rows.
    ''' </summary>
    Public Event Progreso(ByVal n As Integer, ByVal registros As Integer)

    ''' <summary>
    ''' Defines the template schema. The rest of the class reads and writes these columns by
    ''' lowercase names such as "campo", which DataRow lookups match case-insensitively.
    ''' </summary>
    Public Sub New()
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
        ' The key on CAMPO lets the template hold a field once; the generated layout table built
        ' in GenerarXLSX has no such key.
        dtColumnas.PrimaryKey = {dtColumnas.Columns("CAMPO")}
    End Sub

    ''' <summary>
    ''' desde and hasta go through GetPeriodoYYYYMM for every SQL range filter and appear unchanged
    ''' in the heading line. Steps run in a fixed order: base table, one builder per template row,
    ''' merge, then GrabarXLSX. A builder that throws stops the whole run before any workbook is
    ''' created.
    ''' </summary>
    Public Sub GenerarXLSX(ByVal desde As String, ByVal hasta As String, ByVal PathPlanilla As String)
        Dim dtDatosColumna_General As DataTable = New DataTable
        Dim dtOutput As DataTable = New DataTable

        'Estruturo la planilla
        dtDatosColumna_General = New DataTable
        ' Layout table filled by the builders: one row per spreadsheet column in output order,
        ' with the dtOutput column to read (campo), caption, type and total flag. Without a
        ' primary key, two layout rows can point at the same data column.
        dtDatosColumna_General.Columns.Add("CAMPO", GetType(String))
        dtDatosColumna_General.Columns.Add("LEYENDA", GetType(String))
        dtDatosColumna_General.Columns.Add("TIPO", GetType(String))
        dtDatosColumna_General.Columns.Add("TOTALIZA", GetType(Boolean))

        ' The base select and its GROUP BY always start with LEGAJO and each optional field adds a
        ' trailing ", " that the Left calls trim. Example: group NOMBRE and no order gives "LEGAJO
        ' AS CLAVE, [NOMBRE] AS CAMPO_GROUP_BY" and "LEGAJO, [NOMBRE]".
        Dim select_group As String = "LEGAJO AS CLAVE, "
        Dim strConsultaGroup As String = "LEGAJO, "
        ' NombreColumnaSql brackets the template-supplied names so they are treated as identifiers
        ' inside the generated SQL.
        If CampoGroupBy <> "" Then
            select_group = select_group & NombreColumnaSql(CampoGroupBy) & " AS CAMPO_GROUP_BY, "
            strConsultaGroup = strConsultaGroup & NombreColumnaSql(CampoGroupBy) & ", "
        End If
        If CampoOrderBy <> "" Then
            select_group = select_group & NombreColumnaSql(CampoOrderBy) & " AS CAMPO_ORDER_BY, "
            strConsultaGroup = strConsultaGroup & NombreColumnaSql(CampoOrderBy) & ", "
        End If
        ' Removes the final ", " left by the last appended piece; with no optional fields this
        ' leaves "LEGAJO AS CLAVE" and "LEGAJO".
        select_group = Left(select_group, select_group.Length - 2)
        strConsultaGroup = Left(strConsultaGroup, strConsultaGroup.Length - 2)

        ' One row per receipt in the range, joining the employee record with its lookups. The
        ' inner join to SJ_LIQUIDACIONES_RECIBOS keeps only employees with a receipt in the range.
        ' The filter compares text built as year, "/", two-digit month (MES 5 gives "/05"), so the
        ' order is right only if GetPeriodoYYYYMM returns the same layout. CampoGroupBy and
        ' CampoOrderBy must be output columns of this list.
        Dim strSql As String = "SELECT RIGHT('00' + LTRIM(MES), 2) + '/' + LTRIM(STR(ANIO)) AS PERIODO" _
                 & ", SJ_TABLA_LEGAJOS.LEGAJO" _
                 & ", SJ_TABLA_LEGAJOS.NOMBRE" _
                 & ", SJ_TABLA_LEGAJOS.TIPO_DOCUMENTO" _
                 & ", SJ_TABLA_LEGAJOS.NUMERO_DOCUMENTO" _
                 & ", SJ_TABLA_LEGAJOS.CUIL" _
                 & ", SJ_TIPOS_SEXO.DESCRIPCION AS SEXO" _
                 & ", SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS ESTADO_CIVIL" _
                 & ", SJ_TABLA_LEGAJOS.TITULO" _
                 & ", SJ_TABLA_LEGAJOS.FECHA_INGRESO" _
                 & ", SJ_TABLA_LEGAJOS.FECHA_EGRESO" _
                 & ", SJ_TABLA_LEGAJOS.ANTIGUEDAD_RECONOCIDA" _
                 & ", SJ_TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_CONDICION" _
                 & ", SJ_TABLA_LEGAJOS.CODIGO_SITUACION" _
                 & ", SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION" _
                 & ", SJ_TABLA_LEGAJOS.ADHERENTES_OS" _
                 & ", SJ_TABLA_LEGAJOS.ADHERENTES_SF" _
                 & ", SJ_TABLA_LEGAJOS.DEJOS_TIPO_PORCENTAJE" _
                 & ", SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA" _
                 & ", SJ_TABLA_LEGAJOS.FECHA_CATEGORIA" _
                 & ", SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO" _
                 & ", SJ_TABLA_LEGAJOS.FUNCION" _
                 & ", SJ_TABLA_LEGAJOS.CODIGO_AREA" _
                 & ", SJ_TABLA_LEGAJOS.CODIGO_PARTICION" _
                 & ", SJ_TABLA_LEGAJOS.CORTE_CONTROL" _
                 & ", SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA" _
                 & ", SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA" _
                 & ", SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO" _
                 & " FROM SJ_TABLA_LEGAJOS" _
                 & " LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION" _
                 & " LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA" _
                 & " LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA" _
                 & " LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO" _
                 & " INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT" _
                 & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO" _
                 & " LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_TABLA_LEGAJOS.TIPO_SEXO" _
                 & " LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_TABLA_LEGAJOS.TIPO_ESTADO_CIVIL" _
                 & " LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_TABLA_LEGAJOS.TIPO_CONDICION" _
                 & " LEFT JOIN SJ_TIPOS_PORCENTAJE_DEJOS ON SJ_TIPOS_PORCENTAJE_DEJOS.TIPO = SJ_TABLA_LEGAJOS.DEJOS_TIPO_PORCENTAJE" _
                 & " WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = " & REGISTRO_CUIT _
                 & " AND LTRIM(SJ_LIQUIDACIONES_RECIBOS.ANIO) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)),2) >= @desde" _
                 & " AND LTRIM(SJ_LIQUIDACIONES_RECIBOS.ANIO) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)),2) <= @hasta"

        ' The connection is opened explicitly and closed by the Using block; the builders instead
        ' pass the connection string and let Fill open and close it.
        Using cn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Grouping by LEGAJO plus the extra fields collapses receipts to one row per
            ' combination. An employee with two different group or sort values in the range yields
            ' two rows with the same CLAVE, and setting the primary key below then throws
            ' ConstraintException.
            Using da = New SqlClient.SqlDataAdapter("SELECT " & select_group & " FROM (" & strSql & ") AS SUB_CONSULTA GROUP BY " & strConsultaGroup, cn)
                ' The same @desde and @hasta values feed both bounds of the inner query's period
                ' filter.
                da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                da.Fill(dtOutput)
                ' Keying on CLAVE, found case-insensitively through the indexer, lets the merge
                ' loop below locate each employee's row with Rows.Find.
                dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
            End Using
        End Using

        ' Template rows are handled in dtColumnas order, which becomes the spreadsheet column
        ' order. A TIPO not listed here leaves dtDatosColumna Nothing and adds no layout row. Each
        ' builder appends its layout rows to dtDatosColumna_General, and the per-concept builders
        ' check it before adding a column.
        For Each drowCampo As DataRow In dtColumnas.Rows
            Dim dtDatosColumna As DataTable = Nothing
            Select Case drowCampo("tipo").ToString
                Case "CAMPO_LEGAJO"
                    dtDatosColumna = Me.DataTableCampoLegajo(drowCampo, desde, hasta, dtDatosColumna_General)
                Case "MONTO_CONCEPTO"
                    dtDatosColumna = Me.DataTableMontoConcepto(drowCampo, desde, hasta, dtDatosColumna_General)
                Case "IMPORTE_CONCEPTO"
                    dtDatosColumna = Me.DataTableImporteConcepto(drowCampo, desde, hasta, dtDatosColumna_General)
                Case "PORCENTAJE_CONCEPTO"
                    dtDatosColumna = Me.DataTablePorcentajeConcepto(drowCampo, desde, hasta, dtDatosColumna_General)
                Case "PRECIO_CONCEPTO"
                    dtDatosColumna = Me.DataTablePrecioConcepto(drowCampo, desde, hasta, dtDatosColumna_General)
                Case "CANTIDAD_CONCEPTO"
                    dtDatosColumna = Me.DataTableCantidadConcepto(drowCampo, desde, hasta, dtDatosColumna_General)
                Case "TIPO_CONCEPTO"
                    dtDatosColumna = Me.DataTableTipoConcepto(drowCampo, desde, hasta, dtDatosColumna_General)
                Case "TOTAL_TIPO"
                    dtDatosColumna = Me.DataTableTotalTipo(drowCampo, desde, hasta, dtDatosColumna_General)
                Case "CAMPO_CALCULADO"
                    dtDatosColumna = Me.DataTableCampoCalculado(drowCampo, desde, hasta, dtDatosColumna_General)
            End Select

            ' The per-concept builders return Nothing when their CAMPO is already in the layout;
            ' the data is already in dtOutput then, so only the extra layout row they added takes
            ' effect.
            If Not IsNothing(dtDatosColumna) Then
                ' Column 0 of every returned table is CLAVE, so copying starts at 1. A name
                ' already in dtOutput would throw DuplicateNameException here, which the builders'
                ' layout checks avoid.
                For i = 1 To dtDatosColumna.Columns.Count - 1
                    dtOutput.Columns.Add(New DataColumn(dtDatosColumna.Columns(i).ColumnName, dtDatosColumna.Columns(i).DataType))
                Next

                ' Each CLAVE in a returned table must exist in the base table. Rows.Find returns
                ' Nothing otherwise, and the assignment below then fails.
                For Each drowDatosColumna As DataRow In dtDatosColumna.Rows
                    Dim drow As DataRow = dtOutput.Rows.Find(drowDatosColumna("clave"))
                    For i = 1 To dtDatosColumna.Columns.Count - 1
                        drow(dtDatosColumna.Columns(i).ColumnName) = drowDatosColumna(i)
                    Next
                Next
            End If
        Next

        ' dtDatosColumna_General now lists every output column in order; GrabarXLSX uses it for
        ' captions, cell order, totals and formats.
        Me.GrabarXLSX(desde, hasta, dtOutput, dtDatosColumna_General, PathPlanilla)
    End Sub

    ''' <summary>
    ''' Starts an Excel instance through interop, hidden unless made visible, and writes one or more
    ''' sheets. dtDatosColumna decides which dtOutput columns are written and in what order.
    ''' fila_titulos is the caption row of the current sheet and renglon counts the rows below it,
    ''' so data row k sits at fila_titulos + k.
    ''' </summary>
    Public Sub GrabarXLSX(ByVal desde As String, ByVal hasta As String, ByVal dtOutput As DataTable, ByVal dtDatosColumna As DataTable, ByVal RutaArchivo As String)

        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet

        ' A new workbook comes with Excel's default set of sheets; the group loop reuses those
        ' before adding more.
        xlWorkBook = xlApp.Workbooks.Add
        Dim xlSheetNumber As Integer = 0

        Dim nRow As Integer = 0

        Dim renglon As Integer = 0

        Dim fila_titulos As Integer = 0

        Dim nombre_hoja As String = ""
        Dim totaliza_columnas As Boolean = False
        Dim totaliza_filas As Boolean = False

        xlSheetNumber = 1

        ' Builds the sort string for DataTable.Select: group first, then order, both ascending.
        ' Both set gives "CAMPO_GROUP_BY, CAMPO_ORDER_BY"; neither set gives an empty string,
        ' which keeps table order. Sorting on the group first keeps each group value contiguous,
        ' which the sheet switch below relies on.
        Dim campo_activo As String = ""
        campo_activo = ""
        If CampoGroupBy <> "" Then
            campo_activo = "CAMPO_GROUP_BY, "
        End If
        If CampoOrderBy <> "" Then
            campo_activo = campo_activo & "CAMPO_ORDER_BY, "
        End If

        If campo_activo <> "" Then
            campo_activo = Left(campo_activo, campo_activo.Length - 2)
        End If

        Dim dtarray() As DataRow
        Try
            ' An invalid filter or a sort on a missing column throws here. The user sees the
            ' message, Close(False) discards the workbook without saving, and no file is written.
            dtarray = dtOutput.Select(filtro, campo_activo)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            xlWorkBook.Close(False)
            xlApp.Quit()
            xlApp = Nothing
            Exit Sub
        End Try

        Dim cantidad_registros = dtarray.Count

        xlSheetNumber = 1

        ' Worksheets is 1-based; the first sheet receives the first group, or everything when
        ' there is no grouping.
        xlSheet = xlWorkBook.Worksheets(1)

        ' The first sheet takes the first row's group value as its name. With no rows or no
        ' grouping it keeps Excel's default name. Excel refuses some names, such as duplicates or
        ' ones with certain characters, and setting Name then throws.
        If dtarray.Count > 0 Then
            If CampoGroupBy <> "" Then
                xlSheet.Name = dtarray(0).Item("CAMPO_GROUP_BY").ToString
                nombre_hoja = dtarray(0).Item("CAMPO_GROUP_BY").ToString
            Else
                nombre_hoja = ""
            End If
        End If

        ' Headings and captions are written before any data, so an export with no matching rows
        ' still yields a sheet with its header block.
        Me.GrabaXLSX_Titulos(desde, hasta, xlSheet, dtDatosColumna, fila_titulos)

        If cantidad_registros > 0 Then
            For Each xRow As DataRow In dtarray
                nRow += 1

                If CampoGroupBy <> "" Then
                    ' A new group value closes the current sheet. Its column totals, optional row
                    ' totals and formatting are applied with its own renglon before switching.
                    ' ToString turns DBNull into "", so null group values form a run of their own.
                    If xRow.Item("CAMPO_GROUP_BY").ToString <> nombre_hoja Then
                        Me.GrabarXLSX_CalcularTotalesColumna(xlSheet, dtDatosColumna, fila_titulos, renglon, totaliza_columnas)
                        If totales_fila Then
                            Me.GrabarXLSX_CalcularTotalesFila(xlSheet, dtDatosColumna, fila_titulos, renglon, totaliza_filas)
                        End If
                        Me.GrabarXLSX_Formateo(xlSheet, dtOutput, dtDatosColumna, fila_titulos, renglon, totaliza_columnas, totaliza_filas)
                        ' Default sheets of the new workbook are reused in order; a sheet is added
                        ' after the last one only when they run out. Leftover default sheets
                        ' remain in the saved file.
                        xlSheetNumber += 1
                        If xlSheetNumber > xlWorkBook.Worksheets.Count Then
                            xlWorkBook.Worksheets.Add(, xlWorkBook.Worksheets(xlSheetNumber - 1))
                        End If
                        xlSheet = xlWorkBook.Worksheets(xlSheetNumber)
                        xlSheet.Name = xRow.Item("CAMPO_GROUP_BY").ToString

                        ' fila_titulos is recalculated for the new sheet, although it comes out
                        ' the same since the titles do not change between sheets.
                        Me.GrabaXLSX_Titulos(desde, hasta, xlSheet, dtDatosColumna, fila_titulos)

                        nombre_hoja = xRow.Item("CAMPO_GROUP_BY").ToString
                        ' Restarting renglon makes the next data row land right under the new
                        ' sheet's captions and restarts the odd-row shading.
                        renglon = 0
                    End If
                End If
                renglon += 1

                ' Writes one cell per layout row, reading dtOutput by the layout campo. Each campo
                ' must be a column of dtOutput or the lookup throws.
                For ncol = 0 To dtDatosColumna.Rows.Count - 1

                    xlSheet.Cells(fila_titulos + renglon, ncol + 1) = xRow(dtDatosColumna.Rows(ncol).Item("campo").ToString)
                Next

                If sombrear_intercalado Then
                    ' Odd renglon values get the light fill, giving alternating shading from the
                    ' first data row.
                    If renglon Mod 2 <> 0 Then
                        With CType(xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, dtDatosColumna.Rows.Count)), Microsoft.Office.Interop.Excel.Range).Interior
                            .Pattern = Microsoft.Office.Interop.Excel.Constants.xlBoth
                            .PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                            .ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                            .TintAndShade = -4.99893185216834E-02
                            .PatternTintAndShade = 0
                        End With
                    End If
                End If

                ' Lets a caller update a progress display; n counts rows across all sheets, not
                ' within the current sheet.
                RaiseEvent Progreso(nRow, cantidad_registros)
            Next

            ' Closes the last sheet the same way a group change closes the earlier ones; skipped
            ' when no row passed the filter, leaving renglon at 0.
            Me.GrabarXLSX_CalcularTotalesColumna(xlSheet, dtDatosColumna, fila_titulos, renglon, totaliza_columnas)
            If totales_fila Then
                Me.GrabarXLSX_CalcularTotalesFila(xlSheet, dtDatosColumna, fila_titulos, renglon, totaliza_filas)
            End If
        End If

        ' Formats the last or only sheet. With no rows, renglon is 0 and every range covers just
        ' the caption row.
        Me.GrabarXLSX_Formateo(xlSheet, dtOutput, dtDatosColumna, fila_titulos, renglon, totaliza_columnas, totaliza_filas)
        ' A SaveAs failure is only reported; execution continues to the Close and Quit calls
        ' below.
        Try
            xlWorkBook.SaveAs(RutaArchivo)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Close without arguments follows a successful SaveAs here, so the workbook has no pending
        ' changes.
        xlWorkBook.Close()

        ' Quit ends the Excel instance started at the top; setting the variable to Nothing drops
        ' this method's reference to it.
        xlApp.Quit()
        xlApp = Nothing
    End Sub

    ''' <summary>
    ''' Writes an R1C1 SUM in the row under the last data row for each layout column flagged
    ''' totaliza, covering the renglon rows above. Example: renglon 5 puts =SUM(R[-5]C:R[-1]C) at
    ''' fila_titulos + 6, adding rows fila_titulos + 1 to + 5. renglon grows by one when any total
    ''' is written, so the later row totals and formatting include that row.
    ''' </summary>
    Private Sub GrabarXLSX_CalcularTotalesColumna(ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal dtDatosColumna As DataTable, ByVal fila_titulos As Integer, ByRef renglon As Integer, ByRef totaliza_columnas As Boolean)
        ' Reset per sheet, so a sheet whose layout has no totaliza column reports False to the
        ' formatting step.
        totaliza_columnas = False
        For ncol = 0 To dtDatosColumna.Rows.Count - 1
            If dtDatosColumna.Rows(ncol).Item("totaliza") Then
                totaliza_columnas = True
                ' Relative R1C1 references make the formula independent of the absolute row, so
                ' the same text works on every sheet whatever its caption row.
                CType(xlSheet.Range(xlSheet.Cells(fila_titulos + renglon + 1, ncol + 1), xlSheet.Cells(fila_titulos + renglon + 1, ncol + 1)), Microsoft.Office.Interop.Excel.Range).FormulaR1C1 = "=SUM(R[-" & renglon & "]C:R[-1]C)"
            End If
        Next

        ' The caller's renglon now points at the totals row, which Formateo borders and may shade
        ' as the last row.
        If totaliza_columnas Then
            renglon += 1
        End If
    End Sub

    ''' <summary>
    ''' Finds the rightmost CAMPO_LEGAJO column and adds a TOTALES column summing every column to
    ''' its right. Example: 6 layout columns with the last CAMPO_LEGAJO at index 2 gives nlargo 3
    ''' and =SUM(RC[-3]:RC[-1]) in column 7, adding columns 4 to 6. Because it runs after the column
    ''' totals, its range includes the totals row, so the corner cell adds up the column totals.
    ''' </summary>
    Private Sub GrabarXLSX_CalcularTotalesFila(ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal dtDatosColumna As DataTable, ByVal fila_titulos As Integer, ByRef renglon As Integer, ByRef totaliza_filas As Boolean)
        totaliza_filas = False
        Dim ncolumna As Integer = dtDatosColumna.Rows.Count - 1
        ' Scans backwards so later employee fields, not earlier ones, bound the summed block. With
        ' no CAMPO_LEGAJO column the loop ends at -1 and every column is summed.
        While ncolumna >= 0
            If dtDatosColumna.Rows(ncolumna).Item("tipo").ToString = "CAMPO_LEGAJO" Then
                Exit While
            End If
            ncolumna -= 1
        End While

        ' When the last layout column is itself CAMPO_LEGAJO there is nothing to sum; no TOTALES
        ' column is written and totaliza_filas stays False, so Formateo keeps the original width.
        If ncolumna < dtDatosColumna.Rows.Count - 1 Then
            totaliza_filas = True
            ' The TOTALES caption sits on the caption row, one column past the last layout column.
            xlSheet.Cells(fila_titulos, dtDatosColumna.Rows.Count + 1) = "TOTALES"
            Dim nlargo As Integer = dtDatosColumna.Rows.Count - (ncolumna + 1)
            ' One formula is assigned to the whole column range at once; the relative RC
            ' references resolve per row.
            CType(xlSheet.Range(xlSheet.Cells(fila_titulos + 1, dtDatosColumna.Rows.Count + 1), xlSheet.Cells(fila_titulos + renglon, dtDatosColumna.Rows.Count + 1)), Microsoft.Office.Interop.Excel.Range).FormulaR1C1 = "=SUM(RC[-" & nlargo & "]:RC[-1])"
        End If

    End Sub

    ''' <summary>
    ''' Writes the header block and returns the caption row through fila_titulos. Rows 1 to 3 take
    ''' values from oTABLA_CUIT for REGISTRO_CUIT, and each non-empty title takes the next row from
    ''' 5. Then comes one blank row, the period line and the caption row. Example: only titulo1 and
    ''' titulo3 set puts titles at 5 and 6, blank 7, period 8, captions 9; no titles puts captions
    ''' at 7.
    ''' </summary>
    Private Sub GrabaXLSX_Titulos(ByVal desde As String, ByVal hasta As String, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal dtDatosColumna As DataTable, ByRef fila_titulos As Integer)

        xlSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
        xlSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
        ' The leading apostrophe makes Excel store the value as text, so it is not converted to a
        ' number and keeps any leading zeros or dashes.
        xlSheet.Cells(3, 1) = "'" & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

        fila_titulos = 4

        If titulo1 <> "" Then
            fila_titulos = fila_titulos + 1
            xlSheet.Cells(fila_titulos, 1) = titulo1
            CType(xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, 1)), Microsoft.Office.Interop.Excel.Range).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        End If

        If titulo2 <> "" Then
            fila_titulos = fila_titulos + 1
            xlSheet.Cells(fila_titulos, 1) = titulo2
            CType(xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, 1)), Microsoft.Office.Interop.Excel.Range).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        End If

        If titulo3 <> "" Then
            fila_titulos = fila_titulos + 1
            xlSheet.Cells(fila_titulos, 1) = titulo3
            CType(xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, 1)), Microsoft.Office.Interop.Excel.Range).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        End If

        ' Leaves one empty row between the titles (or row 4) and the period line.
        fila_titulos = fila_titulos + 1

        fila_titulos = fila_titulos + 1
        xlSheet.Cells(fila_titulos, 1) = "PERIODOS DESDE: " & desde & " HASTA: " & hasta

        fila_titulos = fila_titulos + 1
        ' Captions come from leyenda in layout order; TIPO_CONCEPTO columns show code, description
        ' and aggregate, e.g. "10 - ... - [MONTO]".
        For ncol = 0 To dtDatosColumna.Rows.Count - 1
            xlSheet.Cells(fila_titulos, ncol + 1) = dtDatosColumna.Rows(ncol).Item("leyenda").ToString
        Next

    End Sub

    ''' <summary>
    ''' Applies number formats, alignment, autofit, shading, borders, page setup and the closing
    ''' labels to one finished sheet. renglon already includes the column totals row when
    ''' totaliza_columnas is True. maxcolumna adds one column to every range when the TOTALES column
    ''' exists.
    ''' </summary>
    Private Sub GrabarXLSX_Formateo(ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal dtOutput As DataTable, ByVal dtDatosColumna As DataTable, ByVal fila_titulos As Integer, ByVal renglon As Integer, ByVal totaliza_columnas As Boolean, ByVal totaliza_filas As Boolean)
        Dim maxcolumna As Integer = 0
        If totaliza_filas Then
            maxcolumna = dtDatosColumna.Rows.Count + 1
        Else
            maxcolumna = dtDatosColumna.Rows.Count
        End If

        For nColumna = 0 To dtDatosColumna.Rows.Count - 1
            ' Formatting follows the DataTable column type, not the template TIPO. Decimal, Double
            ' and Single columns get two decimals with thousand separators on the data rows, and
            ' the caption cell is right-aligned with the numbers.
            If dtOutput.Columns(dtDatosColumna.Rows(nColumna).Item("campo").ToString).DataType = GetType(Decimal) _
                Or dtOutput.Columns(dtDatosColumna.Rows(nColumna).Item("campo").ToString).DataType = GetType(Double) _
                Or dtOutput.Columns(dtDatosColumna.Rows(nColumna).Item("campo").ToString).DataType = GetType(Single) Then
                CType(xlSheet.Range(xlSheet.Cells(fila_titulos + 1, nColumna + 1), xlSheet.Cells(fila_titulos + renglon, nColumna + 1)), Microsoft.Office.Interop.Excel.Range).NumberFormat = "#,###,##0.00"
                Dim rango As Microsoft.Office.Interop.Excel.Range = CType(xlSheet.Range(xlSheet.Cells(fila_titulos, nColumna + 1), xlSheet.Cells(fila_titulos + renglon, nColumna + 1)), Microsoft.Office.Interop.Excel.Range)
                rango.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                rango.WrapText = True

            ElseIf dtOutput.Columns(dtDatosColumna.Rows(nColumna).Item("campo").ToString).DataType = GetType(Integer) Then
                Dim rango As Microsoft.Office.Interop.Excel.Range = CType(xlSheet.Range(xlSheet.Cells(fila_titulos, nColumna + 1), xlSheet.Cells(fila_titulos + renglon, nColumna + 1)), Microsoft.Office.Interop.Excel.Range)
                rango.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            End If
        Next

        ' The TOTALES column always holds sums, so it gets the two-decimal format regardless of
        ' the types it adds up.
        If totaliza_filas Then
            CType(xlSheet.Range(xlSheet.Cells(fila_titulos + 1, maxcolumna), xlSheet.Cells(fila_titulos + renglon, maxcolumna)), Microsoft.Office.Interop.Excel.Range).NumberFormat = "#,###,##0.00"
            CType(xlSheet.Range(xlSheet.Cells(fila_titulos, maxcolumna), xlSheet.Cells(fila_titulos + renglon, maxcolumna)), Microsoft.Office.Interop.Excel.Range).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
        End If

        ' Autofit starts at the caption row, so long titles and the period text in column A above
        ' it do not widen that column.
        CType(xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, maxcolumna)), Microsoft.Office.Interop.Excel.Range).Columns.AutoFit()

        ' Same fill as the odd-row shading, applied to the caption row up to maxcolumna.
        If sombrear_titulos_columna Then
            With CType(xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, maxcolumna)), Microsoft.Office.Interop.Excel.Range).Interior
                .Pattern = Microsoft.Office.Interop.Excel.Constants.xlBoth
                .PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                .ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                .TintAndShade = -4.99893185216834E-02
                .PatternTintAndShade = 0
            End With
        End If

        ' The row at fila_titulos + renglon is the totals row when totals exist, else the last
        ' data row.
        If sombrear_totales_columna Then
            With CType(xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, maxcolumna)), Microsoft.Office.Interop.Excel.Range).Interior
                .Pattern = Microsoft.Office.Interop.Excel.Constants.xlBoth
                .PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                .ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                .TintAndShade = -4.99893185216834E-02
                .PatternTintAndShade = 0
            End With
        End If

        ' The table box runs from the caption row to the last row and up to maxcolumna, so the
        ' TOTALES column is framed too.
        If separar_columnas_lineas Then
            'Inner
            With CType(xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, maxcolumna)), Microsoft.Office.Interop.Excel.Range).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
            'Left
            With CType(xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, maxcolumna)), Microsoft.Office.Interop.Excel.Range).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
            'Right
            With CType(xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, maxcolumna)), Microsoft.Office.Interop.Excel.Range).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        End If
        ' Hairline weight keeps row separators lighter than the thin column lines.
        If separar_filas_lineas Then
            'Inner
            With CType(xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, maxcolumna)), Microsoft.Office.Interop.Excel.Range).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlHairline
            End With
        End If

        ' Top alignment plus top and bottom borders set the caption row apart; WrapText on numeric
        ' captions lets long legends wrap in place.
        With CType(xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, maxcolumna)), Microsoft.Office.Interop.Excel.Range)
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
            'Top
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        End With

        ' With column totals the last row gets a top and a bottom border, separating it from the
        ' data; otherwise only the bottom edge of the last data row closes the table.
        If totaliza_columnas Then
            With CType(xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, maxcolumna)), Microsoft.Office.Interop.Excel.Range)
                'Top
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = 0
                    .TintAndShade = 0
                    .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                End With
                'Bottom
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = 0
                    .TintAndShade = 0
                    .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                End With
            End With
        Else
            With CType(xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, maxcolumna)), Microsoft.Office.Interop.Excel.Range)
                'Bottom
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = 0
                    .TintAndShade = 0
                    .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                End With
            End With
        End If

        With xlSheet.PageSetup
            ' Rows 1 to the caption row repeat on every printed page. Example: captions at row 7
            ' give "$1:$7".
            .PrintTitleRows = "$1:$" & fila_titulos
            If orientacion = 0 Then
                .Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlPortrait
            Else
                .Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlLandscape
            End If
            Select Case tamano_papel
                Case 0
                    ' Legal paper is set inside a Try; A4 and executive are set without one.
                    Try
                        .PaperSize = Microsoft.Office.Interop.Excel.XlPaperSize.xlPaperLegal
                    Catch ex As Exception
                        'pongo formato legal, necesita impresora legal instalada
                        'no se hace nada
                    End Try
                Case 1
                    .PaperSize = Microsoft.Office.Interop.Excel.XlPaperSize.xlPaperA4
                Case 2
                    .PaperSize = Microsoft.Office.Interop.Excel.XlPaperSize.xlPaperExecutive
            End Select
            ' tipo_ajuste 0 uses the stored percentage; in Excel the zoom must be False for
            ' FitToPagesWide and FitToPagesTall to take effect, hence the order here.
            If tipo_ajuste = 0 Then
                .Zoom = ajustar_porcentaje
            Else
                .Zoom = False
                .FitToPagesWide = ajustar_ancho
                .FitToPagesTall = ajustar_largo
            End If
        End With

        ' "TOTAL" goes in the first cell of the totals row unless the first column is itself
        ' totaled, where it would overwrite that column's SUM formula.
        If totaliza_columnas Then
            If Not CBool(dtDatosColumna.Rows(0).Item("totaliza")) Then
                xlSheet.Cells(fila_titulos + renglon, 1) = "TOTAL"
            End If
        End If

        ' The note goes one row below the last row, whether or not totals were written.
        xlSheet.Cells(fila_titulos + renglon + 1, 1) = "NOTA: En esta planilla Smarizada los datos del legajo corresponde al padrón actualizado"

    End Sub

    ''' <summary>
    ''' Returns CLAVE plus one employee attribute named by campo, which must be an output column of
    ''' strBuild, such as NOMBRE, EDAD or DESCRIPCION_CATEGORIA. Unlike the base query, it also
    ''' joins SJ_LIQUIDACIONES for each settlement's FECHA_HASTA. Its extra columns include
    ''' FECHA_NACIMIENTO, NACIONALIDAD, BASICO, EDAD and ANTIGUEDAD, and TIPO_DOCUMENTO shows the
    ''' description. The layout row is added after the query succeeds.
    ''' </summary>
    Private Function DataTableCampoLegajo(ByVal drowCampo As DataRow, ByVal desde As String, ByVal hasta As String, ByVal dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = New DataTable
        ' EDAD compares the month-day text of FECHA_HASTA with the birth month-day and subtracts
        ' one from the DATEDIFF year count if the birthday has not arrived. Example: birth "0815"
        ' and FECHA_HASTA "0630" takes DATEDIFF - 1. A null birth date yields -1. ANTIGUEDAD does
        ' the same with FECHA_INGRESO and adds ANTIGUEDAD_RECONOCIDA; a NULL in either makes it
        ' NULL.
        Dim strBuild As String = "SELECT DISTINCT SJ_TABLA_LEGAJOS.REGISTRO_CUIT" _
                 & ", RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)),2) + '/' + LTRIM(SJ_LIQUIDACIONES.ANIO) AS PERIODO" _
                 & ", SJ_TABLA_LEGAJOS.LEGAJO" _
                 & ", SJ_TABLA_LEGAJOS.NOMBRE" _
                 & ", SJ_TIPOS_DOCUMENTO.DESCRIPCION AS TIPO_DOCUMENTO" _
                 & ", SJ_TABLA_LEGAJOS.NUMERO_DOCUMENTO" _
                 & ", SJ_TABLA_LEGAJOS.FECHA_NACIMIENTO" _
                 & ", SJ_TABLA_LEGAJOS.NACIONALIDAD" _
                 & ", SJ_TABLA_LEGAJOS.CUIL" _
                 & ", SJ_TIPOS_SEXO.DESCRIPCION AS SEXO" _
                 & ", SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS ESTADO_CIVIL" _
                 & ", SJ_TABLA_LEGAJOS.TITULO" _
                 & ", SJ_TABLA_LEGAJOS.FECHA_INGRESO" _
                 & ", SJ_TABLA_LEGAJOS.FECHA_EGRESO" _
                 & ", SJ_TABLA_LEGAJOS.ANTIGUEDAD_RECONOCIDA" _
                 & ", SJ_TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_CONDICION" _
                 & ", SJ_TABLA_LEGAJOS.CODIGO_SITUACION" _
                 & ", SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION" _
                 & ", SJ_TABLA_LEGAJOS.ADHERENTES_OS" _
                 & ", SJ_TABLA_LEGAJOS.ADHERENTES_SF" _
                 & ", SJ_TABLA_LEGAJOS.DEJOS_TIPO_PORCENTAJE" _
                 & ", SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA" _
                 & ", SJ_TABLA_LEGAJOS.FECHA_CATEGORIA" _
                 & ", SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO" _
                 & ", SJ_TABLA_LEGAJOS.FUNCION" _
                 & ", SJ_TABLA_LEGAJOS.CODIGO_AREA" _
                 & ", SJ_TABLA_LEGAJOS.CODIGO_PARTICION" _
                 & ", SJ_TABLA_LEGAJOS.CORTE_CONTROL" _
                 & ", SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA" _
                 & ", SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA" _
                 & ", SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO" _
                 & ", SJ_TABLA_CATEGORIAS.BASICO" _
                 & ", CASE WHEN NOT SJ_TABLA_LEGAJOS.FECHA_NACIMIENTO IS NULL" _
                 & " THEN (CASE WHEN RIGHT('00' + LTRIM(STR(MONTH(SJ_LIQUIDACIONES.FECHA_HASTA))),2) + RIGHT('00' + LTRIM(STR(DAY(SJ_LIQUIDACIONES.FECHA_HASTA))),2) >= RIGHT('00' + LTRIM(STR(MONTH(SJ_TABLA_LEGAJOS.FECHA_NACIMIENTO))),2) + RIGHT('00' + LTRIM(STR(DAY(SJ_TABLA_LEGAJOS.FECHA_NACIMIENTO))),2)" _
                 & " THEN DATEDIFF(YEAR,SJ_TABLA_LEGAJOS.FECHA_NACIMIENTO, SJ_LIQUIDACIONES.FECHA_HASTA)" _
                 & " ELSE DATEDIFF(YEAR,SJ_TABLA_LEGAJOS.FECHA_NACIMIENTO, SJ_LIQUIDACIONES.FECHA_HASTA) -1 END) ELSE -1 END AS EDAD" _
                 & ", CASE WHEN RIGHT('00' + LTRIM(STR(MONTH(SJ_LIQUIDACIONES.FECHA_HASTA))),2) + RIGHT('00' + LTRIM(STR(DAY(SJ_LIQUIDACIONES.FECHA_HASTA))),2) >= RIGHT('00' + LTRIM(STR(MONTH(SJ_TABLA_LEGAJOS.FECHA_INGRESO))),2) + RIGHT('00' + LTRIM(STR(DAY(SJ_TABLA_LEGAJOS.FECHA_INGRESO))),2)" _
                 & " THEN DATEDIFF(YEAR,SJ_TABLA_LEGAJOS.FECHA_INGRESO, SJ_LIQUIDACIONES.FECHA_HASTA) + SJ_TABLA_LEGAJOS.ANTIGUEDAD_RECONOCIDA" _
                 & " ELSE DATEDIFF(YEAR,SJ_TABLA_LEGAJOS.FECHA_INGRESO, SJ_LIQUIDACIONES.FECHA_HASTA) - 1 + SJ_TABLA_LEGAJOS.ANTIGUEDAD_RECONOCIDA END AS ANTIGUEDAD" _
                 & " FROM SJ_TABLA_LEGAJOS" _
                 & " LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_TABLA_LEGAJOS.TIPO_SEXO" _
                 & " LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_TABLA_LEGAJOS.TIPO_ESTADO_CIVIL" _
                 & " LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION" _
                 & " LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA" _
                 & " LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA" _
                 & " LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO" _
                 & " INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT" _
                 & " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO" _
                 & " INNER JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT" _
                 & " AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO" _
                 & " AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES" _
                 & " AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION" _
                 & " LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_TABLA_LEGAJOS.TIPO_DOCUMENTO" _
                 & " LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_TABLA_LEGAJOS.TIPO_CONDICION" _
                 & " WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = " & REGISTRO_CUIT _
                 & " AND LTRIM(SJ_LIQUIDACIONES.ANIO) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)),2) >= @desde" _
                 & " AND LTRIM(SJ_LIQUIDACIONES.ANIO) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)),2) <= @hasta"


        ' Grouping by LEGAJO and the chosen field gives one row per distinct value. Values that
        ' differ between settlements, such as EDAD across a birthday, give two rows for one CLAVE,
        ' and the primary key below then throws ConstraintException.
        Dim strSql As String = "SELECT LEGAJO AS CLAVE, " & NombreColumnaSql(drowCampo("campo").ToString) _
                                & " FROM (" & strBuild & ") AS SUB_CONSULTA" _
                                & " GROUP BY LEGAJO, " & NombreColumnaSql(drowCampo("campo").ToString)

        ' Passing the connection string makes the adapter create the connection and open and close
        ' it around Fill.
        Using da = New SqlClient.SqlDataAdapter(strSql, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
            da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
            da.Fill(dtOutput)
            dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
        End Using

        ' The layout row copies campo, so GrabarXLSX reads the data column named exactly as the
        ' selected attribute.
        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        Return dtOutput
    End Function

    ''' <summary>
    ''' Returns every employee with a receipt in the range plus one column with the MONTO sum of a
    ''' single concept type. campo must be one of the nine TOTAL_* names; any other value leaves the
    ''' aggregate empty and the SQL fails to run. The layout row is added before any query runs.
    ''' </summary>
    Private Function DataTableTotalTipo(ByVal drowCampo As DataRow, ByVal desde As String, ByVal hasta As String, ByVal dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = New DataTable
        Dim dtTempo As DataTable = New DataTable
        Dim strSqlLegajosPeriodo As String = ""
        Dim strSqlTotales As String = ""

        Dim strSelect As String = drowCampo("campo").ToString
        Select Case strSelect
            Case "TOTAL_REMUNERATIVO"
                ' The enumTipoConcepto member goes into the SQL as its numeric text through CByte
                ' and CStr, so each member must fit in a byte.
                strSqlTotales = "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.Remunerativo)) & " THEN MONTO ELSE 0 END) AS TOTAL_REMUNERATIVO"
            Case "TOTAL_DESCUENTO"
                ' Discounts are summed negated here, so TOTAL_DESCUENTO shows as negative; a
                ' TOTALES row sum over type columns then subtracts it without special handling.
                strSqlTotales = "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.Descuento)) & " THEN -MONTO ELSE 0 END) AS TOTAL_DESCUENTO"
            Case "TOTAL_SAC"
                strSqlTotales = "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.SAC)) & " THEN MONTO ELSE 0 END) AS TOTAL_SAC"
            Case "TOTAL_NO_REMUNERATIVO"
                strSqlTotales = "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.NoRemunerativo)) & " THEN MONTO ELSE 0 END) AS TOTAL_NO_REMUNERATIVO"
            Case "TOTAL_REDONDEO"
                strSqlTotales = "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.Redondeo)) & " THEN MONTO ELSE 0 END) AS TOTAL_REDONDEO"
            Case "TOTAL_ASIGNACION_FAMILIAR"
                strSqlTotales = "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.AsignacionFamiliar)) & " THEN MONTO ELSE 0 END) AS TOTAL_ASIGNACION_FAMILIAR"
            Case "TOTAL_RETENCION"
                strSqlTotales = "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.Retencion)) & " THEN MONTO ELSE 0 END) AS TOTAL_RETENCION"
            Case "TOTAL_CONTRIBUCION"
                strSqlTotales = "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.Contribucion)) & " THEN MONTO ELSE 0 END) AS TOTAL_CONTRIBUCION"
            Case "TOTAL_PROVISION_SAC"
                strSqlTotales = "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.Provision_SAC)) & " THEN MONTO ELSE 0 END) AS TOTAL_PROVISION_SAC"
        End Select

        Dim drow As DataRow

        drow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        ' The employee list comes from receipts alone, so employees with receipts but no concept
        ' rows still appear with 0.
        strSqlLegajosPeriodo = "SELECT LEGAJO AS CLAVE" _
                               & " FROM SJ_LIQUIDACIONES_RECIBOS" _
                               & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                               & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                               & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                               & " GROUP BY LEGAJO"

        Using da = New SqlClient.SqlDataAdapter(strSqlLegajosPeriodo, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
            da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
            da.Fill(dtOutput)
            dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
        End Using

        ' CASE ... ELSE 0 inside SUM makes employees without concepts of this type return 0 rather
        ' than NULL, while employees absent from the concept table are handled by the fill loop
        ' below.
        strSqlTotales = "SELECT LEGAJO AS CLAVE, " & strSqlTotales _
                        & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                        & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                        & " GROUP BY LEGAJO"

        Using da = New SqlClient.SqlDataAdapter(strSqlTotales, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
            da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
            da.Fill(dtTempo)
            dtTempo.PrimaryKey = {dtTempo.Columns("clave")}
        End Using

        ' The new column takes the type SQL returns for the sum, which GrabarXLSX_Formateo later
        ' uses to pick the number format.
        dtOutput.Columns.Add(New DataColumn(dtTempo.Columns(1).ColumnName, dtTempo.Columns(1).DataType))

        ' Employees missing from the totals get 0 instead of DBNull, so the sheet shows a number
        ' and SUM formulas include them.
        For Each drowDatosColumna As DataRow In dtOutput.Rows
            Dim drowTempo As DataRow = dtTempo.Rows.Find(drowDatosColumna("clave"))
            If Not IsNothing(drowTempo) Then
                drowDatosColumna(1) = drowTempo(1)
            Else
                drowDatosColumna(1) = 0
            End If
        Next

        Return dtOutput
    End Function

    ''' <summary>
    ''' Computes NETO or COMPROMISO from the nine per-type sums of the same range. The inner query
    ''' names them so the outer expression can combine them. Example for NETO: remunerativo 1000,
    ''' descuento 200, SAC 0, no remunerativo 100, redondeo 0.5, asignación 50, retención 30 gives
    ''' 1000 - 200 + 0 + 100 + 0.5 + 50 - 30 = 920.5. Any other campo leaves the expression empty
    ''' and the SQL fails.
    ''' </summary>
    Private Function DataTableCampoCalculado(ByVal drowCampo As DataRow, ByVal desde As String, ByVal hasta As String, ByVal dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = New DataTable
        Dim dtTempo As DataTable = New DataTable
        Dim strSqlLegajosPeriodo As String = ""
        Dim strSqlTotales As String = ""
        Dim strSqlCalculo As String = ""

        ' Unlike DataTableTotalTipo, TOTAL_DESCUENTO is summed positive here and subtracted in the
        ' formulas below.
        strSqlTotales = strSqlTotales & "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.Remunerativo)) & " THEN MONTO ELSE 0 END) AS TOTAL_REMUNERATIVO, "
        strSqlTotales = strSqlTotales & "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.Descuento)) & " THEN MONTO ELSE 0 END) AS TOTAL_DESCUENTO, "
        strSqlTotales = strSqlTotales & "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.SAC)) & " THEN MONTO ELSE 0 END) AS TOTAL_SAC, "
        strSqlTotales = strSqlTotales & "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.NoRemunerativo)) & " THEN MONTO ELSE 0 END) AS TOTAL_NO_REMUNERATIVO, "
        strSqlTotales = strSqlTotales & "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.Redondeo)) & " THEN MONTO ELSE 0 END) AS TOTAL_REDONDEO, "
        strSqlTotales = strSqlTotales & "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.AsignacionFamiliar)) & " THEN MONTO ELSE 0 END) AS TOTAL_ASIGNACION_FAMILIAR, "
        strSqlTotales = strSqlTotales & "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.Retencion)) & " THEN MONTO ELSE 0 END) AS TOTAL_RETENCION, "
        strSqlTotales = strSqlTotales & "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.Contribucion)) & " THEN MONTO ELSE 0 END) AS TOTAL_CONTRIBUCION, "
        strSqlTotales = strSqlTotales & "SUM(CASE WHEN TIPO = " & CStr(CByte(enumTipoConcepto.Provision_SAC)) & " THEN MONTO ELSE 0 END) AS TOTAL_PROVISION_SAC "
        ' The inner query keeps plain LEGAJO so the outer one can alias it CLAVE; its @desde and
        ' @hasta placeholders are bound to the outer command's parameters.
        strSqlTotales = "SELECT LEGAJO, " & strSqlTotales _
                        & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                        & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                        & " GROUP BY LEGAJO"

        Dim strSelect As String = drowCampo("campo").ToString
        Select Case strSelect
            Case "NETO"
                ' NETO subtracts discounts and retentions and leaves out contribution and SAC
                ' provision.
                strSqlCalculo = "TOTAL_REMUNERATIVO - TOTAL_DESCUENTO + TOTAL_SAC + TOTAL_NO_REMUNERATIVO + TOTAL_REDONDEO + TOTAL_ASIGNACION_FAMILIAR - TOTAL_RETENCION AS NETO"
            Case "COMPROMISO"
                ' COMPROMISO adds contributions and SAC provision to the same items and leaves
                ' retentions out.
                strSqlCalculo = "TOTAL_REMUNERATIVO - TOTAL_DESCUENTO + TOTAL_SAC + TOTAL_NO_REMUNERATIVO + TOTAL_REDONDEO + TOTAL_ASIGNACION_FAMILIAR + TOTAL_CONTRIBUCION + TOTAL_PROVISION_SAC AS COMPROMISO"
        End Select

        Dim drow As DataRow

        drow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        strSqlLegajosPeriodo = "SELECT LEGAJO AS CLAVE" _
                               & " FROM SJ_LIQUIDACIONES_RECIBOS" _
                               & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                               & " AND  LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                               & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                               & " GROUP BY LEGAJO"

        Using da = New SqlClient.SqlDataAdapter(strSqlLegajosPeriodo, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
            da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
            da.Fill(dtOutput)
            dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
        End Using

        ' The outer select returns one row per employee with concept rows, with the chosen formula
        ' as column 1, named NETO or COMPROMISO.
        strSqlCalculo = "SELECT LEGAJO AS CLAVE, " & strSqlCalculo _
                        & " FROM (" & strSqlTotales & ") AS SUB_CONSULTA"

        Using da = New SqlClient.SqlDataAdapter(strSqlCalculo, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
            da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
            da.Fill(dtTempo)
            dtTempo.PrimaryKey = {dtTempo.Columns("clave")}
        End Using

        ' The column name comes from the SQL alias, so it matches the campo stored in the layout
        ' row above.
        dtOutput.Columns.Add(New DataColumn(dtTempo.Columns(1).ColumnName, dtTempo.Columns(1).DataType))

        ' Employees with receipts but no concept rows in the range get 0, as in the other
        ' builders.
        For Each drowDatosColumna As DataRow In dtOutput.Rows
            Dim drowTempo As DataRow = dtTempo.Rows.Find(drowDatosColumna("clave"))
            If Not IsNothing(drowTempo) Then
                drowDatosColumna(1) = drowTempo(1)
            Else
                drowDatosColumna(1) = 0
            End If
        Next

        Return dtOutput
    End Function

    ''' <summary>
    ''' Returns CLAVE plus MONTO_&lt;code&gt; summed for one concept code, with rows whose TIPO is 2
    ''' counted negative. Example: MONTO 100 with TIPO 1 and 40 with TIPO 2 gives 60. Returns
    ''' Nothing without querying when the layout already holds this CAMPO, e.g. after a
    ''' TIPO_CONCEPTO column created MONTO_&lt;code&gt;. The layout row is still added, so the
    ''' column shows again with the existing data.
    ''' </summary>
    Private Function DataTableMontoConcepto(ByVal drowCampo As DataRow, ByVal desde As String, ByVal hasta As String, ByVal dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = Nothing

        ' The check runs against layout rows gathered so far, so it depends on template order:
        ' only columns processed earlier count.
        If dtDatosColumna.Select("CAMPO = '" & drowCampo("campo").ToString & "'").Count = 0 Then
            dtOutput = New DataTable
            Dim dtTempo As DataTable = New DataTable

            Dim strSqlLegajosPeriodo As String = "SELECT LEGAJO AS CLAVE" _
                                                 & " FROM SJ_LIQUIDACIONES_RECIBOS" _
                                                 & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                 & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                 & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                 & " GROUP BY LEGAJO"

            Using da = New SqlClient.SqlDataAdapter(strSqlLegajosPeriodo, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                da.Fill(dtOutput)
                dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
            End Using

            ' Mid from position 7 drops the six characters of "MONTO_"; campo "MONTO_123" yields
            ' "123". Leading zeros are kept, so the alias "MONTO_" & code reproduces campo
            ' exactly, the name GrabarXLSX looks up.
            Dim codigoConcepto As String = CodigoConceptoSql(drowCampo("campo").ToString, 7)
            ' The code was checked to be digits only, so it can be placed in the SQL text both as
            ' alias suffix and as the CODIGO value.
            Dim strSqlMontosConcepto As String = "SELECT LEGAJO AS CLAVE, SUM(MONTO * (CASE WHEN TIPO <> 2 THEN 1 ELSE -1 END)) AS MONTO_" & codigoConcepto _
                          & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                          & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                          & " AND CODIGO = " & codigoConcepto _
                          & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                          & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                          & " GROUP BY LEGAJO"

            Using da = New SqlClient.SqlDataAdapter(strSqlMontosConcepto, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                da.Fill(dtTempo)
                dtTempo.PrimaryKey = {dtTempo.Columns("clave")}
            End Using

            ' The added column's name equals campo, so the merge in GenerarXLSX and the cell
            ' lookup in GrabarXLSX find it.
            dtOutput.Columns.Add(New DataColumn(dtTempo.Columns(1).ColumnName, dtTempo.Columns(1).DataType))

            ' Employees with receipts in the range but no row for this code get 0.
            For Each drowDatosColumna As DataRow In dtOutput.Rows
                Dim drowTempo As DataRow = dtTempo.Rows.Find(drowDatosColumna("clave"))
                If Not IsNothing(drowTempo) Then
                    drowDatosColumna(1) = drowTempo(1)
                Else
                    drowDatosColumna(1) = 0
                End If
            Next
        End If

        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        Return dtOutput
    End Function

    ''' <summary>
    ''' Same flow as DataTableMontoConcepto for IMPORTE_&lt;code&gt;, but IMPORTE is summed without
    ''' any sign change by TIPO.
    ''' </summary>
    Private Function DataTableImporteConcepto(ByVal drowCampo As DataRow, ByVal desde As String, ByVal hasta As String, ByVal dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = Nothing
        Dim strSqlImportesConcepto As String = ""

        If dtDatosColumna.Select("CAMPO = '" & drowCampo("campo").ToString & "'").Count = 0 Then
            dtOutput = New DataTable
            Dim dtTempo As DataTable = New DataTable

            Dim strSqlLegajosPeriodo As String = "SELECT LEGAJO AS CLAVE" _
                                                 & " FROM SJ_LIQUIDACIONES_RECIBOS" _
                                                 & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                 & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                 & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                 & " GROUP BY LEGAJO"

            Using da = New SqlClient.SqlDataAdapter(strSqlLegajosPeriodo, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                da.Fill(dtOutput)
                dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
            End Using

            ' Position 9 skips the eight characters of "IMPORTE_"; "IMPORTE_045" yields "045".
            Dim codigoConcepto As String = CodigoConceptoSql(drowCampo("campo").ToString, 9)
            strSqlImportesConcepto = "SELECT LEGAJO AS CLAVE, SUM(IMPORTE) AS IMPORTE_" & codigoConcepto _
                                     & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                                     & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                     & " AND CODIGO = " & codigoConcepto _
                                     & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                     & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                     & " GROUP BY LEGAJO"

            Using da = New SqlClient.SqlDataAdapter(strSqlImportesConcepto, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                da.Fill(dtTempo)
                dtTempo.PrimaryKey = {dtTempo.Columns("clave")}
            End Using

            ' The IMPORTE_<code> column takes the sum's SQL type, which controls its number format
            ' in the sheet.
            dtOutput.Columns.Add(New DataColumn(dtTempo.Columns(1).ColumnName, dtTempo.Columns(1).DataType))

            For Each drowDatosColumna As DataRow In dtOutput.Rows
                Dim drowTempo As DataRow = dtTempo.Rows.Find(drowDatosColumna("clave"))
                If Not IsNothing(drowTempo) Then
                    drowDatosColumna(1) = drowTempo(1)
                Else
                    drowDatosColumna(1) = 0
                End If
            Next
        End If

        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        Return dtOutput
    End Function

    ''' <summary>
    ''' Same flow for PORCENTAJE_&lt;code&gt;. Percentages are summed over every period in the
    ''' range, so 10 in two periods shows 20.
    ''' </summary>
    Private Function DataTablePorcentajeConcepto(ByVal drowCampo As DataRow, ByVal desde As String, ByVal hasta As String, ByVal dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = Nothing
        Dim strSqlPorcentajesConcepto As String = ""

        If dtDatosColumna.Select("CAMPO = '" & drowCampo("campo").ToString & "'").Count = 0 Then
            dtOutput = New DataTable
            Dim dtTempo As DataTable = New DataTable

            Dim strSqlLegajosPeriodo As String = "SELECT LEGAJO AS CLAVE" _
                                                 & " FROM SJ_LIQUIDACIONES_RECIBOS" _
                                                 & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                 & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                 & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                 & " GROUP BY LEGAJO"

            Using da = New SqlClient.SqlDataAdapter(strSqlLegajosPeriodo, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                da.Fill(dtOutput)
                dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
            End Using

            ' Position 12 skips the eleven characters of "PORCENTAJE_"; "PORCENTAJE_7" yields "7".
            Dim codigoConcepto As String = CodigoConceptoSql(drowCampo("campo").ToString, 12)
            strSqlPorcentajesConcepto = "SELECT LEGAJO AS CLAVE, SUM(PORCENTAJE) AS PORCENTAJE_" & codigoConcepto _
                                        & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                                        & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                        & " AND CODIGO = " & codigoConcepto _
                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                        & " GROUP BY LEGAJO"

            Using da = New SqlClient.SqlDataAdapter(strSqlPorcentajesConcepto, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                da.Fill(dtTempo)
                dtTempo.PrimaryKey = {dtTempo.Columns("clave")}
            End Using

            dtOutput.Columns.Add(New DataColumn(dtTempo.Columns(1).ColumnName, dtTempo.Columns(1).DataType))

            For Each drowDatosColumna As DataRow In dtOutput.Rows
                Dim drowTempo As DataRow = dtTempo.Rows.Find(drowDatosColumna("clave"))
                If Not IsNothing(drowTempo) Then
                    drowDatosColumna(1) = drowTempo(1)
                Else
                    drowDatosColumna(1) = 0
                End If
            Next
        End If

        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        Return dtOutput
    End Function

    ''' <summary>
    ''' Same flow for PRECIO_&lt;code&gt;; prices are added across periods rather than averaged.
    ''' </summary>
    Private Function DataTablePrecioConcepto(ByVal drowCampo As DataRow, ByVal desde As String, ByVal hasta As String, ByVal dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = Nothing
        Dim strSqlPreciosConcepto As String = ""

        If dtDatosColumna.Select("CAMPO = '" & drowCampo("campo").ToString & "'").Count = 0 Then
            dtOutput = New DataTable
            Dim dtTempo As DataTable = New DataTable

            Dim strSqlLegajosPeriodo As String = "SELECT LEGAJO AS CLAVE" _
                                                 & " FROM SJ_LIQUIDACIONES_RECIBOS" _
                                                 & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                 & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                 & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                 & " GROUP BY LEGAJO"

            Using da = New SqlClient.SqlDataAdapter(strSqlLegajosPeriodo, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                da.Fill(dtOutput)
                dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
            End Using

            ' Position 8 skips the seven characters of "PRECIO_"; "PRECIO_300" yields "300".
            Dim codigoConcepto As String = CodigoConceptoSql(drowCampo("campo").ToString, 8)
            strSqlPreciosConcepto = "SELECT LEGAJO AS CLAVE, SUM(PRECIO) AS PRECIO_" & codigoConcepto _
                                    & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                                    & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                    & " AND CODIGO = " & codigoConcepto _
                                    & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                    & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                    & " GROUP BY LEGAJO"

            Using da = New SqlClient.SqlDataAdapter(strSqlPreciosConcepto, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                da.Fill(dtTempo)
                dtTempo.PrimaryKey = {dtTempo.Columns("clave")}
            End Using

            dtOutput.Columns.Add(New DataColumn(dtTempo.Columns(1).ColumnName, dtTempo.Columns(1).DataType))

            For Each drowDatosColumna As DataRow In dtOutput.Rows
                Dim drowTempo As DataRow = dtTempo.Rows.Find(drowDatosColumna("clave"))
                If Not IsNothing(drowTempo) Then
                    drowDatosColumna(1) = drowTempo(1)
                Else
                    drowDatosColumna(1) = 0
                End If
            Next
        End If

        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        Return dtOutput
    End Function

    ''' <summary>
    ''' Same flow for CANTIDAD_&lt;code&gt;, summing quantities across the range.
    ''' </summary>
    Private Function DataTableCantidadConcepto(ByVal drowCampo As DataRow, ByVal desde As String, ByVal hasta As String, ByVal dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = Nothing
        Dim strSqlCantidadesConcepto As String = ""

        If dtDatosColumna.Select("CAMPO = '" & drowCampo("campo").ToString & "'").Count = 0 Then
            dtOutput = New DataTable
            Dim dtTempo As DataTable = New DataTable

            Dim strSqlLegajosPeriodo As String = "SELECT LEGAJO AS CLAVE" _
                                                 & " FROM SJ_LIQUIDACIONES_RECIBOS" _
                                                 & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                 & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                 & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                 & " GROUP BY LEGAJO"

            Using da = New SqlClient.SqlDataAdapter(strSqlLegajosPeriodo, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                da.Fill(dtOutput)
                dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
            End Using

            ' Position 10 skips the nine characters of "CANTIDAD_"; "CANTIDAD_12" yields "12".
            Dim codigoConcepto As String = CodigoConceptoSql(drowCampo("campo").ToString, 10)
            strSqlCantidadesConcepto = "SELECT LEGAJO AS CLAVE, SUM(CANTIDAD) AS CANTIDAD_" & codigoConcepto _
                                       & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                                       & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                       & " AND CODIGO = " & codigoConcepto _
                                       & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                       & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                       & " GROUP BY LEGAJO"

            Using da = New SqlClient.SqlDataAdapter(strSqlCantidadesConcepto, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                da.Fill(dtTempo)
                dtTempo.PrimaryKey = {dtTempo.Columns("clave")}
            End Using

            dtOutput.Columns.Add(New DataColumn(dtTempo.Columns(1).ColumnName, dtTempo.Columns(1).DataType))

            For Each drowDatosColumna As DataRow In dtOutput.Rows
                Dim drowTempo As DataRow = dtTempo.Rows.Find(drowDatosColumna("clave"))
                If Not IsNothing(drowTempo) Then
                    drowDatosColumna(1) = drowTempo(1)
                Else
                    drowDatosColumna(1) = 0
                End If
            Next
        End If

        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        Return dtOutput
    End Function

    ''' <summary>
    ''' Expands one template row into many data columns: for each concept code of the chosen type in
    ''' the range, one column per selected aggregate named aggregate_code. Example: MONTO and
    ''' CANTIDAD selected with codes 10 and 20 gives MONTO_10, CANTIDAD_10, MONTO_20, CANTIDAD_20.
    ''' It returns the base table even when no code matches, leaving only CLAVE.
    ''' </summary>
    Private Function DataTableTipoConcepto(ByVal drowCampo As DataRow, ByVal desde As String, ByVal hasta As String, ByVal dtDatosColumna As DataTable) As DataTable
        Dim dtOutput As DataTable = New DataTable
        Dim strBuildDatos As String = ""

        Dim strSqlLegajosPeriodo As String = "SELECT LEGAJO AS CLAVE" _
                                                & " FROM SJ_LIQUIDACIONES_RECIBOS" _
                                                & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                & " GROUP BY LEGAJO"

        Using da = New SqlClient.SqlDataAdapter(strSqlLegajosPeriodo, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
            da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
            da.Fill(dtOutput)
            dtOutput.PrimaryKey = {dtOutput.Columns("clave")}
        End Using

        ' The flag columns must hold values; DecodificarXML fills them for TIPO_CONCEPTO rows. The
        ' aggregates are appended in the fixed order MONTO, IMPORTE, PORCENTAJE, PRECIO, CANTIDAD.
        If CBool(drowCampo("monto")) Then
            ' Same signed sum as DataTableMontoConcepto, so MONTO_<code> means the same whichever
            ' builder produced it.
            strBuildDatos = strBuildDatos & "SUM(MONTO * (CASE WHEN TIPO <> 2 THEN 1 ELSE -1 END)) AS MONTO, "
        End If
        If CBool(drowCampo("importe")) Then
            strBuildDatos = strBuildDatos & "SUM(IMPORTE) AS IMPORTE, "
        End If
        If CBool(drowCampo("porcentaje")) Then
            strBuildDatos = strBuildDatos & "SUM(PORCENTAJE) AS PORCENTAJE, "
        End If
        If CBool(drowCampo("precio")) Then
            strBuildDatos = strBuildDatos & "SUM(PRECIO) AS PRECIO, "
        End If
        If CBool(drowCampo("cantidad")) Then
            strBuildDatos = strBuildDatos & "SUM(CANTIDAD) AS CANTIDAD, "
        End If
        ' At least one flag must be True; with none the string is empty and Left with length -2
        ' throws ArgumentException.
        strBuildDatos = Left(strBuildDatos, strBuildDatos.Length - 2)

        Dim dtCodigoConcepto As DataTable = New DataTable

        ' Reads the distinct concept codes of the selected type within the range, in ascending
        ' order. A campo outside these eleven TIPO_* names leaves dtCodigoConcepto empty and no
        ' columns are added.
        Select Case drowCampo("campo").ToString
            Case "TIPO_REMUNERATIVO"
                Using da = New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                        & " AND TIPO = " & CStr(CByte(enumTipoConcepto.Remunerativo)) _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                        & " GROUP BY CODIGO ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                    da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                    da.Fill(dtCodigoConcepto)
                End Using
            Case "TIPO_DESCUENTO"
                Using da = New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                        & " AND TIPO = " & CStr(CByte(enumTipoConcepto.Descuento)) _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                        & " GROUP BY CODIGO ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                    da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                    da.Fill(dtCodigoConcepto)
                End Using
            Case "TIPO_SAC"
                Using da = New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                        & " AND TIPO = " & CStr(CByte(enumTipoConcepto.SAC)) _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                        & " GROUP BY CODIGO ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                    da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                    da.Fill(dtCodigoConcepto)
                End Using
            Case "TIPO_NO_REMUNERATIVO"
                Using da = New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                        & " AND TIPO = " & CStr(CByte(enumTipoConcepto.NoRemunerativo)) _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                        & " GROUP BY CODIGO ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                    da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                    da.Fill(dtCodigoConcepto)
                End Using
            Case "TIPO_REDONDEO"
                Using da = New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                        & " AND TIPO = " & CStr(CByte(enumTipoConcepto.Redondeo)) _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                        & " GROUP BY CODIGO ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                    da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                    da.Fill(dtCodigoConcepto)
                End Using
            Case "TIPO_ASIGNACION_FAMILIAR"
                Using da = New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                        & " AND TIPO = " & CStr(CByte(enumTipoConcepto.AsignacionFamiliar)) _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                        & " GROUP BY CODIGO ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                    da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                    da.Fill(dtCodigoConcepto)
                End Using
            Case "TIPO_RETENCION"
                Using da = New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                        & " AND TIPO = " & CStr(CByte(enumTipoConcepto.Retencion)) _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                        & " GROUP BY CODIGO ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                    da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                    da.Fill(dtCodigoConcepto)
                End Using
            Case "TIPO_CONTRIBUCION"
                Using da = New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                        & " AND TIPO = " & CStr(CByte(enumTipoConcepto.Contribucion)) _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                        & " GROUP BY CODIGO ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                    da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                    da.Fill(dtCodigoConcepto)
                End Using
            Case "TIPO_PROVISION_SAC"
                Using da = New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                        & " AND TIPO = " & CStr(CByte(enumTipoConcepto.Provision_SAC)) _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                        & " GROUP BY CODIGO ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                    da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                    da.Fill(dtCodigoConcepto)
                End Using
            Case "TIPO_NETO"
                Using da = New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                        & " AND TIPO = " & CStr(CByte(enumTipoConcepto.Neto)) _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                        & " GROUP BY CODIGO ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                    da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                    da.Fill(dtCodigoConcepto)
                End Using
            Case "TIPO_OTRO"
                Using da = New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                                        & " AND TIPO = " & CStr(CByte(enumTipoConcepto.Otro)) _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                                                        & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                                                        & " GROUP BY CODIGO ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                    da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                    da.Fill(dtCodigoConcepto)
                End Using
        End Select

        ' One query per code, so the count of database round trips grows with the number of codes
        ' found.
        For Each drowCodigo As DataRow In dtCodigoConcepto.Rows
            Dim strSqlTipoConcepto As String = "SELECT LEGAJO AS CLAVE, " & strBuildDatos _
                          & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                          & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                          & " AND CODIGO = " & drowCodigo("codigo").ToString _
                          & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde" _
                          & " AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta" _
                          & " GROUP BY LEGAJO"

            Dim dtTempo As DataTable = New DataTable

            Using da = New SqlClient.SqlDataAdapter(strSqlTipoConcepto, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                da.Fill(dtTempo)
                dtTempo.PrimaryKey = {dtTempo.Columns("clave")}
            End Using

            For nColumna As Integer = 1 To dtTempo.Columns.Count - 1
                ' A name already in the layout is skipped, so dtOutput never carries a column
                ' GenerarXLSX would fail to add again; the earlier data stays in use.
                If dtDatosColumna.Select("CAMPO = '" & dtTempo.Columns(nColumna).ColumnName & "_" & drowCodigo("codigo").ToString & "'").Count = 0 Then
                    dtOutput.Columns.Add(New DataColumn(dtTempo.Columns(nColumna).ColumnName & "_" & drowCodigo("codigo").ToString, dtTempo.Columns(nColumna).DataType))
                End If
            Next

            ' Values are copied only into columns added above; employees missing from dtTempo get
            ' 0 in each of them.
            For Each drowDatosColumna As DataRow In dtOutput.Rows
                Dim drowTempo As DataRow = dtTempo.Rows.Find(drowDatosColumna("clave"))
                If Not IsNothing(drowTempo) Then
                    For nColumna As Integer = 1 To dtTempo.Columns.Count - 1
                        If dtOutput.Columns.Contains(dtTempo.Columns(nColumna).ColumnName & "_" & drowCodigo("codigo").ToString) Then
                            drowDatosColumna(dtTempo.Columns(nColumna).ColumnName & "_" & drowCodigo("codigo").ToString) = drowTempo(nColumna)
                        End If
                    Next
                Else
                    For nColumna As Integer = 1 To dtTempo.Columns.Count - 1
                        If dtOutput.Columns.Contains(dtTempo.Columns(nColumna).ColumnName & "_" & drowCodigo("codigo").ToString) Then
                            drowDatosColumna(dtTempo.Columns(nColumna).ColumnName & "_" & drowCodigo("codigo").ToString) = 0
                        End If
                    Next
                End If
            Next

            ' A layout row is added for every aggregate, whether or not its column was new. The
            ' caption reads "code - description - [MONTO]", and totaliza comes from the matching
            ' TOTALIZA_* flag of the template row.
            For nColumna As Integer = 1 To dtTempo.Columns.Count - 1
                Dim drow As DataRow = dtDatosColumna.NewRow
                drow("campo") = dtTempo.Columns(nColumna).ColumnName & "_" & drowCodigo("codigo").ToString
                ' The concept description is looked up by the integer value of the code, so "045"
                ' and "45" share a description.
                drow("leyenda") = drowCodigo("codigo").ToString & " - " & oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(drowCodigo("codigo"))) & " - [" & dtTempo.Columns(nColumna).ColumnName & "]"
                Select Case dtTempo.Columns(nColumna).ColumnName
                    Case "MONTO"
                        drow("totaliza") = drowCampo("totaliza_monto")
                    Case "IMPORTE"
                        drow("totaliza") = drowCampo("totaliza_importe")
                    Case "PORCENTAJE"
                        drow("totaliza") = drowCampo("totaliza_porcentaje")
                    Case "PRECIO"
                        drow("totaliza") = drowCampo("totaliza_precio")
                    Case "CANTIDAD"
                        drow("totaliza") = drowCampo("totaliza_cantidad")
                End Select
                dtDatosColumna.Rows.Add(drow)
            Next
        Next

        Return dtOutput
    End Function

    ''' <summary>
    ''' Wraps a name in SQL Server brackets, doubling each "]" so it stays inside the identifier;
    ''' "A]B" becomes "[A]]B]".
    ''' </summary>
    Private Shared Function NombreColumnaSql(ByVal nombre As String) As String
        Return "[" & nombre.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Returns campo from 1-based position inicio after checking it is all digits.
    ''' NumberStyles.None rejects signs, spaces and separators, and TryParse also fails on empty
    ''' text or values beyond Int32, so anything else throws FormatException naming campo. Example:
    ''' ("PRECIO_045", 8) returns "045", not 45.
    ''' </summary>
    Private Shared Function CodigoConceptoSql(ByVal campo As String, ByVal inicio As Integer) As String
        Dim codigo As String = Mid(campo, inicio)
        Dim valor As Integer
        If Not Integer.TryParse(codigo, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, valor) Then
            Throw New FormatException("Código de concepto inválido: " & campo)
        End If
        Return codigo
    End Function

    ''' <summary>
    ''' With XmlResolver set to Nothing, the document does not fetch external DTDs or entities while
    ''' loading from the file.
    ''' </summary>
    Public Sub LoadArchivoXML(ByVal pPath As String)
        Dim Doc As New Xml.XmlDocument
        Doc.XmlResolver = Nothing
        Doc.Load(pPath)
        Me.DecodificarXML(Doc)
    End Sub

    ''' <summary>
    ''' Same as LoadArchivoXML but parses XML text already in memory.
    ''' </summary>
    Public Sub LoadCadenaXML(CadenaXML As String)
        Dim Doc As New Xml.XmlDocument
        Doc.XmlResolver = Nothing
        Doc.LoadXml(CadenaXML)
        Me.DecodificarXML(Doc)
    End Sub

    ''' <summary>
    ''' Reads the children of PLANTILLA_XLSX by position, not name, matching the order CodigoXML
    ''' writes: 0 VERSION, 1 to 3 titles, 4 to 9 page settings, 10 and 11 font, 12 to 16 shading and
    ''' lines, 17 ORDEN, 18 GRUPO, 19 FILTRO, 20 TOTALES_FILA, 21 COLUMNAS. Any extra node before
    ''' COLUMNAS shifts every index, including an XML comment.
    ''' </summary>
    Private Sub DecodificarXML(ByVal DocX As Xml.XmlDocument)
        ' The template is replaced, not appended to. A parse error part-way leaves the fields read
        ' so far updated and dtColumnas partly filled.
        dtColumnas.Rows.Clear()
        Dim EstructuraPadre As Xml.XmlNode
        ' A root with another name makes EstructuraPadre Nothing, and the next line then throws
        ' NullReferenceException.
        EstructuraPadre = DocX.SelectSingleNode("PLANTILLA_XLSX")
        Dim EstructuraVersion As String = EstructuraPadre.ChildNodes(0).InnerText

        titulo1 = EstructuraPadre.ChildNodes(1).InnerText
        titulo2 = EstructuraPadre.ChildNodes(2).InnerText
        titulo3 = EstructuraPadre.ChildNodes(3).InnerText
        ' Short.Parse follows the current culture and throws on empty text, non-numeric text or
        ' values outside the Short range.
        orientacion = Short.Parse(EstructuraPadre.ChildNodes(4).InnerText)
        tamano_papel = Short.Parse(EstructuraPadre.ChildNodes(5).InnerText)
        tipo_ajuste = Short.Parse(EstructuraPadre.ChildNodes(6).InnerText)
        ' Val reads digits up to the first character it cannot use and ignores leading spaces, so
        ' " 100" written by Str reads back as 100.
        ajustar_porcentaje = Val(EstructuraPadre.ChildNodes(7).InnerText)
        ajustar_ancho = Short.Parse(EstructuraPadre.ChildNodes(8).InnerText)
        ajustar_largo = Short.Parse(EstructuraPadre.ChildNodes(9).InnerText)
        fuente = EstructuraPadre.ChildNodes(10).InnerText
        ' Decimal.Parse here and ToString in CodigoXML both use the current culture, so the value
        ' reads back as written under the same culture.
        tamano_fuente = Decimal.Parse(EstructuraPadre.ChildNodes(11).InnerText)
        ' Boolean.Parse accepts "True" and "False" in any case, which is what Boolean.ToString
        ' writes in CodigoXML.
        sombrear_titulos_columna = Boolean.Parse(EstructuraPadre.ChildNodes(12).InnerText)
        sombrear_intercalado = Boolean.Parse(EstructuraPadre.ChildNodes(13).InnerText)
        sombrear_totales_columna = Boolean.Parse(EstructuraPadre.ChildNodes(14).InnerText)
        separar_columnas_lineas = Boolean.Parse(EstructuraPadre.ChildNodes(15).InnerText)
        separar_filas_lineas = Boolean.Parse(EstructuraPadre.ChildNodes(16).InnerText)
        CampoOrderBy = EstructuraPadre.ChildNodes(17).InnerText
        CampoGroupBy = EstructuraPadre.ChildNodes(18).InnerText
        filtro = EstructuraPadre.ChildNodes(19).InnerText
        totales_fila = Boolean.Parse(EstructuraPadre.ChildNodes(20).InnerText)

        Dim EstructuraColumnas = EstructuraPadre.ChildNodes(21)

        ' Each COLUMNA must hold CAMPO, LEYENDA, TIPO and TOTALIZA as its first four children, in
        ' that order.
        For nColumna As Integer = 0 To EstructuraColumnas.ChildNodes.Count - 1
            Dim drow As DataRow = dtColumnas.NewRow
            drow("campo") = EstructuraColumnas.ChildNodes(nColumna).ChildNodes(0).InnerText
            drow("leyenda") = EstructuraColumnas.ChildNodes(nColumna).ChildNodes(1).InnerText
            drow("tipo") = EstructuraColumnas.ChildNodes(nColumna).ChildNodes(2).InnerText
            ' The text "True" or "False" is converted by the Boolean column when it is stored in
            ' the row.
            drow("totaliza") = EstructuraColumnas.ChildNodes(nColumna).ChildNodes(3).InnerText

            ' The aggregate flags are attributes of the CAMPO element. All ten must be present,
            ' since GetNamedItem returns Nothing for a missing one and reading InnerText then
            ' throws.
            If EstructuraColumnas.ChildNodes(nColumna).ChildNodes(2).InnerText = "TIPO_CONCEPTO" Then
                drow("monto") = CBool(EstructuraColumnas.ChildNodes(nColumna).ChildNodes(0).Attributes.GetNamedItem("MONTO").InnerText)
                drow("importe") = CBool(EstructuraColumnas.ChildNodes(nColumna).ChildNodes(0).Attributes.GetNamedItem("IMPORTE").InnerText)
                drow("porcentaje") = CBool(EstructuraColumnas.ChildNodes(nColumna).ChildNodes(0).Attributes.GetNamedItem("PORCENTAJE").InnerText)
                drow("precio") = CBool(EstructuraColumnas.ChildNodes(nColumna).ChildNodes(0).Attributes.GetNamedItem("PRECIO").InnerText)
                drow("cantidad") = CBool(EstructuraColumnas.ChildNodes(nColumna).ChildNodes(0).Attributes.GetNamedItem("CANTIDAD").InnerText)

                drow("totaliza_monto") = CBool(EstructuraColumnas.ChildNodes(nColumna).ChildNodes(0).Attributes.GetNamedItem("TOTALIZA_MONTO").InnerText)
                drow("totaliza_importe") = CBool(EstructuraColumnas.ChildNodes(nColumna).ChildNodes(0).Attributes.GetNamedItem("TOTALIZA_IMPORTE").InnerText)
                drow("totaliza_porcentaje") = CBool(EstructuraColumnas.ChildNodes(nColumna).ChildNodes(0).Attributes.GetNamedItem("TOTALIZA_PORCENTAJE").InnerText)
                drow("totaliza_precio") = CBool(EstructuraColumnas.ChildNodes(nColumna).ChildNodes(0).Attributes.GetNamedItem("TOTALIZA_PRECIO").InnerText)
                drow("totaliza_cantidad") = CBool(EstructuraColumnas.ChildNodes(nColumna).ChildNodes(0).Attributes.GetNamedItem("TOTALIZA_CANTIDAD").InnerText)
            End If
            ' Adding a second row with an existing CAMPO throws ConstraintException through the
            ' primary key set in New.
            dtColumnas.Rows.Add(drow)
        Next
    End Sub

    ''' <summary>
    ''' Save writes the document to pPath, replacing an existing file of that name.
    ''' </summary>
    Public Sub GrabarXML(ByVal pPath As String)
        Dim Doc As Xml.XmlDocument = CodigoXML()
        Doc.Save(pPath)
    End Sub

    ''' <summary>
    ''' Builds the template XML in exactly the order DecodificarXML reads by position, so the two
    ''' must be changed together.
    ''' </summary>
    Public Function CodigoXML() As Xml.XmlDocument
        Dim Doc As New Xml.XmlDocument
        Dim newEstructuraPadre As Xml.XmlElement
        newEstructuraPadre = Doc.CreateElement("PLANTILLA_XLSX")

        Dim newEstructuraVersion As Xml.XmlElement
        newEstructuraVersion = Doc.CreateElement("VERSION")
        ' The version is written as "1"; DecodificarXML reads it into a local value.
        newEstructuraVersion.AppendChild(Doc.CreateTextNode("1"))
        newEstructuraPadre.AppendChild(newEstructuraVersion)

        Dim newTitulo1 As Xml.XmlElement = Doc.CreateElement("TITULO1")
        newTitulo1.AppendChild(Doc.CreateTextNode(titulo1))
        newEstructuraPadre.AppendChild(newTitulo1)

        Dim newTitulo2 As Xml.XmlElement = Doc.CreateElement("TITULO2")
        newTitulo2.AppendChild(Doc.CreateTextNode(titulo2))
        newEstructuraPadre.AppendChild(newTitulo2)

        Dim newTitulo3 As Xml.XmlElement = Doc.CreateElement("TITULO3")
        newTitulo3.AppendChild(Doc.CreateTextNode(titulo3))
        newEstructuraPadre.AppendChild(newTitulo3)

        Dim newOrientacion As Xml.XmlElement = Doc.CreateElement("ORIENTACION")
        newOrientacion.AppendChild(Doc.CreateTextNode(orientacion.ToString))
        newEstructuraPadre.AppendChild(newOrientacion)

        Dim newTamanoPapel As Xml.XmlElement = Doc.CreateElement("TAMANO_PAPEL")
        newTamanoPapel.AppendChild(Doc.CreateTextNode(tamano_papel.ToString))
        newEstructuraPadre.AppendChild(newTamanoPapel)

        Dim newTipoAjuste As Xml.XmlElement = Doc.CreateElement("TIPO_AJUSTE")
        newTipoAjuste.AppendChild(Doc.CreateTextNode(tipo_ajuste.ToString))
        newEstructuraPadre.AppendChild(newTipoAjuste)

        Dim newAjustarPorcentaje As Xml.XmlElement = Doc.CreateElement("AJUSTAR_PORCENTAJE")
        ' Str always uses a period and puts a leading space on positive numbers, e.g. 100 becomes
        ' " 100", which Val reads back unchanged.
        newAjustarPorcentaje.AppendChild(Doc.CreateTextNode(Str(ajustar_porcentaje)))
        newEstructuraPadre.AppendChild(newAjustarPorcentaje)

        Dim newAjustarAncho As Xml.XmlElement = Doc.CreateElement("AJUSTAR_ANCHO")
        newAjustarAncho.AppendChild(Doc.CreateTextNode(ajustar_ancho.ToString))
        newEstructuraPadre.AppendChild(newAjustarAncho)

        Dim newAjustarLargo As Xml.XmlElement = Doc.CreateElement("AJUSTAR_LARGO")
        newAjustarLargo.AppendChild(Doc.CreateTextNode(ajustar_largo.ToString))
        newEstructuraPadre.AppendChild(newAjustarLargo)

        Dim newFuente As Xml.XmlElement = Doc.CreateElement("FUENTE")
        newFuente.AppendChild(Doc.CreateTextNode(fuente))
        newEstructuraPadre.AppendChild(newFuente)

        Dim newTamanoFuente As Xml.XmlElement = Doc.CreateElement("TAMANO_FUENTE")
        newTamanoFuente.AppendChild(Doc.CreateTextNode(tamano_fuente.ToString))
        newEstructuraPadre.AppendChild(newTamanoFuente)

        Dim newSombrearTitulos As Xml.XmlElement = Doc.CreateElement("SOMBREAR_TITULOS")
        newSombrearTitulos.AppendChild(Doc.CreateTextNode(sombrear_titulos_columna.ToString))
        newEstructuraPadre.AppendChild(newSombrearTitulos)

        Dim newSombrearIntercalado As Xml.XmlElement = Doc.CreateElement("SOMBREAR_INTERCALADO")
        newSombrearIntercalado.AppendChild(Doc.CreateTextNode(sombrear_intercalado.ToString))
        newEstructuraPadre.AppendChild(newSombrearIntercalado)

        Dim newSombrearTotales As Xml.XmlElement = Doc.CreateElement("SOMBREAR_TOTALES_COLUMNA")
        newSombrearTotales.AppendChild(Doc.CreateTextNode(sombrear_totales_columna.ToString))
        newEstructuraPadre.AppendChild(newSombrearTotales)

        Dim newSepararColumnasLineas As Xml.XmlElement = Doc.CreateElement("SEPARAR_COLUMNAS_LINEAS")
        newSepararColumnasLineas.AppendChild(Doc.CreateTextNode(separar_columnas_lineas.ToString))
        newEstructuraPadre.AppendChild(newSepararColumnasLineas)

        Dim newSepararFilasLineas As Xml.XmlElement = Doc.CreateElement("SEPARAR_FILAS_LINEAS")
        newSepararFilasLineas.AppendChild(Doc.CreateTextNode(separar_filas_lineas.ToString))
        newEstructuraPadre.AppendChild(newSepararFilasLineas)

        Dim newCampoOrderBy As Xml.XmlElement = Doc.CreateElement("ORDEN")
        newCampoOrderBy.AppendChild(Doc.CreateTextNode(CampoOrderBy))
        newEstructuraPadre.AppendChild(newCampoOrderBy)

        Dim newCampoGroupBy As Xml.XmlElement = Doc.CreateElement("GRUPO")
        newCampoGroupBy.AppendChild(Doc.CreateTextNode(CampoGroupBy))
        newEstructuraPadre.AppendChild(newCampoGroupBy)

        Dim newFiltro As Xml.XmlElement = Doc.CreateElement("FILTRO")
        newFiltro.AppendChild(Doc.CreateTextNode(filtro))
        newEstructuraPadre.AppendChild(newFiltro)

        Dim newTotalesFila As Xml.XmlElement = Doc.CreateElement("TOTALES_FILA")
        newTotalesFila.AppendChild(Doc.CreateTextNode(totales_fila.ToString))
        newEstructuraPadre.AppendChild(newTotalesFila)

        Dim newEstructuraColumnas As Xml.XmlElement = Doc.CreateElement("COLUMNAS")

        For nColumna As Integer = 0 To dtColumnas.Rows.Count - 1
            Dim newEstructuraColumna As Xml.XmlNode = newEstructuraColumnas.AppendChild(Doc.CreateElement("COLUMNA"))
            ' The element order CAMPO, LEYENDA, TIPO, TOTALIZA sets the child positions 0 to 3
            ' that DecodificarXML expects.
            newEstructuraColumna.AppendChild(Doc.CreateElement("CAMPO")).AppendChild(Doc.CreateTextNode(dtColumnas.Rows(nColumna)("campo").ToString))
            newEstructuraColumna.AppendChild(Doc.CreateElement("LEYENDA")).AppendChild(Doc.CreateTextNode(dtColumnas.Rows(nColumna)("leyenda").ToString))
            newEstructuraColumna.AppendChild(Doc.CreateElement("TIPO")).AppendChild(Doc.CreateTextNode(dtColumnas.Rows(nColumna)("tipo").ToString))
            newEstructuraColumna.AppendChild(Doc.CreateElement("TOTALIZA")).AppendChild(Doc.CreateTextNode(dtColumnas.Rows(nColumna)("totaliza").ToString))

            ' Flags are written only for TIPO_CONCEPTO rows, where they hold values; other rows
            ' would only have empty fields.
            If dtColumnas.Rows(nColumna)("tipo").ToString = "TIPO_CONCEPTO" Then
                ' The node's default indexer returns its first child element named CAMPO, just
                ' appended above, so the attributes land where DecodificarXML reads them.
                newEstructuraColumna("CAMPO").SetAttribute("MONTO", dtColumnas.Rows(nColumna)("monto").ToString)
                newEstructuraColumna("CAMPO").SetAttribute("TOTALIZA_MONTO", dtColumnas.Rows(nColumna)("totaliza_monto").ToString)
                newEstructuraColumna("CAMPO").SetAttribute("IMPORTE", dtColumnas.Rows(nColumna)("importe").ToString)
                newEstructuraColumna("CAMPO").SetAttribute("TOTALIZA_IMPORTE", dtColumnas.Rows(nColumna)("totaliza_importe").ToString)
                newEstructuraColumna("CAMPO").SetAttribute("PORCENTAJE", dtColumnas.Rows(nColumna)("porcentaje").ToString)
                newEstructuraColumna("CAMPO").SetAttribute("TOTALIZA_PORCENTAJE", dtColumnas.Rows(nColumna)("totaliza_porcentaje").ToString)
                newEstructuraColumna("CAMPO").SetAttribute("PRECIO", dtColumnas.Rows(nColumna)("precio").ToString)
                newEstructuraColumna("CAMPO").SetAttribute("TOTALIZA_PRECIO", dtColumnas.Rows(nColumna)("totaliza_precio").ToString)
                newEstructuraColumna("CAMPO").SetAttribute("CANTIDAD", dtColumnas.Rows(nColumna)("cantidad").ToString)
                newEstructuraColumna("CAMPO").SetAttribute("TOTALIZA_CANTIDAD", dtColumnas.Rows(nColumna)("totaliza_cantidad").ToString)

            End If
        Next

        newEstructuraPadre.AppendChild(newEstructuraColumnas)

        ' The root is appended last, after all children are built, and becomes the document
        ' element.
        Doc.AppendChild(newEstructuraPadre)

        Return Doc
    End Function

End Class
