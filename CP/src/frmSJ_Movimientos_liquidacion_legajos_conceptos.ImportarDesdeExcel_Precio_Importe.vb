' Three routines on this form load per-employee variable concept values for the period typed in
' txtPeriodo. Two of them, one for a price column and one for an amount column, read a worksheet
' through OLE DB. They check each row against the employee records and against values already
' stored, and pass the table to a review dialog. Afterwards they insert the rows still marked OK.
' The third replaces stored amounts for the concept types the user picks, copying them from
' receipt concept rows of the same period. All three first pass the TellaNo.oSeguridad.AGREGAR
' permission check and read the year, month and liquidation from txtPeriodo through
' GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo.
Imports System.Data.OleDb
Imports GalteMex

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    Private Sub ImportarDesdeExcelPrecio()
        If Not TellaNo.oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then Exit Sub
        ' An empty description is taken to mean no valid concept code has been resolved. txtCodigo
        ' is later converted with Integer.Parse for the existence check and for every insert.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' dt_excel receives the raw sheet. dt is the checked table, keyed by LEGAJO, that the
        ' review dialog shows and the insert loop reads.
        Dim dt_excel As New DataTable
        Dim dt As New DataTable

        With dt
            .Columns.Add("LEGAJO", GetType(Long))
            .Columns.Add("NOMBRE", GetType(String))
            .Columns.Add("PRECIO", GetType(Decimal))
            .Columns.Add("COMENTARIOS", GetType(String))
            .Columns.Add("OK", GetType(Boolean))
            .Columns.Add("ERROR", GetType(String))
            .PrimaryKey = {.Columns("LEGAJO")}
        End With
        Dim ds As New DataSet
        ' With constraints off, a second row with the same LEGAJO can still be added to dt, so
        ' duplicates reach the dialog flagged instead of throwing on Rows.Add.
        ds.EnforceConstraints = False
        ds.Tables.Add(dt)


        Dim archivo As String = ""

        With OpenDlg
            .Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
            .DefaultExt = "*.XLSX"
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            archivo = .FileName
        End With
        ' QueLibro receives the chosen path and returns the sheet name used in the query. An empty
        ' result ends the import with nothing read.
        Dim nombre_hoja As String = QueLibro(archivo)
        If nombre_hoja = "" Then Exit Sub
        Dim ob As New OleDbConnectionStringBuilder
        ob.DataSource = archivo
        ' Only an .XLS extension, in any letter case, selects the Jet provider. Every other file,
        ' .XLSX included, goes through ACE. HDR=YES makes the first sheet row the column names
        ' that the loop below looks up.
        If UCase(IO.Path.GetExtension(archivo)) = ".XLS" Then
            ob.Provider = "Microsoft.Jet.OLEDB.4.0"
            ob.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
        Else
            ob.Provider = "Microsoft.ACE.OLEDB.12.0"
            ob.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        End If
        Using oConx As New OleDbConnection(ob.ConnectionString)
            Try
                oConx.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            ' The sheet name is uppercased and given the "$" suffix inside brackets, which selects
            ' the whole worksheet as a table for the Excel OLE DB providers.
            Using oAdp As New OleDbDataAdapter("SELECT * FROM [" & UCase(nombre_hoja) & "$]", oConx)
                Try
                    oAdp.Fill(dt_excel)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End Using
        End Using
        ' The bar's Maximum equals the row count and its Value is set to the row index plus one.
        ' With 3 rows the values are 1, 2 and 3, so the bar is full after the last row.
        ToolStripProgressBar.Visible = True
        ToolStripProgressBar.Minimum = 0
        ToolStripProgressBar.Maximum = dt_excel.Rows.Count
        ' True means every row converted. A cell that cannot be converted, such as text "abc" or
        ' an empty cell under LEGAJO, sets it False, stops the loop, and the method then exits
        ' before the dialog, saving nothing.
        Dim error_carga As Boolean = True
        For n_registro As Integer = 0 To dt_excel.Rows.Count - 1
            Dim reg_legajo As Long
            Dim reg_precio As Decimal
            Dim reg_comentarios As String
            Try
                ' The Object cell is converted implicitly to Long and Decimal. A missing legajo or
                ' precio column throws here, while comentarios is optional and defaults to an
                ' empty string.
                reg_legajo = dt_excel.Rows(n_registro)("legajo")
                reg_precio = dt_excel.Rows(n_registro)("precio")
                If dt_excel.Columns.Contains("comentarios") Then
                    reg_comentarios = dt_excel.Rows(n_registro)("comentarios").ToString
                Else
                    reg_comentarios = ""
                End If
            Catch ex As Exception
                error_carga = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit For
            End Try
            Dim dtt As DataRow = dt.NewRow
            dtt("legajo") = reg_legajo
            ' The name is looked up for every row, invalid legajos included, so the dialog can
            ' show whatever the lookup returns next to the error.
            dtt("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(reg_legajo)
            dtt("precio") = reg_precio
            dtt("comentarios") = reg_comentarios
            dtt("OK") = True
            dtt("ERROR") = ""
            'verifica que no se duplique lo que está en el excel
            Dim dup = dt.Rows.Find(reg_legajo)
            ' The checks run in a fixed order and only the first failure is recorded. A repeated
            ' legajo that does not exist shows "Legajo inexistente.", not the duplicate message.
            If Not oSJ_TABLA_LEGAJOS.EXISTE(reg_legajo) Then
                dtt.Item("ok") = False
                dtt.Item("error") = "Legajo inexistente."
            ElseIf Not oSJ_TABLA_LEGAJOS.ACTIVO(reg_legajo) Then
                dtt.Item("ok") = False
                dtt.Item("error") = "Está en el histórico."
            ElseIf Not IsNothing(dup) Then
                dtt.Item("ok") = False
                dtt.Item("error") = "Legajo duplicado."
            ElseIf oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), reg_legajo, Integer.Parse(txtCodigo.Text)) Then
                dtt.Item("ok") = False
                dtt.Item("error") = "Registro existente."
            End If

            ' Rejected rows are added too, so the review dialog lists every sheet row with its OK
            ' flag and error text.
            dt.Rows.Add(dtt)
            ToolStripProgressBar.Value = n_registro + 1
        Next n_registro
        ToolStripProgressBar.Visible = False
        If Not error_carga Then
            Exit Sub
        End If

        ' The dialog gets this same DataTable instance, so the insert loop below reads the OK
        ' column as the table stands when the dialog closes.
        With My.Forms.frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_importe
            .dt = dt
            .ShowDialog()
            ' cancelado is read after ShowDialog returns. If it is set, nothing is inserted, but
            ' the grid is still refreshed below.
            If Not .cancelado Then
                Me.Cursor = Cursors.WaitCursor
                For n_registro As Integer = 0 To dt.Rows.Count - 1
                    Dim dtt As DataRow = dt.Rows(n_registro)
                    ' OK is a Boolean column, so rows flagged with any error are skipped here
                    ' without a message.
                    If dtt("ok") Then
                        ' Each insert gets its own connection. On an exception Commit is never
                        ' reached and the uncommitted transaction is discarded when the Using
                        ' block disposes the connection.
                        Try
                            Using conx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                conx.Open()
                                Dim tran As SqlClient.SqlTransaction = conx.BeginTransaction
                                ' The period parts, the concept code and the concept description
                                ' are recomputed from the text boxes for every row, so all rows
                                ' are stored under the same period and code.
                                oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.INSERT(tran,
                                                                            GetAnioPeriodo(txtPeriodo.Text),
                                                                            GetMesPeriodo(txtPeriodo.Text),
                                                                            GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                            dtt("legajo"),
                                                                            Integer.Parse(txtCodigo.Text),
                                                                            oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)),
                                                                            dtt("precio"),
                                                                            dtt("comentarios").ToString
                                                                           )
                                tran.Commit()
                            End Using
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For
                        End Try
                    End If
                Next n_registro
            End If
            ' Disposing the default My.Forms instance makes the next access create a fresh dialog
            ' instead of reusing this one's state.
            .Dispose()
        End With

        ' The cursor is reset and the grid refilled on both the cancel path and the completion
        ' path.
        With Me
            .Cursor = Cursors.Default
            .FillGridImporte()
        End With
    End Sub

#Region "2023"
    ''' <summary>
    ''' Same flow as the price import, but it reads an importe column and checks and inserts against
    ''' the amount table. Every sheet row needs legajo and importe columns, while comentarios stays
    ''' optional.
    ''' </summary>
    Private Sub ImportarDesdeExcelImporte()
        If Not TellaNo.oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then Exit Sub
        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim dt_excel As New DataTable
        Dim dt As New DataTable

        With dt
            .Columns.Add("LEGAJO", GetType(Long))
            .Columns.Add("NOMBRE", GetType(String))
            .Columns.Add("IMPORTE", GetType(Decimal))
            .Columns.Add("COMENTARIOS", GetType(String))
            .Columns.Add("OK", GetType(Boolean))
            .Columns.Add("ERROR", GetType(String))
            .PrimaryKey = {.Columns("LEGAJO")}
        End With
        Dim ds As New DataSet
        ds.EnforceConstraints = False
        ds.Tables.Add(dt)


        Dim archivo As String = ""

        With OpenDlg
            .Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
            .DefaultExt = "*.XLSX"
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            archivo = .FileName
        End With
        Dim nombre_hoja As String = QueLibro(archivo)
        If nombre_hoja = "" Then Exit Sub
        Dim ob As New OleDbConnectionStringBuilder
        ob.DataSource = archivo
        If UCase(IO.Path.GetExtension(archivo)) = ".XLS" Then
            ob.Provider = "Microsoft.Jet.OLEDB.4.0"
            ob.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
        Else
            ob.Provider = "Microsoft.ACE.OLEDB.12.0"
            ob.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        End If
        Using oConx As New OleDbConnection(ob.ConnectionString)
            Try
                oConx.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Using oAdp As New OleDbDataAdapter("SELECT * FROM [" & UCase(nombre_hoja) & "$]", oConx)
                Try
                    oAdp.Fill(dt_excel)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End Using
        End Using
        ToolStripProgressBar.Visible = True
        ToolStripProgressBar.Minimum = 0
        ToolStripProgressBar.Maximum = dt_excel.Rows.Count
        Dim error_carga As Boolean = True
        For n_registro As Integer = 0 To dt_excel.Rows.Count - 1
            Dim reg_legajo As Long
            Dim reg_importe As Decimal
            Dim reg_comentarios As String
            Try
                reg_legajo = dt_excel.Rows(n_registro)("legajo")
                ' A missing importe column or a non-numeric cell ends the loop here, and
                ' error_carga then stops the method before the review dialog.
                reg_importe = dt_excel.Rows(n_registro)("importe")
                If dt_excel.Columns.Contains("comentarios") Then
                    reg_comentarios = dt_excel.Rows(n_registro)("comentarios").ToString
                Else
                    reg_comentarios = ""
                End If
            Catch ex As Exception
                error_carga = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit For
            End Try
            Dim dtt As DataRow = dt.NewRow
            dtt("legajo") = reg_legajo
            dtt("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(reg_legajo)
            dtt("importe") = reg_importe
            dtt("comentarios") = reg_comentarios
            dtt("OK") = True
            dtt("ERROR") = ""
            'verifica que no se duplique lo que está en el excel
            Dim dup = dt.Rows.Find(reg_legajo)
            If Not oSJ_TABLA_LEGAJOS.EXISTE(reg_legajo) Then
                dtt.Item("ok") = False
                dtt.Item("error") = "Legajo inexistente."
            ElseIf Not oSJ_TABLA_LEGAJOS.ACTIVO(reg_legajo) Then
                dtt.Item("ok") = False
                dtt.Item("error") = "Está en el histórico."
            ElseIf Not IsNothing(dup) Then
                dtt.Item("ok") = False
                dtt.Item("error") = "Legajo duplicado."
            ElseIf oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), reg_legajo, Integer.Parse(txtCodigo.Text)) Then
                dtt.Item("ok") = False
                dtt.Item("error") = "Registro existente."
            End If

            dt.Rows.Add(dtt)
            ToolStripProgressBar.Value = n_registro + 1
        Next n_registro
        ToolStripProgressBar.Visible = False
        If Not error_carga Then
            Exit Sub
        End If

        With My.Forms.frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_importe
            .dt = dt
            .ShowDialog()
            If Not .cancelado Then
                Me.Cursor = Cursors.WaitCursor
                ' Row order follows the sheet, so when an insert fails the rows above it in the
                ' sheet are the ones already saved.
                For n_registro As Integer = 0 To dt.Rows.Count - 1
                    Dim dtt As DataRow = dt.Rows(n_registro)
                    If dtt("ok") Then
                        ' Each accepted row is committed on its own connection and transaction.
                        ' An insert error shows a message and stops the loop, with
                        ' earlier rows already saved.
                        Try
                        Using conx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                            conx.Open()
                            Dim tran As SqlClient.SqlTransaction = conx.BeginTransaction
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.INSERT(tran,
                                                                            GetAnioPeriodo(txtPeriodo.Text),
                                                                            GetMesPeriodo(txtPeriodo.Text),
                                                                            GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                            dtt("legajo"),
                                                                            Integer.Parse(txtCodigo.Text),
                                                                            oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)),
                                                                            dtt("importe"),
                                                                            dtt("comentarios").ToString
                                                                           )
                            tran.Commit()
                        End Using
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For
                        End Try
                    End If
                Next n_registro
            End If
            .Dispose()
        End With

        With Me
            .Cursor = Cursors.Default
            .FillGridImporte()
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Unlike the sheet imports, this routine validates the period and code up front, then deletes
    ''' and reinserts amounts for whole concept types in a single transaction.
    ''' </summary>
    Private Sub ImportarDesdeReciboImporte()
        If Not TellaNo.oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then Exit Sub
        If Not PeriodoOk(Me.txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If
        ' TryParse is used only to reject non-numeric text. The parsed value is discarded, and
        ' Integer.Parse below runs only after this check passes.
        If Not Integer.TryParse(Me.txtCodigo.Text, Nothing) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCodigo.Focus()
            Exit Sub
        End If
        If Not oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(Me.txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCodigo.Focus()
            Exit Sub
        End If
        ' An empty period description is treated as a period that did not resolve, even when
        ' PeriodoOk accepted the text's format.
        If Me.txtDescripcion_periodo.Text = "" Then
            MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        ' Each checked item maps to a concept type by its position plus one. Checking the first
        ' and third items yields types 1 and 3.
        Dim lista_tipos As New List(Of Integer)
        With My.Forms.frmSJ_Periodos_liquidacion_legajos_conceptos_tipos_concepto
            .ShowDialog()
            ' The cancel decision is copied to a local so the dialog can be disposed before the
            ' method decides whether to exit.
            Dim cancelado As Boolean
            If Not .cancelado Then
                cancelado = False
                For Each o As ListViewItem In .ListView1.CheckedItems
                    lista_tipos.Add(o.Index + 1)
                Next o
            Else
                cancelado = True
            End If
            .Dispose()
            If cancelado Then
                Exit Sub
            End If
        End With
        ' The second button, No, is the default, so pressing Enter does not start the replacement.
        If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." & vbNewLine &
                           vbNewLine &
                           "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Deletes and inserts for all chosen types share one transaction that is committed only
        ' after the last type. An exception before Commit leaves the stored amounts unchanged.
        ' With no types checked, nothing is deleted or inserted.
        Using conx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            conx.Open()
            Dim tran As SqlClient.SqlTransaction = conx.BeginTransaction
            For Each i As Integer In lista_tipos
                ' The delete removes this period's amounts for every concept whose type is i,
                ' across all concept codes. The code in txtCodigo is only validated above and does
                ' not limit what is replaced.
                Using cmd As New SqlClient.SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT &
                                                      " AND ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) &
                                                      " AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) &
                                                      " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text) &
                                                      " AND EXISTS (SELECT * FROM SJ_TABLA_CONCEPTOS WHERE CODIGO =  SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.CODIGO AND TIPO = " & i & ")",
                                                      tran.Connection,
                                                      tran)
                    cmd.ExecuteNonQuery()
                End Using
                ' Receipt concept rows of the same company, period and type are copied with the
                ' fixed comment "Importado desde recibo". F_ALTA is today's date written as a
                ' yyyyMMdd text literal, and USUARIO is passed as a parameter.
                Dim sentencia_sql As String = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE " &
                                      "(REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, IMPORTE, COMENTARIOS, F_ALTA, USUARIO) " &
                                      "SELECT REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, IMPORTE, 'Importado desde recibo', " &
                                      "'" & Format(DateTime.Today, "yyyyMMdd") & "', @USUARIO " &
                                      "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                      "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT &
                                      " AND ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) &
                                      " AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) &
                                      " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text) &
                                      " AND TIPO = " & i
                Using cmd As New SqlClient.SqlCommand(sentencia_sql, tran.Connection, tran)
                    cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                    cmd.ExecuteNonQuery()
                End Using
            Next i
            tran.Commit()
        End Using
        ' FillDataGrids runs only after a successful commit, because an exception above leaves the
        ' method before reaching it.
        FillDataGrids()
    End Sub

End Class
