' Imports per-legajo values for the concept whose code is in txtCodigo from an Excel sheet, in
' four variants that differ only in the value column (importe, porcentaje, precio or cantidad),
' the table object checked and written, the preview dialog and the grid refreshed at the end. Each
' variant asks for a file, reads the sheet named by QueLibro through OLE DB into a DataTable, and
' checks every row against the legajo table and the existing records, writing a verdict into
' ESTADO/ERROR of a results table. The results go to a preview dialog. Unless it reports
' cancelado, rows with an empty ESTADO are inserted into SQL Server, each in its own transaction.
' A row that cannot be read stops the loop before the dialog opens, so nothing is written.
Imports CP.Seguridad
Imports CP.Encriptar
Imports CP.Constantes
Imports System.Data.SqlClient
Imports CP.FuncionesGenerales.FuncionesSQL
Imports CP.FuncionesGenerales.FuncionesFormularios
Imports CP.FuncionesGenerales.FuncionesGlobales
Imports System.Data.OleDb
Imports System.IO
Imports CP.FuncionesGenerales.FuncionesImportar
Imports GalteMex
Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports amounts from the IMPORTE column. dtResultados is both what the preview dialog
    ''' receives and what the insert loop walks, so its column names must match the names used in
    ''' the lookups and the INSERT call below.
    ''' </summary>
    Private Sub ImportarExcelImporte()
        ' oTables receives the sheet as OLE DB reads it, with column names taken from the header
        ' row.
        Dim oTables As New DataTable
        Dim dtResultados As New DataTable
        dtResultados.Columns.Add("LEGAJO", System.Type.GetType("System.Int64"))
        dtResultados.Columns.Add("NOMBRE", System.Type.GetType("System.String"))
        dtResultados.Columns.Add("IMPORTE", System.Type.GetType("System.Decimal"))
        dtResultados.Columns.Add("COMENTARIOS", System.Type.GetType("System.String"))
        dtResultados.Columns.Add("ESTADO", System.Type.GetType("System.String"))
        dtResultados.Columns.Add("ERROR", System.Type.GetType("System.String"))
        Dim Libro As String
        Dim Archivo As String = ""
        ' The filter offers only .XLSX and .XLS, the two cases the provider choice below handles.
        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) 'Pongo en el directorio "Mis Documentos"
        ' Any result other than Cancel continues; cancelling ends the method with nothing read.
        If OpenDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Archivo = OpenDlg.FileName
            ' QueLibro's result is used as the sheet name in the SELECT below; an empty result
            ' ends the import without a message.
            Libro = QueLibro(Archivo)
            If Libro <> "" Then
                'Obtener los datos a grabar
                Dim builder As New OleDbConnectionStringBuilder()
                builder.DataSource = Archivo
                ' UCase makes the extension test case-insensitive, so "datos.xls" and "DATOS.XLS"
                ' both take the Jet 4.0 provider; every other extension, .XLSX included, goes to
                ' ACE 12.0.
                If UCase(Path.GetExtension(Archivo)) = ".XLS" Then
                    builder.Provider = "Microsoft.Jet.OLEDB.4.0"
                    ' HDR=YES makes the first sheet row the column names, which is why the loop
                    ' can read cells by "LEGAJO", "importe" and "comentarios".
                    builder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                Else
                    builder.Provider = "Microsoft.ACE.OLEDB.12.0"
                    builder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                End If
                ' An open or read failure is shown and ends the method; the Using blocks still
                ' dispose the adapter and connection on Exit Sub.
                Using cn As New OleDbConnection(builder.ConnectionString)
                    Try
                        cn.Open()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' OLE DB exposes each Excel sheet as a table named with a trailing "$", so a
                    ' sheet Hoja1 is queried as [HOJA1$].
                    Using da As New OleDbDataAdapter("SELECT * FROM [" & UCase(Libro) & "$]", cn)
                        Try
                            da.Fill(oTables)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End Using
                End Using
                ' Maximum is the row count and Value is set to index + 1 after each row, so the
                ' bar is full after the last one; an empty sheet gives Maximum 0 and the loop does
                ' not run.
                ToolStripProgressBar.Visible = True
                ToolStripProgressBar.Minimum = 0
                ToolStripProgressBar.Maximum = oTables.Rows.Count
                ' dtValido becomes False only when a row cannot be read; then the preview and the
                ' inserts are skipped.
                Dim dtValido As Boolean = True
                For CONTADOR_FILAS = 0 To oTables.Rows.Count - 1
                    Dim legajo As Long
                    Dim importe As Decimal
                    Dim comentarios As String
                    Dim nueva As DataRow
                    comentarios = ""
                    Dim anterior As DataRow
                    Try
                        ' Column lookup by name falls back to a case-insensitive match, so
                        ' "LEGAJO" and "importe" both find the header cells. A blank or
                        ' non-numeric cell fails the implicit conversion to Long or Decimal and
                        ' lands in the Catch, so one bad row cancels the whole import.
                        legajo = oTables.Rows(CONTADOR_FILAS).Item("LEGAJO")
                        importe = oTables.Rows(CONTADOR_FILAS).Item("importe")
                        ' The comments column is optional; without that header comentarios stays
                        ' "".
                        If oTables.Columns.Contains("comentarios") Then
                            comentarios = oTables.Rows(CONTADOR_FILAS).Item("comentarios").ToString
                        End If
                    Catch ex As Exception
                        dtValido = False
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End Try
                    nueva = dtResultados.NewRow
                    nueva.Item("legajo") = legajo
                    ' The name is looked up for every row, including rows later marked as errors,
                    ' so the preview can show it next to the verdict.
                    nueva.Item("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
                    nueva.Item("importe") = importe
                    nueva.Item("comentarios") = comentarios
                    ' An empty ESTADO marks a valid row; the insert loop writes only rows whose
                    ' ESTADO is still "".
                    nueva.Item("ESTADO") = ""
                    nueva.Item("ERROR") = ""
                    ' The duplicate lookup runs before the current row is added to dtResultados,
                    ' so the first occurrence of a legajo is judged on its own and only later ones
                    ' are flagged. Example: legajo 120 on sheet rows 2 and 5 gives row 2 its
                    ' normal checks and row 5 "Legajo duplicado.". The filter needs no quotes
                    ' because legajo is a Long.
                    anterior = dtResultados.Select("LEGAJO = " & legajo).FirstOrDefault()
                    ' Checks run in a fixed order: exists, active, repeated in the file, already
                    ' has a record for this concept. Only the first failure is recorded, so a row
                    ' carries one error at most.
                    If oSJ_TABLA_LEGAJOS.EXISTE(legajo) = False Then
                        nueva.Item("ESTADO") = "ERROR"
                        nueva.Item("error") = "Legajo inexistente."
                    Else
                        If oSJ_TABLA_LEGAJOS.ACTIVO(legajo) = False Then
                            nueva.Item("ESTADO") = "ERROR"
                            nueva.Item("error") = "Está en el histórico."
                        Else
                            If IsNothing(anterior) = False Then
                                nueva.Item("ESTADO") = "ERROR"
                                nueva.Item("error") = "Legajo duplicado."
                            Else
                                ' The concept code parsed from txtCodigo is the same one passed to
                                ' INSERT, so a legajo that already has an amount for this concept
                                ' is rejected instead of written a second time.
                                If GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.EXISTE(legajo, Integer.Parse(txtCodigo.Text)) Then
                                    nueva.Item("ESTADO") = "ERROR"
                                    nueva.Item("error") = "Registro existente."
                                End If
                            End If
                        End If
                    End If
                    ' Every read row is added, valid or not, so the preview lists each sheet row
                    ' with its verdict.
                    dtResultados.Rows.Add(nueva)


                    ToolStripProgressBar.Value = CONTADOR_FILAS + 1
                Next
                ToolStripProgressBar.Visible = False
                ' Reaching this point with dtValido True means every sheet row was read and
                ' judged.
                If dtValido Then
                    With frmLegajos_conceptos_fijos_por_concepto_importar_importe_xlsx
                        ' The dialog's cancelado flag, read after ShowDialog returns, decides
                        ' whether anything is written.
                        .dt = dtResultados
                        .ShowDialog()
                        If .cancelado = False Then
                            Cursor = Cursors.WaitCursor
                            ' Rows marked ERROR are skipped; the rest are inserted in sheet order.
                            For CONTADOR_RESULTADOS = 0 To dtResultados.Rows.Count - 1
                                Dim row As DataRow = dtResultados.Rows(CONTADOR_RESULTADOS)
                                If row("ESTADO").ToString = "" Then
                                    ' Each valid row opens its own connection and commits its own
                                    ' transaction, so rows already written stay committed if a
                                    ' later INSERT throws.
                                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                        cn.Open()
                                        Dim oTRS As SqlTransaction = cn.BeginTransaction
                                        GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.INSERT(oTRS, row("legajo"), Integer.Parse(txtCodigo.Text), row("importe"), row("comentarios").ToString)
                                        oTRS.Commit()
                                    End Using
                                End If
                            Next

                        End If
                        ' The dialog is disposed whether or not the user cancelled.
                        .Dispose()
                    End With
                    Cursor = Cursors.Default
                    ' The grid is reloaded in both cases, after a cancel as well as after inserts.
                    FillGridImporte()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Imports percentages from the PORCENTAJE column, with the same steps, checks and outcome as
    ''' the amount import but against the percentage table and its own preview dialog.
    ''' </summary>
    Private Sub ImportarExcelPorcentaje()
        Dim oTables As New DataTable
        Dim dtResultados As New DataTable
        dtResultados.Columns.Add("LEGAJO", System.Type.GetType("System.Int64"))
        dtResultados.Columns.Add("NOMBRE", System.Type.GetType("System.String"))
        dtResultados.Columns.Add("PORCENTAJE", System.Type.GetType("System.Decimal"))
        dtResultados.Columns.Add("COMENTARIOS", System.Type.GetType("System.String"))
        dtResultados.Columns.Add("ESTADO", System.Type.GetType("System.String"))
        dtResultados.Columns.Add("ERROR", System.Type.GetType("System.String"))
        Dim Libro As String
        Dim Archivo As String = ""
        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) 'Pongo en el directorio "Mis Documentos"
        ' Cancelling the file dialog leaves the method with no change.
        If OpenDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Archivo = OpenDlg.FileName
            Libro = QueLibro(Archivo)
            If Libro <> "" Then
                'Obtener los datos a grabar
                Dim builder As New OleDbConnectionStringBuilder()
                builder.DataSource = Archivo
                ' .XLS files need the older Jet 4.0 provider with Excel 8.0; everything else is
                ' opened with ACE 12.0 as Excel 12.0 Xml.
                If UCase(Path.GetExtension(Archivo)) = ".XLS" Then
                    builder.Provider = "Microsoft.Jet.OLEDB.4.0"
                    builder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                Else
                    builder.Provider = "Microsoft.ACE.OLEDB.12.0"
                    builder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                End If
                Using cn As New OleDbConnection(builder.ConnectionString)
                    Try
                        cn.Open()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' Libro is upper-cased and wrapped as [LIBRO$], the form OLE DB uses for a
                    ' worksheet.
                    Using da As New OleDbDataAdapter("SELECT * FROM [" & UCase(Libro) & "$]", cn)
                        Try
                            da.Fill(oTables)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End Using
                End Using
                ToolStripProgressBar.Visible = True
                ToolStripProgressBar.Minimum = 0
                ToolStripProgressBar.Maximum = oTables.Rows.Count
                Dim dtValido As Boolean = True
                ' A row that cannot be read stops the loop, so rows after it are never checked.
                For CONTADOR_FILAS = 0 To oTables.Rows.Count - 1
                    Dim legajo As Long
                    Dim porcentaje As Decimal
                    Dim comentarios As String
                    Dim nueva As DataRow
                    comentarios = ""
                    Dim anterior As DataRow
                    Try
                        ' Both the legajo and porcentaje cells must hold values that convert
                        ' implicitly to Long and Decimal; DBNull from an empty cell fails here,
                        ' and the Catch shows the message.
                        legajo = oTables.Rows(CONTADOR_FILAS).Item("legajo")
                        porcentaje = oTables.Rows(CONTADOR_FILAS).Item("porcentaje")
                        If oTables.Columns.Contains("comentarios") Then
                            comentarios = oTables.Rows(CONTADOR_FILAS).Item("comentarios").ToString
                        End If
                    Catch ex As Exception
                        dtValido = False
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End Try
                    ' NewRow takes the results table's schema, so the lower-case names used here
                    ' match the upper-case columns through the case-insensitive lookup.
                    nueva = dtResultados.NewRow
                    nueva.Item("legajo") = legajo
                    nueva.Item("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
                    nueva.Item("porcentaje") = porcentaje
                    nueva.Item("comentarios") = comentarios
                    nueva.Item("ESTADO") = ""
                    nueva.Item("ERROR") = ""
                    ' Run before Rows.Add, so a legajo matches only earlier sheet rows and the
                    ' first one is not flagged as its own duplicate.
                    anterior = dtResultados.Select("LEGAJO = " & legajo).FirstOrDefault()
                    ' Existence comes first; a legajo that is not in the table gets "Legajo
                    ' inexistente." and none of the later checks run.
                    If oSJ_TABLA_LEGAJOS.EXISTE(legajo) = False Then
                        nueva.Item("ESTADO") = "ERROR"
                        nueva.Item("error") = "Legajo inexistente."
                    Else
                        If oSJ_TABLA_LEGAJOS.ACTIVO(legajo) = False Then
                            nueva.Item("ESTADO") = "ERROR"
                            nueva.Item("error") = "Está en el histórico."
                        Else
                            If IsNothing(anterior) = False Then
                                nueva.Item("ESTADO") = "ERROR"
                                nueva.Item("error") = "Legajo duplicado."
                            Else
                                ' Only a legajo that exists, is active and appears once so far
                                ' reaches the database check for a percentage already stored under
                                ' this concept code.
                                If GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.EXISTE(legajo, Integer.Parse(txtCodigo.Text)) Then
                                    nueva.Item("ESTADO") = "ERROR"
                                    nueva.Item("error") = "Registro existente."
                                End If
                            End If
                        End If
                    End If
                    ' The row is added even when marked ERROR, so later rows with the same legajo
                    ' find it in the duplicate lookup.
                    dtResultados.Rows.Add(nueva)


                    ToolStripProgressBar.Value = CONTADOR_FILAS + 1
                Next
                ToolStripProgressBar.Visible = False
                ' When a read error stopped the loop, the dialog, the inserts and the grid refresh
                ' are all skipped.
                If dtValido Then
                    With frmLegajos_conceptos_fijos_por_concepto_importar_porcentaje_xlsx
                        .dt = dtResultados
                        .ShowDialog()
                        ' The wait cursor is set only when writing; the default cursor is restored
                        ' after the With block in either case.
                        If .cancelado = False Then
                            Cursor = Cursors.WaitCursor
                            For CONTADOR_RESULTADOS = 0 To dtResultados.Rows.Count - 1
                                Dim row As DataRow = dtResultados.Rows(CONTADOR_RESULTADOS)
                                If row("ESTADO").ToString = "" Then
                                    ' Valid rows are written one by one, each with its own
                                    ' connection and committed transaction; nothing rolls back
                                    ' rows already committed.
                                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                        cn.Open()
                                        Dim oTRS As SqlTransaction = cn.BeginTransaction
                                        ' The percentage and comments come from dtResultados, not
                                        ' from the sheet, so they are the values shown in the
                                        ' preview.
                                        GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.INSERT(oTRS, row("legajo"), Integer.Parse(txtCodigo.Text), row("porcentaje"), row("comentarios").ToString)
                                        oTRS.Commit()
                                    End Using
                                End If
                            Next

                        End If
                        ' Disposed once the preview is done, after any inserts.
                        .Dispose()
                    End With
                    Cursor = Cursors.Default
                    ToolStripProgressBar.Visible = False
                    ' Reloads the percentage grid so the inserted rows appear.
                    FillGridPorcentaje()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Imports prices from the PRECIO column, following the same read, check, preview and insert
    ''' steps as the other imports against the price table.
    ''' </summary>
    Private Sub ImportarExcelPrecio()
        Dim oTables As New DataTable
        Dim dtResultados As New DataTable
        dtResultados.Columns.Add("LEGAJO", System.Type.GetType("System.Int64"))
        dtResultados.Columns.Add("NOMBRE", System.Type.GetType("System.String"))
        dtResultados.Columns.Add("PRECIO", System.Type.GetType("System.Decimal"))
        dtResultados.Columns.Add("COMENTARIOS", System.Type.GetType("System.String"))
        dtResultados.Columns.Add("ESTADO", System.Type.GetType("System.String"))
        dtResultados.Columns.Add("ERROR", System.Type.GetType("System.String"))
        Dim Libro As String
        Dim Archivo As String = ""
        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) 'Pongo en el directorio "Mis Documentos"
        ' With no file chosen nothing is read or changed.
        If OpenDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Archivo = OpenDlg.FileName
            Libro = QueLibro(Archivo)
            If Libro <> "" Then
                'Obtener los datos a grabar
                Dim builder As New OleDbConnectionStringBuilder()
                builder.DataSource = Archivo
                ' The extension decides the provider; a file with neither extension still goes to
                ' ACE 12.0.
                If UCase(Path.GetExtension(Archivo)) = ".XLS" Then
                    builder.Provider = "Microsoft.Jet.OLEDB.4.0"
                    builder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                Else
                    builder.Provider = "Microsoft.ACE.OLEDB.12.0"
                    builder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                End If
                Using cn As New OleDbConnection(builder.ConnectionString)
                    Try
                        cn.Open()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' A sheet name that does not exist makes Fill throw; the message is shown and
                    ' the method ends before any row is checked.
                    Using da As New OleDbDataAdapter("SELECT * FROM [" & UCase(Libro) & "$]", cn)
                        Try
                            da.Fill(oTables)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End Using
                End Using
                ToolStripProgressBar.Visible = True
                ToolStripProgressBar.Minimum = 0
                ' The bar tracks sheet rows read, from 0 up to the row count.
                ToolStripProgressBar.Maximum = oTables.Rows.Count
                Dim dtValido As Boolean = True
                ' The loop walks the sheet rows in order, and that order decides which occurrence
                ' of a repeated legajo counts as the first.
                For CONTADOR_FILAS = 0 To oTables.Rows.Count - 1
                    Dim legajo As Long
                    Dim precio As Decimal
                    Dim comentarios As String
                    Dim nueva As DataRow
                    comentarios = ""
                    Dim anterior As DataRow
                    Try
                        legajo = oTables.Rows(CONTADOR_FILAS).Item("legajo")
                        ' precio must convert to Decimal; text that does not convert is caught as
                        ' a read error for the whole import.
                        precio = oTables.Rows(CONTADOR_FILAS).Item("precio")
                        If oTables.Columns.Contains("comentarios") Then
                            comentarios = oTables.Rows(CONTADOR_FILAS).Item("comentarios").ToString
                        End If
                    Catch ex As Exception
                        dtValido = False
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End Try
                    nueva = dtResultados.NewRow
                    nueva.Item("legajo") = legajo
                    nueva.Item("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
                    nueva.Item("precio") = precio
                    nueva.Item("comentarios") = comentarios
                    nueva.Item("ESTADO") = ""
                    nueva.Item("ERROR") = ""
                    ' Matches on the LEGAJO column of rows already in dtResultados, whatever their
                    ' ESTADO.
                    anterior = dtResultados.Select("LEGAJO = " & legajo).FirstOrDefault()
                    If oSJ_TABLA_LEGAJOS.EXISTE(legajo) = False Then
                        nueva.Item("ESTADO") = "ERROR"
                        nueva.Item("error") = "Legajo inexistente."
                    Else
                        ' A legajo that exists but is not active gets "Está en el histórico." and
                        ' goes no further.
                        If oSJ_TABLA_LEGAJOS.ACTIVO(legajo) = False Then
                            nueva.Item("ESTADO") = "ERROR"
                            nueva.Item("error") = "Está en el histórico."
                        Else
                            If IsNothing(anterior) = False Then
                                nueva.Item("ESTADO") = "ERROR"
                                nueva.Item("error") = "Legajo duplicado."
                            Else
                                ' A price already stored for this legajo and concept code marks
                                ' the row "Registro existente.".
                                If GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.EXISTE(legajo, Integer.Parse(txtCodigo.Text)) Then
                                    nueva.Item("ESTADO") = "ERROR"
                                    nueva.Item("error") = "Registro existente."
                                End If
                            End If
                        End If
                    End If
                    dtResultados.Rows.Add(nueva)


                    ToolStripProgressBar.Value = CONTADOR_FILAS + 1
                Next
                ToolStripProgressBar.Visible = False
                ' dtValido False means a message was shown in the loop and nothing else happens.
                If dtValido Then
                    With frmLegajos_conceptos_fijos_por_concepto_importar_precio_xlsx
                        .dt = dtResultados
                        .ShowDialog()
                        ' Only when the preview does not report cancelado are rows written.
                        If .cancelado = False Then
                            Cursor = Cursors.WaitCursor
                            For CONTADOR_RESULTADOS = 0 To dtResultados.Rows.Count - 1
                                Dim row As DataRow = dtResultados.Rows(CONTADOR_RESULTADOS)
                                If row("ESTADO").ToString = "" Then
                                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                        cn.Open()
                                        Dim oTRS As SqlTransaction = cn.BeginTransaction
                                        ' The concept code is parsed from txtCodigo again for each
                                        ' insert, so it matches the code used in the EXISTE check
                                        ' as long as the text box is unchanged.
                                        GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.INSERT(oTRS, row("legajo"), Integer.Parse(txtCodigo.Text), row("precio"), row("comentarios").ToString)
                                        oTRS.Commit()
                                    End Using
                                End If
                            Next

                        End If
                        .Dispose()
                    End With
                    Cursor = Cursors.Default
                    ToolStripProgressBar.Visible = False
                    ' Reloads the price grid once the preview is closed.
                    FillGridPrecio()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Imports quantities from the CANTIDAD column, with the same file reading, row checks, preview
    ''' and per-row inserts as the other imports, against the quantity table.
    ''' </summary>
    Private Sub ImportarExcelCantidad()
        Dim oTables As New DataTable
        Dim dtResultados As New DataTable
        dtResultados.Columns.Add("LEGAJO", System.Type.GetType("System.Int64"))
        dtResultados.Columns.Add("NOMBRE", System.Type.GetType("System.String"))
        dtResultados.Columns.Add("CANTIDAD", System.Type.GetType("System.Decimal"))
        dtResultados.Columns.Add("COMENTARIOS", System.Type.GetType("System.String"))
        dtResultados.Columns.Add("ESTADO", System.Type.GetType("System.String"))
        dtResultados.Columns.Add("ERROR", System.Type.GetType("System.String"))
        Dim Libro As String
        Dim Archivo As String = ""
        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) 'Pongo en el directorio "Mis Documentos"
        ' Leaving the file dialog with Cancel ends the import before anything is read.
        If OpenDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Archivo = OpenDlg.FileName
            Libro = QueLibro(Archivo)
            If Libro <> "" Then
                'Obtener los datos a grabar
                Dim builder As New OleDbConnectionStringBuilder()
                builder.DataSource = Archivo
                If UCase(Path.GetExtension(Archivo)) = ".XLS" Then
                    builder.Provider = "Microsoft.Jet.OLEDB.4.0"
                    builder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                Else
                    builder.Provider = "Microsoft.ACE.OLEDB.12.0"
                    builder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                End If
                ' The OLE DB connection is used only to fill oTables and is closed before any row
                ' is checked.
                Using cn As New OleDbConnection(builder.ConnectionString)
                    Try
                        cn.Open()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    Using da As New OleDbDataAdapter("SELECT * FROM [" & UCase(Libro) & "$]", cn)
                        Try
                            da.Fill(oTables)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End Using
                End Using
                ToolStripProgressBar.Visible = True
                ToolStripProgressBar.Minimum = 0
                ToolStripProgressBar.Maximum = oTables.Rows.Count
                Dim dtValido As Boolean = True
                ' For an empty sheet the loop does not run, and the preview opens with an empty
                ' table.
                For CONTADOR_FILAS = 0 To oTables.Rows.Count - 1
                    Dim legajo As Long
                    Dim cantidad As Decimal
                    Dim comentarios As String
                    Dim nueva As DataRow
                    comentarios = ""
                    Dim anterior As DataRow
                    Try
                        legajo = oTables.Rows(CONTADOR_FILAS).Item("legajo")
                        ' cantidad is read as Decimal, so fractional quantities keep their
                        ' decimals.
                        cantidad = oTables.Rows(CONTADOR_FILAS).Item("cantidad")
                        If oTables.Columns.Contains("comentarios") Then
                            comentarios = oTables.Rows(CONTADOR_FILAS).Item("comentarios").ToString
                        End If
                    Catch ex As Exception
                        dtValido = False
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End Try
                    nueva = dtResultados.NewRow
                    nueva.Item("legajo") = legajo
                    nueva.Item("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
                    nueva.Item("cantidad") = cantidad
                    nueva.Item("comentarios") = comentarios
                    nueva.Item("ESTADO") = ""
                    nueva.Item("ERROR") = ""
                    ' A repeated legajo is flagged only when it also exists and is active; a
                    ' missing or inactive legajo reports that error instead.
                    anterior = dtResultados.Select("LEGAJO = " & legajo).FirstOrDefault()
                    If oSJ_TABLA_LEGAJOS.EXISTE(legajo) = False Then
                        nueva.Item("ESTADO") = "ERROR"
                        nueva.Item("error") = "Legajo inexistente."
                    Else
                        If oSJ_TABLA_LEGAJOS.ACTIVO(legajo) = False Then
                            nueva.Item("ESTADO") = "ERROR"
                            nueva.Item("error") = "Está en el histórico."
                        Else
                            If IsNothing(anterior) = False Then
                                nueva.Item("ESTADO") = "ERROR"
                                nueva.Item("error") = "Legajo duplicado."
                            Else
                                ' Checked last, because it is the only check against existing
                                ' records for this concept code.
                                If GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.EXISTE(legajo, Integer.Parse(txtCodigo.Text)) Then
                                    nueva.Item("ESTADO") = "ERROR"
                                    nueva.Item("error") = "Registro existente."
                                End If
                            End If
                        End If
                    End If
                    ' Added with its verdict so the preview and the insert loop see the same rows.
                    dtResultados.Rows.Add(nueva)


                    ToolStripProgressBar.Value = CONTADOR_FILAS + 1
                Next
                ToolStripProgressBar.Visible = False
                If dtValido Then
                    With frmLegajos_conceptos_fijos_por_concepto_importar_cantidad_xlsx
                        .dt = dtResultados
                        .ShowDialog()
                        If .cancelado = False Then
                            Cursor = Cursors.WaitCursor
                            ' Walks dtResultados, not the sheet, so only rows that passed every
                            ' check and still have an empty ESTADO are written.
                            For CONTADOR_RESULTADOS = 0 To dtResultados.Rows.Count - 1
                                Dim row As DataRow = dtResultados.Rows(CONTADOR_RESULTADOS)
                                If row("ESTADO").ToString = "" Then
                                    ' A separate connection and committed transaction for each row
                                    ' means a failed INSERT leaves earlier quantities stored.
                                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                        cn.Open()
                                        Dim oTRS As SqlTransaction = cn.BeginTransaction
                                        GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.INSERT(oTRS, row("legajo"), Integer.Parse(txtCodigo.Text), row("cantidad"), row("comentarios").ToString)
                                        oTRS.Commit()
                                    End Using
                                End If
                            Next

                        End If
                        ' Disposed after the preview, cancelled or not.
                        .Dispose()
                    End With
                    Cursor = Cursors.Default
                    ToolStripProgressBar.Visible = False
                    ' Reloads the quantity grid so it shows the stored values after the import.
                    FillGridCantidad()
                End If
            End If
        End If
    End Sub
End Class
