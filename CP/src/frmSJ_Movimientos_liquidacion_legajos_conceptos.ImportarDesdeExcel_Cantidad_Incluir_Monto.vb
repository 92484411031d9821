' Bulk-loads per-employee variable concept values for the period and concept code entered on the
' form from an Excel sheet, in three variants: a quantity, an include flag or an amount. Each
' variant checks the add permission, reads the sheet named by QueLibro through OLE DB and turns
' every spreadsheet row into a validation table keyed by LEGAJO, with OK and ERROR columns. It
' then shows that table in a preview dialog. Only if every row parsed and the dialog was not
' cancelled are the OK rows inserted, each in its own SQL Server transaction, and the matching
' grid is then reloaded. The period text and the concept code textbox are read at both validation
' and insertion, so both must hold usable values before an import starts.
Imports System.Data.OleDb
Imports System.IO
Imports GalteMex
Imports TellaNo

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports quantities per legajo. Nothing is written to the database until the preview dialog
    ''' returns without cancelling.
    ''' </summary>
    Private Sub ImportarDesdeExcelCantidad()

        ' Without add permission the import ends here with no message from this method.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        ' An empty description is treated as no concept code chosen, so the cursor is sent back to
        ' the code box.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' tabla_excel receives the raw sheet; dt holds the checked rows that the preview dialog
        ' shows and the insert loop later reads.
        Dim tabla_excel As New DataTable
        Dim dt As New DataTable

        dt.Columns.Add("LEGAJO", GetType(Long))
        dt.Columns.Add("NOMBRE", GetType(String))

        dt.Columns.Add("CANTIDAD", GetType(Decimal))
        dt.Columns.Add("COMENTARIOS", GetType(String))

        dt.Columns.Add("OK", GetType(Boolean))
        dt.Columns.Add("ERROR", GetType(String))

        ' The LEGAJO primary key exists so that dt.Rows.Find can detect a legajo already read from
        ' an earlier spreadsheet row.
        dt.PrimaryKey = New DataColumn() {dt.Columns("LEGAJO")}
        Dim ds As New DataSet
        ' With constraints off, a second row with the same LEGAJO can still be added, so
        ' duplicates appear in the preview flagged with an error instead of making dt.Rows.Add
        ' throw a ConstraintException.
        ds.EnforceConstraints = False
        ds.Tables.Add(dt)

        Dim filename As String = ""

        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            filename = OpenDlg.FileName

            ' An empty sheet name ends the import silently, after the file was chosen but before
            ' it is opened.
            Dim libro As String = QueLibro(filename)

            If libro = "" Then
                Exit Sub
            End If

            'configurar conexion al archivo de excel
            Dim builder As New OleDbConnectionStringBuilder
            builder.DataSource = filename

            ' The extension is upper-cased, so ".xls" and ".XLS" both use Jet; every other
            ' extension falls through to ACE.
            If UCase(Path.GetExtension(filename)) = ".XLS" Then
                'xls
                builder.Provider = "Microsoft.Jet.OLEDB.4.0"
                ' HDR=YES makes the first sheet row the column names, which the later lookups by
                ' "legajo", "cantidad" and "comentarios" depend on.
                builder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
            Else
                'xlsx
                builder.Provider = "Microsoft.ACE.OLEDB.12.0"
                builder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
            End If

            'abrir conexion
            Using cn As New OleDbConnection(builder.ConnectionString)

                Try
                    ' An open failure, such as a missing provider or a file locked elsewhere,
                    ' shows the error and abandons the import.
                    cn.Open()
                Catch EX As Exception
                    MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                'configurar el adapter
                Using da As New OleDbDataAdapter("SELECT * FROM [" + UCase(libro) + "$]", cn)

                    Try
                        ' The sheet is read completely here, and both Using blocks close the file
                        ' before any row is checked.
                        da.Fill(tabla_excel)
                    Catch EX As Exception
                        MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                End Using

            End Using


            'configurar progress bar
            ToolStripProgressBar.Visible = True
            ToolStripProgressBar.Minimum = 0
            ' Maximum equals the row count, so the value f + 1 reaches it exactly on the last row;
            ' an empty sheet skips the loop and previews an empty table.
            ToolStripProgressBar.Maximum = tabla_excel.Rows.Count

            ' estado stays True only if every spreadsheet row converts; one bad row blocks the
            ' whole import.
            Dim estado As Boolean = True

            For f = 0 To tabla_excel.Rows.Count - 1

                Dim LEGAJO As Long
                Dim CANTIDAD As Decimal
                Dim comentarios As String

                Try
                    ' A blank cell arrives as DBNull and throws InvalidCastException, and a
                    ' missing column throws as well; either one stops reading at that row.
                    LEGAJO = CType(tabla_excel.Rows(f)("legajo"), Long)
                    CANTIDAD = CType(tabla_excel.Rows(f)("cantidad"), Decimal)
                    If tabla_excel.Columns.Contains("comentarios") Then
                        ' The comments column is optional; when it is absent every row gets an
                        ' empty comment.
                        comentarios = tabla_excel.Rows(f)("comentarios").ToString
                    Else
                        comentarios = ""
                    End If

                Catch ex As Exception

                    estado = False

                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit For

                End Try

                Dim row As DataRow = dt.NewRow

                row("legajo") = LEGAJO
                ' The name is fetched before any validation, so it is filled even for rows that
                ' later fail.
                row("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(LEGAJO)

                row("cantidad") = CANTIDAD
                row("comentarios") = comentarios
                row("OK") = True
                row("ERROR") = ""

                'chequear
                Dim r As DataRow = dt.Rows.Find(LEGAJO)

                ' The checks run in a fixed order and only the first failure is recorded: unknown
                ' legajo, legajo in history, repeated legajo, then a record already stored.
                ' Because Find runs before this row is added, the first occurrence passes. For
                ' example, if legajo 150 is on rows 3 and 7, row 3 stays OK and row 7 gets "Legajo
                ' duplicado.".
                If oSJ_TABLA_LEGAJOS.EXISTE(LEGAJO) = False Then
                    row("ok") = False
                    row("error") = "Legajo inexistente."
                Else
                    If oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) = False Then
                        row("ok") = False
                        row("error") = "Está en el histórico."
                    Else
                        If IsNothing(r) = False Then
                            row("ok") = False
                            row("error") = "Legajo duplicado."
                        Else
                            ' A record counts as existing when the same year, month, liquidation,
                            ' legajo and concept code are already stored for quantities.
                            If oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), LEGAJO, Integer.Parse(txtCodigo.Text)) = True Then
                                row("ok") = False
                                row("error") = "Registro existente."
                            End If
                        End If
                    End If
                End If

                ' Failing rows are added as well, so the preview can list them with their error
                ' text.
                dt.Rows.Add(row)

                ToolStripProgressBar.Value = f + 1

            Next

            ToolStripProgressBar.Visible = False

            ' After a conversion error there is no preview, no insert and no grid reload.
            If estado = True Then

                ' The preview form is used through its default instance and receives dt; Dispose
                ' afterwards makes the next import start with a fresh instance.
                With frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_cantidad
                    .dt = dt
                    .ShowDialog()

                    ' cancelado is read from the dialog after it closes; only a False value leads
                    ' to insertion.
                    If .cancelado = False Then

                        Cursor = Cursors.WaitCursor

                        'INSERTAR
                        For x = 0 To dt.Rows.Count - 1

                            Dim row As DataRow = dt.Rows(x)

                            ' Rows flagged not OK are skipped silently; they were already shown in
                            ' the preview.
                            If CBool(row("ok")) Then
                                Try
                                ' Each row gets its own connection and transaction, so a failure
                                ' stops only the remaining rows. For example, if the sixth OK row
                                ' fails, the first five stay committed.
                                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                    cn.Open()

                                    Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction

                                    ' The concept description is looked up again for every
                                    ' inserted row and stored along with the quantity and comment.
                                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.INSERT(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), CDec(row("cantidad")), row("comentarios").ToString)
                                    tr.Commit()

                                End Using
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit For
                                End Try
                            End If

                        Next

                    End If

                    .Dispose()
                End With

                ' The cursor is restored whether or not the dialog was cancelled, and the grid
                ' reload that follows runs in both cases.
                Cursor = Cursors.Default

                'controlar
                FillGridImporte()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Imports an include flag per legajo. It follows the same read, check, preview and insert flow
    ''' as the quantity import, but with a Boolean column.
    ''' </summary>
    Private Sub ImportarDesdeExcelIncluir()

        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim tabla_excel As New DataTable
        Dim dt As New DataTable

        dt.Columns.Add("LEGAJO", GetType(Long))
        dt.Columns.Add("NOMBRE", GetType(String))

        ' INCLUIR takes the place of CANTIDAD, and its Boolean type has to match what the preview
        ' and the insert read back.
        dt.Columns.Add("INCLUIR", GetType(Boolean))
        dt.Columns.Add("COMENTARIOS", GetType(String))

        dt.Columns.Add("OK", GetType(Boolean))
        dt.Columns.Add("ERROR", GetType(String))

        dt.PrimaryKey = New DataColumn() {dt.Columns("LEGAJO")}
        Dim ds As New DataSet
        ds.EnforceConstraints = False
        ds.Tables.Add(dt)

        Dim filename As String = ""

        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            filename = OpenDlg.FileName

            Dim libro As String = QueLibro(filename)

            If libro = "" Then
                Exit Sub
            End If

            'configurar conexion al archivo de excel
            Dim builder As New OleDbConnectionStringBuilder
            builder.DataSource = filename

            If UCase(Path.GetExtension(filename)) = ".XLS" Then
                'xls
                builder.Provider = "Microsoft.Jet.OLEDB.4.0"
                ' HDR=YES here requires a header row with "legajo" and "incluir" columns, plus
                ' "comentarios" if comments are wanted.
                builder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
            Else
                'xlsx
                builder.Provider = "Microsoft.ACE.OLEDB.12.0"
                builder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
            End If

            'abrir conexion
            Using cn As New OleDbConnection(builder.ConnectionString)

                Try
                    cn.Open()
                Catch EX As Exception
                    MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                'configurar el adapter
                Using da As New OleDbDataAdapter("SELECT * FROM [" + UCase(libro) + "$]", cn)

                    Try
                        da.Fill(tabla_excel)
                    Catch EX As Exception
                        MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                End Using

            End Using


            'configurar progress bar
            ToolStripProgressBar.Visible = True
            ToolStripProgressBar.Minimum = 0
            ToolStripProgressBar.Maximum = tabla_excel.Rows.Count

            Dim estado As Boolean = True

            For f = 0 To tabla_excel.Rows.Count - 1

                Dim LEGAJO As Long
                Dim INCLUIR As Boolean
                Dim comentarios As String

                Try
                    LEGAJO = CType(tabla_excel.Rows(f)("legajo"), Long)
                    ' A cell that cannot be converted to Boolean, including a blank one, aborts
                    ' the import just like a bad legajo.
                    INCLUIR = CType(tabla_excel.Rows(f)("incluir"), Boolean)
                    If tabla_excel.Columns.Contains("comentarios") Then
                        comentarios = tabla_excel.Rows(f)("comentarios").ToString
                    Else
                        comentarios = ""
                    End If

                Catch ex As Exception

                    estado = False

                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit For

                End Try

                ' The row is built before validation so that rejected rows still carry their data
                ' into the preview.
                Dim row As DataRow = dt.NewRow

                row("legajo") = LEGAJO
                row("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(LEGAJO)

                ' The value is stored as read, whether True or False, so rows that exclude are
                ' inserted as well.
                row("incluir") = INCLUIR
                row("comentarios") = comentarios

                row("OK") = True
                row("ERROR") = ""

                'chequear
                Dim r As DataRow = dt.Rows.Find(LEGAJO)

                ' The checks run in the same order as in the quantity import, so a repeated legajo
                ' that is also unknown reports "Legajo inexistente.".
                If oSJ_TABLA_LEGAJOS.EXISTE(LEGAJO) = False Then
                    row("ok") = False
                    row("error") = "Legajo inexistente."
                Else
                    If oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) = False Then
                        row("ok") = False
                        row("error") = "Está en el histórico."
                    Else
                        If IsNothing(r) = False Then
                            row("ok") = False
                            row("error") = "Legajo duplicado."
                        Else
                            ' The existing-record test uses the include store, so a quantity
                            ' already loaded for the same legajo does not block this import.
                            If oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), LEGAJO, Integer.Parse(txtCodigo.Text)) = True Then
                                row("ok") = False
                                row("error") = "Registro existente."
                            End If
                        End If
                    End If
                End If

                ' Every converted row is added, so the preview count equals the number of
                ' spreadsheet rows read.
                dt.Rows.Add(row)

                ToolStripProgressBar.Value = f + 1

            Next

            ToolStripProgressBar.Visible = False

            If estado = True Then

                ' The include preview form gets its own default instance and is disposed after
                ' use, just as the quantity preview is.
                With frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_incluir
                    .dt = dt
                    .ShowDialog()

                    If .cancelado = False Then

                        Cursor = Cursors.WaitCursor

                        'INSERTAR
                        For x = 0 To dt.Rows.Count - 1

                            Dim row As DataRow = dt.Rows(x)

                            ' Only rows still marked OK after the preview are inserted.
                            If CBool(row("ok")) Then

                                Try
                                    ' A failure here shows the message and leaves the rows already
                                    ' committed in place.
                                    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                        cn.Open()

                                        Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction

                                        ' The Boolean flag is converted again from the DataRow,
                                        ' because DataRow values are stored as Object.
                                        oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.INSERT(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), CBool(row("incluir")), row("comentarios").ToString)
                                        tr.Commit()

                                    End Using
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit For
                                End Try

                            End If

                        Next

                    End If

                    .Dispose()
                End With

                ' The grid reload below runs even if nothing was inserted.
                Cursor = Cursors.Default

                'controlar
                FillGridIncluir()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Imports an amount per legajo. Apart from the value column, the dialog and the data store, it
    ''' follows the same flow as the quantity import.
    ''' </summary>
    Private Sub ImportarDesdeExcelMonto()

        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If


        Dim tabla_excel As New DataTable
        Dim dt As New DataTable

        dt.Columns.Add("LEGAJO", GetType(Long))
        dt.Columns.Add("NOMBRE", GetType(String))

        ' MONTO is Decimal, so fractional amounts from the sheet are kept without rounding to
        ' whole numbers.
        dt.Columns.Add("MONTO", GetType(Decimal))
        dt.Columns.Add("COMENTARIOS", GetType(String))

        dt.Columns.Add("OK", GetType(Boolean))
        dt.Columns.Add("ERROR", GetType(String))

        dt.PrimaryKey = New DataColumn() {dt.Columns("LEGAJO")}
        Dim ds As New DataSet
        ds.EnforceConstraints = False
        ds.Tables.Add(dt)

        Dim filename As String = ""

        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            filename = OpenDlg.FileName

            Dim libro As String = QueLibro(filename)

            If libro = "" Then
                Exit Sub
            End If

            'configurar conexion al archivo de excel
            Dim builder As New OleDbConnectionStringBuilder
            builder.DataSource = filename

            If UCase(Path.GetExtension(filename)) = ".XLS" Then
                'xls
                builder.Provider = "Microsoft.Jet.OLEDB.4.0"
                builder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
            Else
                'xlsx
                builder.Provider = "Microsoft.ACE.OLEDB.12.0"
                ' Files other than .XLS, including .xlsm or a mistyped extension, are opened with
                ' the ACE Excel 12.0 Xml settings.
                builder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
            End If

            'abrir conexion
            Using cn As New OleDbConnection(builder.ConnectionString)

                Try
                    cn.Open()
                Catch EX As Exception
                    MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                'configurar el adapter
                Using da As New OleDbDataAdapter("SELECT * FROM [" + UCase(libro) + "$]", cn)

                    Try
                        da.Fill(tabla_excel)
                    Catch EX As Exception
                        MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                End Using

            End Using


            'configurar progress bar
            ToolStripProgressBar.Visible = True
            ToolStripProgressBar.Minimum = 0
            ToolStripProgressBar.Maximum = tabla_excel.Rows.Count

            Dim estado As Boolean = True

            For f = 0 To tabla_excel.Rows.Count - 1

                Dim LEGAJO As Long
                Dim MONTO As Decimal
                Dim comentarios As String

                Try
                    LEGAJO = CType(tabla_excel.Rows(f)("legajo"), Long)
                    ' The amount column must exist and be convertible to Decimal in every row; a
                    ' text cell or a blank cell stops the import with no preview.
                    MONTO = CType(tabla_excel.Rows(f)("monto"), Decimal)
                    If tabla_excel.Columns.Contains("comentarios") Then
                        comentarios = tabla_excel.Rows(f)("comentarios").ToString
                    Else
                        comentarios = ""
                    End If

                Catch ex As Exception

                    estado = False

                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit For

                End Try

                Dim row As DataRow = dt.NewRow

                row("legajo") = LEGAJO
                row("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(LEGAJO)

                row("monto") = MONTO
                row("comentarios") = comentarios
                row("OK") = True
                row("ERROR") = ""

                'chequear
                Dim r As DataRow = dt.Rows.Find(LEGAJO)

                If oSJ_TABLA_LEGAJOS.EXISTE(LEGAJO) = False Then
                    row("ok") = False
                    row("error") = "Legajo inexistente."
                Else
                    If oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) = False Then
                        row("ok") = False
                        row("error") = "Está en el histórico."
                    Else
                        If IsNothing(r) = False Then
                            row("ok") = False
                            row("error") = "Legajo duplicado."
                        Else
                            ' Existing amounts for the same period, legajo and concept are
                            ' rejected, not overwritten.
                            If oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), LEGAJO, Integer.Parse(txtCodigo.Text)) = True Then
                                row("ok") = False
                                row("error") = "Registro existente."
                            End If
                        End If
                    End If
                End If

                dt.Rows.Add(row)

                ToolStripProgressBar.Value = f + 1

            Next

            ToolStripProgressBar.Visible = False

            ' estado is False only when the conversion loop ended early, which leaves dt partly
            ' filled and unused.
            If estado = True Then

                ' The amount preview form works on the same dt that the insert loop reads once it
                ' closes.
                With frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_monto
                    .dt = dt
                    .ShowDialog()

                    If .cancelado = False Then

                        Cursor = Cursors.WaitCursor

                        'INSERTAR
                        For x = 0 To dt.Rows.Count - 1

                            Dim row As DataRow = dt.Rows(x)

                            If CBool(row("ok")) Then
                                Try
                                ' Each OK row opens and commits its own transaction, so the rows
                                ' are not all-or-nothing; the first error ends the loop.
                                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                    cn.Open()

                                    Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction

                                    ' The period parts, the concept code and its description are
                                    ' recomputed for every row from the form controls.
                                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.INSERT(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), CDec(row("monto")), row("comentarios").ToString)
                                    tr.Commit()

                                End Using
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit For
                                End Try
                            End If

                        Next

                    End If

                    .Dispose()
                End With

                ' The cursor returns to normal before the amount grid is reloaded, whether the
                ' dialog was confirmed or cancelled.
                Cursor = Cursors.Default

                'controlar
                FillGridMonto()

            End If

        End If

    End Sub

End Class
