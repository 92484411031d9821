' Fills a concept code's per-employee rows for the payroll period being edited, in one of two
' ways: by copying them from another period, code and field table, or by loading employee numbers
' from an Excel sheet. Both copy routines follow one flow: permission and input checks, a
' confirmation when the grid already has rows, a source period chosen through oSJ_Buscar_periodo,
' and a source code and field chosen in a modal dialog. A single transaction then deletes the
' target rows and inserts the copy with INSERT ... SELECT. The Excel routine reads the whole sheet
' into a validation table, shows it for confirmation, and then inserts each accepted row in its
' own transaction. Each routine ends by reloading its grid.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports GalteMex
Imports TellaNo

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies rows into SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO for the period in txtPeriodo and
    ''' the code in txtCodigo. The rows come from the source period picked in oSJ_Buscar_periodo and
    ''' from the source table and code picked in the copy dialog.
    ''' </summary>
    Private Sub ImportarDesdeOtroPeríodoActivo()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' TryParse serves only as a check here, and the value is parsed again below. A code
        ' outside Integer range is refused even though later comparisons use Long.
        If Integer.TryParse(txtCodigo.Text, Nothing) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        Else
            ' -- EXISTE EL CONCEPTO?
            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        ' The confirmation is asked only when the grid table has rows, but the delete below runs
        ' either way.
        If dtActivo.Rows.Count > 0 Then
            If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' An empty result means no source period was chosen. After this call, the ANIO, MES and
        ' LIQUIDACION properties hold the source period used in the copy.
        If oSJ_Buscar_periodo.Buscar(True, True) = "" Then Exit Sub
        ' The dialog's txtCampo is not set here. The source table is whatever field the dialog
        ' returns, appended to SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_.
        With frmSJ_Movimientos_liquidacion_legajos_conceptos_dialogo_copiar_campo
            .txtCodigo.Text = txtCodigo.Text
            .txtDescripcion.Text = txtDescripcion.Text
            .ShowDialog()
            If .cancelado = True Then
                .Dispose()
                Exit Sub
            Else
                ' -- SI ES EL MISMO CONCEPTO SOLO CONTROLO QUE NO SEA EL MISMO PERIODO
                If Long.Parse(.txtCodigo.Text) = Long.Parse(txtCodigo.Text) And oSJ_Buscar_periodo.ANIO = GetAnioPeriodo(txtPeriodo.Text) And oSJ_Buscar_periodo.MES = GetMesPeriodo(txtPeriodo.Text) And oSJ_Buscar_periodo.LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text) Then
                    ' This check ignores the chosen field, so the same code in the same period is
                    ' refused whichever source table was picked. Example: target code 105 in the
                    ' period being edited, with source code 105 in that same period, lands here.
                    MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    ' -- OK
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()

                        ' Delete and insert share this transaction. If either command throws,
                        ' Commit is never reached, and the uncommitted delete is rolled back when
                        ' the connection is disposed, so the target rows stay as they were.
                        Dim tr As SqlTransaction = cn.BeginTransaction
                        ' Removes every employee row of the target code and period, not only those
                        ' the source will replace. After the copy, the target holds exactly the
                        ' source's employees.
                        Using cm0 As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = " & txtCodigo.Text, cn, tr)
                            cm0.ExecuteNonQuery()
                        End Using

                        ' The target period and code come from this form, while the WHERE clause
                        ' filters the source table by the chosen period and the dialog's code;
                        ' REGISTRO_CUIT is the same on both sides. Each copied row keeps LEGAJO
                        ' and COMENTARIOS from the source. It gets this form's description, the
                        ' current time as F_ALTA, a NULL F_MODI and the current user.
                        Using cm As New SqlCommand("
                        INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO (
                        REGISTRO_CUIT, 
                        ANIO, 
                        MES, 
                        LIQUIDACION, 
                        LEGAJO, 
                        CODIGO, 
                        DESCRIPCION, 
                        COMENTARIOS, 
                        F_ALTA, 
                        F_MODI, 
                        USUARIO
                        ) 
                        SELECT 
                        REGISTRO_CUIT, " & GetAnioPeriodo(txtPeriodo.Text) & ", " & GetMesPeriodo(txtPeriodo.Text) & ", " & GetLiquidacionPeriodo(txtPeriodo.Text) & ", 
                        LEGAJO, " & txtCodigo.Text & ", @DESCRIPCION, 
                        COMENTARIOS, 
                        '" & Format(Date.Now, "yyyyMMdd HH:mm:ss") & "', 
                        NULL, @USUARIO 
                        FROM " & IdentificadorSql("SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text) & " 
                        WHERE 
                        REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                        ANIO =  " & oSJ_Buscar_periodo.ANIO & " AND 
                        MES = " & oSJ_Buscar_periodo.MES & " AND 
                        LIQUIDACION = " & oSJ_Buscar_periodo.LIQUIDACION & " AND 
                        CODIGO = " & Long.Parse(.txtCodigo.Text), cn, tr)
                            cm.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                            ' A null USUARIO is sent as an empty string.
                            cm.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                            cm.ExecuteNonQuery()
                        End Using
                        tr.Commit()

                        ' Reloads the grid after the commit so it shows the copied rows.
                        FillGridActivo()

                        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Using
                End If
            End If
            ' Disposes the dialog form after both the refused and the completed copy; the cancel
            ' path disposes it above.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same copy flow as the previous routine, but for SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE,
    ''' which also carries an amount column.
    ''' </summary>
    Private Sub ImportarDesdeOtroPeriodoImporte()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPeriodo.Focus()
            Exit Sub
        End If

        If Integer.TryParse(txtCodigo.Text, Nothing) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        Else
            ' -- EXISTE EL CONCEPTO?
            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        If dtImporte.Rows.Count > 0 Then
            If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        If oSJ_Buscar_periodo.Buscar(True, True) = "" Then Exit Sub
        With frmSJ_Movimientos_liquidacion_legajos_conceptos_dialogo_copiar_campo
            ' Pre-set to IMPORTE before the dialog opens. The dialog's value after closing picks
            ' both the source table and the column read as the amount.
            .txtCampo.Text = "IMPORTE"
            .txtCodigo.Text = txtCodigo.Text
            .txtDescripcion.Text = txtDescripcion.Text
            .ShowDialog()
            If .cancelado = True Then
                .Dispose()
                Exit Sub
            Else
                ' -- SI ES EL MISMO CONCEPTO SOLO CONTROLO QUE NO SEA EL MISMO PERIODO
                If Long.Parse(.txtCodigo.Text) = Long.Parse(txtCodigo.Text) And oSJ_Buscar_periodo.ANIO = GetAnioPeriodo(txtPeriodo.Text) And oSJ_Buscar_periodo.MES = GetMesPeriodo(txtPeriodo.Text) And oSJ_Buscar_periodo.LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text) And .txtCampo.Text = "IMPORTE" Then
                    ' Here the self-copy rule also requires the field to be IMPORTE. The same code
                    ' and period can therefore be copied from another field's table.
                    MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    ' -- OK
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()

                        Dim tr As SqlTransaction = cn.BeginTransaction
                        Using cm0 As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = " & txtCodigo.Text, cn, tr)
                            cm0.ExecuteNonQuery()
                        End Using

                        ' The source column named by the field is inserted as IMPORTE. Example:
                        ' with field IMPORTE, the SELECT reads column IMPORTE from
                        ' SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE. With another field X, it
                        ' reads column X from SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_X, so that table
                        ' must have a column of that name.
                        Using cm As New SqlCommand("
                     INSERT 
                     INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE (
                     REGISTRO_CUIT, 
                     ANIO, 
                     MES, 
                     LIQUIDACION, 
                     LEGAJO, 
                     CODIGO, 
                     DESCRIPCION, 
                     IMPORTE, 
                     COMENTARIOS, 
                     F_ALTA, 
                     F_MODI, 
                     USUARIO
                     ) 
                     SELECT 
                     REGISTRO_CUIT, " & GetAnioPeriodo(txtPeriodo.Text) & ", " & GetMesPeriodo(txtPeriodo.Text) & ", " & GetLiquidacionPeriodo(txtPeriodo.Text) & ", 
                     LEGAJO, " & txtCodigo.Text & ", @DESCRIPCION, " & IdentificadorSql(.txtCampo.Text) & ", 
                     COMENTARIOS, '" & Format(Date.Now, "yyyyMMdd HH:mm:ss") & "', 
                     NULL, @USUARIO 
                     FROM " & IdentificadorSql("SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text) & " 
                     WHERE 
                     REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                     ANIO =  " & oSJ_Buscar_periodo.ANIO & " AND 
                     MES = " & oSJ_Buscar_periodo.MES & " AND 
                     LIQUIDACION = " & oSJ_Buscar_periodo.LIQUIDACION & " AND 
                     CODIGO = " & Long.Parse(.txtCodigo.Text), cn, tr)
                            cm.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                            cm.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                            cm.ExecuteNonQuery()
                        End Using
                        tr.Commit()

                        FillGridImporte()

                        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Using
                End If
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Imports employee numbers and optional comments from a sheet into the ACTIVO table for the
    ''' current period and code. Every row is validated before anything is written.
    ''' </summary>
    Private Sub ImportarDesdeExcelActivo()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        ' The description box is tested here, not the code box. An empty description stops the
        ' import with the missing-code message.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim dtInicio As New DataTable
        Dim dtFin As New DataTable

        dtFin.Columns.Add("LEGAJO", GetType(Long))
        dtFin.Columns.Add("NOMBRE", GetType(String))
        dtFin.Columns.Add("COMENTARIOS", GetType(String))
        dtFin.Columns.Add("OK", GetType(Boolean))
        dtFin.Columns.Add("ERROR", GetType(String))
        ' The key lets Rows.Find look up an employee number already read from the sheet.
        dtFin.PrimaryKey = New DataColumn() {dtFin.Columns("LEGAJO")}
        Dim ds As New DataSet
        ' With constraints off, the key is not enforced. A repeated employee number can then be
        ' added as a flagged row instead of throwing.
        ds.EnforceConstraints = False
        ds.Tables.Add(dtFin)
        Dim PathFileName As String = ""
        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If OpenDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            PathFileName = OpenDlg.FileName
            ' QueLibro yields the name of the sheet to read; an empty name ends the import.
            Dim Libro As String = QueLibro(PathFileName)
            If Libro = "" Then Exit Sub
            Dim ocsImportar As New OleDbConnectionStringBuilder
            ocsImportar.DataSource = PathFileName
            ' .XLS files go through the Jet provider and any other extension through ACE. HDR=YES
            ' makes the first sheet row the column names that the loop below looks up.
            If UCase(IO.Path.GetExtension(PathFileName)) = ".XLS" Then
                ocsImportar.Provider = "Microsoft.Jet.OLEDB.4.0"
                ocsImportar.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
            Else
                ocsImportar.Provider = "Microsoft.ACE.OLEDB.12.0"
                ocsImportar.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
            End If
            Using cn As New OleDbConnection(ocsImportar.ConnectionString)
                Try
                    cn.Open()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                ' The sheet name is upper-cased and followed by $, the form OLE DB uses to address
                ' a whole worksheet.
                Using da As New OleDbDataAdapter("SELECT * FROM [" & UCase(Libro) & "$]", cn)
                    Try
                        da.Fill(dtInicio)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End Using
            End Using

            ToolStripProgressBar.Visible = True
            ToolStripProgressBar.Minimum = 0
            ToolStripProgressBar.Maximum = dtInicio.Rows.Count

            ' -- 1- CONTROL

            Dim controlOK As Boolean = True

            ' Validation pass: until a row fails to read, each sheet row becomes one dtFin row,
            ' marked OK or given a single error text.
            For a = 0 To dtInicio.Rows.Count - 1
                Dim legajo As Long, comentarios As String
                Try
                    ' Column lookups by name in a DataTable ignore case when no exact match
                    ' exists, so headers such as LEGAJO match. A blank or non-numeric cell fails
                    ' the conversion to Long and lands in the Catch.
                    legajo = dtInicio.Rows(a).Item("legajo")
                    ' The comments column is optional; without it, every row gets an empty
                    ' comment.
                    If dtInicio.Columns.Contains("comentarios") Then
                        comentarios = dtInicio.Rows(a).Item("comentarios").ToString
                    Else
                        comentarios = ""
                    End If
                Catch ex As Exception
                    controlOK = False
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' One unreadable row stops validation. controlOK set to false then skips the
                    ' confirmation and the import, so nothing from the sheet is written.
                    Exit For
                End Try

                Dim dRow As DataRow = dtFin.NewRow
                dRow.Item("legajo") = legajo
                dRow.Item("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
                dRow.Item("comentarios") = comentarios
                dRow.Item("OK") = True
                dRow.Item("ERROR") = ""
                ' Find runs before this row is added, so it sees only earlier sheet rows. The
                ' checks below stop at the first failure, in this order: unknown employee,
                ' inactive employee, repeated employee, row already stored for this period and
                ' code. Example: rows 10, 10, 99 with 99 unknown give OK, "Legajo duplicado" and
                ' "Legajo inexistente".
                Dim drFIN As DataRow = dtFin.Rows.Find(legajo)

                ' -- EXISTE EL LEGAJO?
                If oSJ_TABLA_LEGAJOS.EXISTE(legajo) = False Then
                    dRow.Item("ok") = False
                    dRow.Item("error") = "Legajo inexistente."
                ElseIf oSJ_TABLA_LEGAJOS.ACTIVO(legajo) = False Then ' -- LEGAJO INACTIVO?
                    dRow.Item("ok") = False
                    dRow.Item("error") = "Está en el histórico."
                ElseIf Not IsNothing(drFIN) Then ' -- REPETIDO?
                    dRow.Item("ok") = False
                    dRow.Item("error") = "Legajo duplicado."
                ElseIf oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text)) Then ' -- YA EXISTE EL REGISTRO?
                    dRow.Item("ok") = False
                    dRow.Item("error") = "Registro existente."
                End If

                ' Failed rows are kept so the confirmation dialog can show their error.
                dtFin.Rows.Add(dRow)
                ToolStripProgressBar.Value = a + 1
            Next

            ToolStripProgressBar.Visible = False

            ' -- CONFIRMA LA IMPORTACON?
            If controlOK = True Then
                ' The dialog receives this same dtFin table. Only rows whose OK column is true
                ' when it closes are inserted.
                With frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_activo_xlsx
                    .dt = dtFin
                    .ShowDialog()
                    If .cancelado = False Then
                        Me.Cursor = Cursors.WaitCursor
                        For a = 0 To dtFin.Rows.Count - 1
                            With dtFin.Rows(a)
                                ' -- IMPORTA
                                If .Item("ok") = True Then
                                    ' Each row is inserted in its own connection and transaction,
                                    ' using the concept table's description. Rows committed before
                                    ' a failure stay stored.
                                    Try
                                    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                        cn.Open()
                                        Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction
                                        oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.INSERT(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), .Item("legajo"), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), .Item("comentarios").ToString)
                                        tr.Commit()
                                    End Using
                                    Catch ex As Exception
                                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        ' The first failing insert ends the loop, and later rows
                                        ' are not tried.
                                        Exit For
                                    End Try
                                End If
                            End With
                        Next
                    End If
                    .Dispose()
                End With
                ' The cursor reset and grid refresh run after the dialog, whether it was confirmed
                ' or cancelled.
                Me.Cursor = Cursors.Default
                FillGridActivo()
            End If
        End If
    End Sub
End Class
