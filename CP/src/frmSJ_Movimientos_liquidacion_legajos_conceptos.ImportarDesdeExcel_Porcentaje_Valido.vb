' Brings per-employee ("legajo") values of one variable payroll concept into the period shown in
' txtPeriodo, either from an Excel sheet or by copying another period's stored rows. The two Excel
' imports share one flow: read the chosen sheet into a raw table, check each row into a review
' table with OK and ERROR columns, show that table in a dialog, then insert the rows still marked
' OK. The copy from another period deletes the target concept's quantity rows and rebuilds them
' with a single INSERT ... SELECT inside one transaction. Each path ends by reloading its grid.
Imports System.Data.SqlClient
Imports GalteMex.Module1
Imports TellaNo.oSeguridad
Imports GalteMex.oSJ_PARAMETROS_LIQUIDACION_CONCEPTOS
Imports System.IO
Imports System.Data.OleDb
Imports GalteMex
Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports a percentage per legajo for the concept in txtCodigo. Each sheet row becomes one
    ''' review row. A row that cannot be read stops the whole import before anything is saved.
    ''' </summary>
    Private Sub ImportarDesdeExcelPorcentaje()
        ' Nothing happens unless AGREGAR grants the current user the add right for this module and
        ' option.
        If AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            ' An empty description is taken to mean no concept has been chosen yet. The focus goes
            ' to the code box, because that is where the user picks one.
            If txtDescripcion.Text = "" Then
                MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
            ' dt receives the sheet exactly as read. dtRendidos is the typed review table that is
            ' handed to the dialog and later walked to save rows.
            Dim dt As New DataTable
            Dim dtRendidos As New DataTable

            dtRendidos.Columns.Add("LEGAJO", GetType(Long))
            dtRendidos.Columns.Add("NOMBRE", GetType(String))
            dtRendidos.Columns.Add("PORCENTAJE", GetType(Decimal))
            dtRendidos.Columns.Add("COMENTARIOS", GetType(String))
            dtRendidos.Columns.Add("OK", GetType(Boolean))
            dtRendidos.Columns.Add("ERROR", GetType(String))

            ' The primary key on LEGAJO gives Rows.Find an indexed lookup, which the duplicate
            ' check below depends on.
            dtRendidos.PrimaryKey = New DataColumn() {dtRendidos.Columns("LEGAJO")}
            Dim ds As New DataSet
            ' With constraints off in the owning DataSet, a second row with the same LEGAJO can
            ' still be added. It then shows in the review marked "Legajo duplicado." and does not
            ' throw on Rows.Add.
            ds.EnforceConstraints = False
            ds.Tables.Add(dtRendidos)

            Dim Archivo As String = ""

            OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
            OpenDlg.DefaultExt = "*.XLSX"
            OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            If OpenDlg.ShowDialog() <> DialogResult.Cancel Then
                Archivo = OpenDlg.FileName
                ' QueLibro gives the name of the sheet to read. An empty result ends the import
                ' quietly.
                Dim Libro As String = QueLibro(Archivo)
                If Libro <> "" Then
                    Dim connectionStringBuilder As New System.Data.OleDb.OleDbConnectionStringBuilder()
                    connectionStringBuilder.DataSource = Archivo
                    ' Old .XLS files use the Jet provider and anything else uses ACE. HDR=YES
                    ' makes the first sheet row the column names, so the sheet needs headers such
                    ' as legajo and porcentaje.
                    If UCase(IO.Path.GetExtension(Archivo)) = ".XLS" Then
                        connectionStringBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
                        connectionStringBuilder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                    Else
                        connectionStringBuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
                        connectionStringBuilder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                    End If
                    ' Each Exit Sub inside these Using blocks still closes the Excel connection
                    ' before leaving.
                    Using oleConnection As New System.Data.OleDb.OleDbConnection(connectionStringBuilder.ConnectionString)
                        Try
                            oleConnection.Open()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        ' The sheet is addressed as [NAME$], with the name upper-cased, which is
                        ' the OLE DB form for a whole worksheet.
                        Using oleAdapter As New OleDbDataAdapter("SELECT * FROM [" & UCase(Libro) & "$]", oleConnection)
                            Try
                                oleAdapter.Fill(dt)
                            Catch ex As Exception
                                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                        End Using
                    End Using
                    ' The bar's maximum equals the row count, so after row i it shows i + 1. For
                    ' example, a 10-row sheet ends at 10 of 10.
                    ToolStripProgressBar.Visible = True
                    ToolStripProgressBar.Minimum = 0
                    ToolStripProgressBar.Maximum = dt.Rows.Count

                    Dim ok As Boolean = True
                    For i = 0 To dt.Rows.Count - 1
                        Dim LEGAJO As Long
                        Dim PORCENTAJE As Decimal
                        Dim COMENTARIOS As String
                        Try
                            ' Column lookups on a DataTable fall back to a case-insensitive match,
                            ' so a header written LEGAJO still works. An empty cell comes back as
                            ' DBNull, and CLng or CDec then throws.
                            LEGAJO = CLng(dt.Rows(i)("legajo"))
                            PORCENTAJE = CDec(dt.Rows(i)("porcentaje"))
                            ' The comments column is optional. If it is missing, every row gets an
                            ' empty comment.
                            If dt.Columns.Contains("comentarios") Then
                                COMENTARIOS = dt.Rows(i)("comentarios").ToString
                            Else
                                COMENTARIOS = ""
                            End If
                        Catch ex As Exception
                            ' A failed conversion clears ok and leaves the loop. The review dialog
                            ' and all inserts are then skipped, although the progress bar is still
                            ' hidden below.
                            ok = False
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For
                        End Try
                        Dim drRendidos As DataRow = dtRendidos.NewRow
                        drRendidos("LEGAJO") = LEGAJO
                        ' The name is looked up before any check, so rows that fail the checks
                        ' still show whatever SELECT_NOMBRE returns.
                        drRendidos("NOMBRE") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(LEGAJO)
                        drRendidos("PORCENTAJE") = PORCENTAJE
                        drRendidos("COMENTARIOS") = COMENTARIOS
                        drRendidos("OK") = True
                        drRendidos("ERROR") = ""


                        ' The lookup runs before this row is added, so it finds only earlier rows.
                        ' If legajo 15 appears twice, the first row passes and the second is
                        ' marked duplicate.
                        Dim drExistente As DataRow = dtRendidos.Rows.Find(LEGAJO)
                        ' The checks run in a fixed order and only the first failure is recorded.
                        ' A nonexistent legajo that is repeated is reported as "Legajo
                        ' inexistente." on both rows, not as a duplicate.
                        If oSJ_TABLA_LEGAJOS.EXISTE(LEGAJO) = False Then
                            drRendidos("ok") = False
                            drRendidos("error") = "Legajo inexistente."
                        ElseIf oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) = False Then
                            drRendidos("ok") = False
                            drRendidos("error") = "Está en el histórico."
                        ElseIf IsNothing(drExistente) = False Then
                            drRendidos("ok") = False
                            drRendidos("error") = "Legajo duplicado."
                        ElseIf oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), LEGAJO, Integer.Parse(txtCodigo.Text)) Then
                            drRendidos("ok") = False
                            drRendidos("error") = "Registro existente."
                        End If
                        ' Failed rows are added as well, so the dialog shows every sheet row
                        ' together with its error.
                        dtRendidos.Rows.Add(drRendidos)
                        ToolStripProgressBar.Value = i + 1
                    Next
                    ToolStripProgressBar.Visible = False
                    ' ok is still True here only if every sheet row converted.
                    If ok Then
                        With frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_porcentaje
                            ' The dialog gets the review table itself, so any change the dialog
                            ' makes to its rows is what the save loop below reads.
                            .dt = dtRendidos
                            .ShowDialog()
                            If Not .cancelado Then
                                Cursor = Cursors.WaitCursor
                                For Each FILA As DataRow In dtRendidos.Rows
                                    ' Only rows still marked OK are saved. Each one opens its own
                                    ' connection and transaction, so every committed row stays
                                    ' saved even if a later one fails and the loop stops.
                                    If FILA("ok") = True Then
                                        Try
                                            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                                cn.Open()
                                                Dim tn As SqlTransaction
                                                tn = cn.BeginTransaction
                                                ' The concept description is read fresh for each row
                                                ' from the concept table. The comment is stored as
                                                ' text.
                                                oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.INSERT(tn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), FILA("legajo"), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), FILA("porcentaje"), FILA("comentarios").ToString)
                                                tn.Commit()
                                            End Using
                                        Catch ex As Exception
                                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit For
                                        End Try
                                    End If
                                Next
                            End If
                            ' Disposing the form's default instance means the next import gets a
                            ' newly created dialog.
                            .Dispose()
                            Cursor = Cursors.Default
                            ' The grid is reloaded whether the user saved or cancelled.
                            FillGridPorcentaje()
                        End With
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the percentage import, but each sheet row carries a valido flag and checks go
    ''' against the valid-concept table. Only rows that are both OK and marked valid are inserted.
    ''' </summary>
    Private Sub ImportarDesdeExcelValido()
        If AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            If txtDescripcion.Text = "" Then
                MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
            Dim dt As New DataTable
            Dim dtRendidos As New DataTable

            dtRendidos.Columns.Add("LEGAJO", GetType(Long))
            dtRendidos.Columns.Add("NOMBRE", GetType(String))
            ' VALIDO holds the sheet's flag so the review dialog can show it, and the save loop
            ' reads it as a filter.
            dtRendidos.Columns.Add("VALIDO", GetType(Boolean))
            dtRendidos.Columns.Add("COMENTARIOS", GetType(String))
            dtRendidos.Columns.Add("OK", GetType(Boolean))
            dtRendidos.Columns.Add("ERROR", GetType(String))

            dtRendidos.PrimaryKey = New DataColumn() {dtRendidos.Columns("LEGAJO")}
            Dim ds As New DataSet
            ds.EnforceConstraints = False
            ds.Tables.Add(dtRendidos)

            Dim Archivo As String = ""

            OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
            OpenDlg.DefaultExt = "*.XLSX"
            OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            If OpenDlg.ShowDialog() <> DialogResult.Cancel Then
                Archivo = OpenDlg.FileName
                Dim Libro As String = QueLibro(Archivo)
                If Libro <> "" Then
                    Dim connectionStringBuilder As New System.Data.OleDb.OleDbConnectionStringBuilder()
                    connectionStringBuilder.DataSource = Archivo
                    If UCase(IO.Path.GetExtension(Archivo)) = ".XLS" Then
                        connectionStringBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
                        connectionStringBuilder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                    Else
                        connectionStringBuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
                        connectionStringBuilder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                    End If
                    Using oleConnection As New System.Data.OleDb.OleDbConnection(connectionStringBuilder.ConnectionString)
                        Try
                            oleConnection.Open()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        Using oleAdapter As New OleDbDataAdapter("SELECT * FROM [" & UCase(Libro) & "$]", oleConnection)
                            Try
                                oleAdapter.Fill(dt)
                            Catch ex As Exception
                                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                        End Using
                    End Using
                    ToolStripProgressBar.Visible = True
                    ToolStripProgressBar.Minimum = 0
                    ToolStripProgressBar.Maximum = dt.Rows.Count

                    Dim ok As Boolean = True
                    For i = 0 To dt.Rows.Count - 1
                        Dim LEGAJO As Long
                        Dim VALIDO As Boolean
                        Dim COMENTARIOS As String
                        Try
                            LEGAJO = CLng(dt.Rows(i)("legajo"))
                            ' CBool accepts True/False text or numbers, where any nonzero value
                            ' means True. Other text, such as "SI", throws and stops the import.
                            VALIDO = CBool(dt.Rows(i)("valido"))
                            If dt.Columns.Contains("comentarios") Then
                                COMENTARIOS = dt.Rows(i)("comentarios").ToString
                            Else
                                COMENTARIOS = ""
                            End If
                        Catch ex As Exception
                            ok = False
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For
                        End Try
                        Dim drRendidos As DataRow = dtRendidos.NewRow
                        drRendidos("LEGAJO") = LEGAJO
                        drRendidos("NOMBRE") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(LEGAJO)
                        drRendidos("VALIDO") = VALIDO
                        drRendidos("COMENTARIOS") = COMENTARIOS
                        drRendidos("OK") = True
                        drRendidos("ERROR") = ""


                        ' As in the percentage import, only earlier sheet rows can be found here,
                        ' so the second occurrence of a legajo is the one marked duplicate.
                        Dim drExistente As DataRow = dtRendidos.Rows.Find(LEGAJO)
                        If oSJ_TABLA_LEGAJOS.EXISTE(LEGAJO) = False Then
                            drRendidos("ok") = False
                            drRendidos("error") = "Legajo inexistente."
                        ElseIf oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) = False Then
                            drRendidos("ok") = False
                            drRendidos("error") = "Está en el histórico."
                        ElseIf IsNothing(drExistente) = False Then
                            drRendidos("ok") = False
                            drRendidos("error") = "Legajo duplicado."
                        ElseIf oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), LEGAJO, Integer.Parse(txtCodigo.Text)) Then
                            drRendidos("ok") = False
                            drRendidos("error") = "Registro existente."
                        End If
                        dtRendidos.Rows.Add(drRendidos)
                        ToolStripProgressBar.Value = i + 1
                    Next
                    ToolStripProgressBar.Visible = False
                    If ok Then
                        ' The review dialog gets the same table that the save loop reads after the
                        ' dialog closes.
                        With frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_valido
                            .dt = dtRendidos
                            .ShowDialog()
                            If Not .cancelado Then
                                Cursor = Cursors.WaitCursor
                                ' Rows are committed one at a time. The first failure stops the
                                ' loop and keeps what was already saved. The table holds no flag: a
                                ' row makes the concept valid, so rows marked not valid are not saved.
                                For Each FILA As DataRow In dtRendidos.Rows
                                    If FILA("ok") = True AndAlso FILA("valido") = True Then
                                        Try
                                            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                                cn.Open()
                                                Dim tn As SqlTransaction
                                                tn = cn.BeginTransaction
                                                oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.INSERT(tn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), FILA("legajo"), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), FILA("comentarios").ToString)
                                                tn.Commit()
                                            End Using
                                        Catch ex As Exception
                                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit For
                                        End Try
                                    End If
                                Next
                            End If
                            ' The dialog's default instance is released, and the valid-concept
                            ' grid is reloaded whether the user saved or cancelled.
                            .Dispose()
                            Cursor = Cursors.Default
                            FillGridValido()
                        End With
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Replaces the quantity rows of the current period and concept with values copied from a
    ''' period, concept and field the user picks. The source field can differ from CANTIDAD.
    ''' </summary>
    Private Sub ImportarDesdeOtroPeriodoCantidad()
        If AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            ' The period, code and concept must all be valid before anything is asked. The later
            ' steps parse txtPeriodo and txtCodigo without further checks.
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPeriodo.Focus()
                Exit Sub
            End If
            If Integer.TryParse(txtCodigo.Text, Nothing) = False Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
            ' The warning is only asked when the grid already shows quantities, since these are
            ' deleted below. The answer defaults to No.
            If dtCantidad.Rows.Count > 0 Then
                If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                End If
            End If
            ' Buscar returns an empty string when no source period is chosen, and that ends the
            ' copy. On success, ANIO, MES and LIQUIDACION hold the chosen period.
            If oSJ_Buscar_periodo.Buscar(True, True) = "" Then
                Exit Sub
            End If
            ' The dialog opens with the target concept and the CANTIDAD field filled in. The user
            ' may change them to name the source concept and the field to copy from.
            With frmSJ_Movimientos_liquidacion_legajos_conceptos_dialogo_copiar_campo
                .txtCampo.Text = "CANTIDAD"
                .txtCodigo.Text = txtCodigo.Text
                .txtDescripcion.Text = txtDescripcion.Text
                .ShowDialog()
                If Not .cancelado Then
                    ' Copying is refused only when the source code, period and field all match the
                    ' target. The same concept from another period, or another field of the same
                    ' period, is allowed.
                    If Long.Parse(.txtCodigo.Text) = Long.Parse(txtCodigo.Text) And oSJ_Buscar_periodo.ANIO = GetAnioPeriodo(txtPeriodo.Text) And oSJ_Buscar_periodo.MES = GetMesPeriodo(txtPeriodo.Text) And oSJ_Buscar_periodo.LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text) And .txtCampo.Text = "CANTIDAD" Then
                        MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            cn.Open()
                            ' The delete and the insert share one transaction. If the code fails
                            ' before Commit, disposing the connection rolls back the pending
                            ' transaction and the old quantities come back.
                            Dim tn As SqlTransaction = cn.BeginTransaction
                            ' The delete removes every quantity row of this period and concept for
                            ' the current REGISTRO_CUIT, not only the legajos that the copy will
                            ' bring in.
                            Using cmBorrar As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cn, tn)
                                cmBorrar.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                cmBorrar.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                                cmBorrar.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                                cmBorrar.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                                cmBorrar.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                                cmBorrar.ExecuteNonQuery()
                            End Using
                            ' The field name picks both the source table
                            ' (SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ plus the field) and the source
                            ' column. Closing brackets are doubled to keep the name inside bracket
                            ' quotes. For example, PORCENTAJE copies each legajo's percentage into
                            ' CANTIDAD. The description comes from the target concept, F_MODI
                            ' starts as NULL, and the comments are copied from the source rows.
                            Using cmInsertar As New SqlCommand("
                     INSERT INTO 
                     SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD (
                     REGISTRO_CUIT, 
                     ANIO, 
                     MES, 
                     LIQUIDACION, 
                     LEGAJO, 
                     CODIGO, 
                     DESCRIPCION, 
                     CANTIDAD, 
                     COMENTARIOS, 
                     F_ALTA, 
                     F_MODI, 
                     USUARIO
                     ) 
                     SELECT 
                     REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, 
                     LEGAJO, @CODIGO, @DESCRIPCION, [" & .txtCampo.Text.Replace("]", "]]") & "], 
                     COMENTARIOS, @F_ALTA, 
                     NULL, @USUARIO 
                     FROM [SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text.Replace("]", "]]") & "] WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO_ORIGEN AND MES = @MES_ORIGEN AND LIQUIDACION = @LIQUIDACION_ORIGEN AND CODIGO = @CODIGO_ORIGEN", cn, tn)
                                cmInsertar.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                cmInsertar.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                                cmInsertar.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                                cmInsertar.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                                cmInsertar.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                                cmInsertar.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                                ' Every copied row gets the same insertion time and the current
                                ' user as its author.
                                cmInsertar.Parameters.AddWithValue("@F_ALTA", Date.Now)
                                cmInsertar.Parameters.AddWithValue("@USUARIO", USUARIO)
                                cmInsertar.Parameters.AddWithValue("@ANIO_ORIGEN", oSJ_Buscar_periodo.ANIO)
                                cmInsertar.Parameters.AddWithValue("@MES_ORIGEN", oSJ_Buscar_periodo.MES)
                                cmInsertar.Parameters.AddWithValue("@LIQUIDACION_ORIGEN", oSJ_Buscar_periodo.LIQUIDACION)
                                ' The source code is parsed from the dialog box. This is what lets
                                ' values come from a different concept.
                                cmInsertar.Parameters.AddWithValue("@CODIGO_ORIGEN", Long.Parse(.txtCodigo.Text))
                                cmInsertar.ExecuteNonQuery()
                            End Using
                            ' Both statements take effect together here, and only then is the grid
                            ' reloaded and completion reported.
                            tn.Commit()
                            FillGridCantidad()
                            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End Using
                    End If
                End If
                ' Disposing the default instance runs whether the dialog was cancelled or the copy
                ' finished, so the next call starts with a new dialog.
                .Dispose()
            End With
        End If
    End Sub
End Class
