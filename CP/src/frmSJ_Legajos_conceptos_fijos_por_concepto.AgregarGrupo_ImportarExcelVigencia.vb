' Adds records for the concept whose code is typed in txtCodigo to many legajos at once, either
' from a chosen group or from an Excel sheet. The five AgregarGrupo procedures share one flow: a
' dialog picks the group of legajos, and a second dialog collects the value to store. Each legajo
' that has no record yet for this concept is inserted in its own connection and transaction, the
' others are counted as rejected, and then the matching grid is refreshed and a summary is shown.
' ImportarExcelVigencia reads a sheet into a validation table and marks each bad row in
' ESTADO/ERROR. It shows that table for confirmation, inserts only the unmarked rows and refreshes
' the vigencia grid.
Imports System.Data.SqlClient

Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

#Region "Procesos"
    ''' <summary>
    ''' Saves one percentage, entered once, for every legajo in the chosen group. Legajos that
    ''' already have a percentage for this concept are left unchanged and counted as rejected.
    ''' </summary>
    Private Sub AgregarGrupoPorcentaje()
        Dim oFrm As frmSJ_Buscar_grupo_legajos1
        oFrm = frmSJ_Buscar_grupo_legajos1
        oFrm.ShowDialog()
        ' When the group selection is cancelled, nothing is asked or saved, and only the group
        ' dialog is disposed.
        If oFrm.CANCELADO = False Then
            Dim dt As DataTable
            dt = oFrm.dtLegajos
            Dim oFrm_porcentaje As frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_porcentaje
            oFrm_porcentaje = frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_porcentaje
            oFrm_porcentaje.ShowDialog()
            If oFrm_porcentaje.cancelado = False Then
                Me.Cursor = Cursors.WaitCursor
                ' Stays True until the user answers No to a duplicate warning. After that, the
                ' remaining duplicates are still counted but no longer announced.
                Dim confirmado As Boolean = True
                Dim cantidadGrabados As Integer = 0
                Dim cantidadRechazados As Integer = 0
                For Each row As DataRow In dt.Rows
                    ' txtCodigo.Text is parsed again for every row, so a non-numeric code throws
                    ' here on the first row, before anything is saved.
                    If oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.EXISTE(row("legajo"), Integer.Parse(txtCodigo.Text)) = False Then
                        ' Each insert opens its own connection and commits at once, so rows saved
                        ' before a later exception stay saved. For example, with a group of 5
                        ' legajos of which 2 already exist, the result is 3 saved and 2 rejected.
                        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            cnn.Open()
                            Dim oTsql As SqlTransaction = cnn.BeginTransaction
                            ' Decimal.Parse uses the current culture and throws on empty or
                            ' non-numeric text. The same text is parsed once per inserted row.
                            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.INSERT(oTsql, row("legajo"), Integer.Parse(txtCodigo.Text), Decimal.Parse(oFrm_porcentaje.txtPorcentaje.Text), oFrm_porcentaje.txtComentarios.Text)
                            oTsql.Commit()
                        End Using
                        cantidadGrabados += 1
                    Else
                        cantidadRechazados += 1
                        If confirmado = True Then
                            ' SELECT_NOMBRE is called only while warnings are still being shown,
                            ' so silenced duplicates cost no extra name lookup.
                            If MessageBox.Show("El legajo " & row("legajo").ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(row("legajo")) & " está duplicado." & vbCrLf & vbCrLf &
                            "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                confirmado = False
                            End If
                        End If
                    End If
                Next
                ' The grid is reloaded before the summary box so that the new rows are already
                ' visible behind it.
                FillGridPorcentaje()
                Me.Cursor = Cursors.Default
                MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & cantidadGrabados & " registros ha sido grabados" & vbCrLf & cantidadRechazados & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The value dialog is disposed only in this branch, because it is only created and
            ' shown when the group selection was accepted.
            oFrm_porcentaje.Dispose() : oFrm_porcentaje = Nothing
        End If
        oFrm.Dispose() : oFrm = Nothing
    End Sub
    ''' <summary>
    ''' Same flow as AgregarGrupoPorcentaje, but against the price table and with the value taken
    ''' from txtPrecio.
    ''' </summary>
    Private Sub AgregarGrupoPrecio()
        Dim oFrm As frmSJ_Buscar_grupo_legajos1
        oFrm = frmSJ_Buscar_grupo_legajos1
        oFrm.ShowDialog()
        If oFrm.CANCELADO = False Then
            Dim dt As DataTable
            dt = oFrm.dtLegajos
            Dim oFrm_precio As frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_precio
            oFrm_precio = frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_precio
            oFrm_precio.ShowDialog()
            If oFrm_precio.cancelado = False Then
                Me.Cursor = Cursors.WaitCursor
                Dim confirmado As Boolean = True
                Dim cantidadGrabados As Integer = 0
                Dim cantidadRechazados As Integer = 0
                For Each row As DataRow In dt.Rows
                    ' The duplicate check looks at the price records of this legajo and concept
                    ' only. An existing percentage or amount does not block the insert.
                    If oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.EXISTE(row("legajo"), Integer.Parse(txtCodigo.Text)) = False Then
                        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            cnn.Open()
                            Dim oTsql As SqlTransaction = cnn.BeginTransaction
                            ' An unparsable txtPrecio throws on the first legajo that needs
                            ' inserting, so legajos already handled keep their state.
                            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.INSERT(oTsql, row("legajo"), Integer.Parse(txtCodigo.Text), Decimal.Parse(oFrm_precio.txtPrecio.Text), oFrm_precio.txtComentarios.Text)
                            oTsql.Commit()
                        End Using
                        cantidadGrabados += 1
                    Else
                        cantidadRechazados += 1
                        If confirmado = True Then
                            If MessageBox.Show("El legajo " & row("legajo").ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(row("legajo")) & " está duplicado." & vbCrLf & vbCrLf &
                            "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                confirmado = False
                            End If
                        End If
                    End If
                Next
                ' The price grid is reloaded so that it shows what was just inserted.
                FillGridPrecio()
                Me.Cursor = Cursors.Default
                MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & cantidadGrabados & " registros ha sido grabados" & vbCrLf & cantidadRechazados & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            oFrm_precio.Dispose() : oFrm_precio = Nothing
        End If
        oFrm.Dispose() : oFrm = Nothing
    End Sub
    ''' <summary>
    ''' Same flow as the other group procedures, against the amount table, with the value taken from
    ''' txtMonto.
    ''' </summary>
    Private Sub AgregarGrupoMonto()
        Dim oFrm As frmSJ_Buscar_grupo_legajos1
        oFrm = frmSJ_Buscar_grupo_legajos1
        oFrm.ShowDialog()
        If oFrm.CANCELADO = False Then
            Dim dt As DataTable
            dt = oFrm.dtLegajos
            Dim oFrm_monto As frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_monto
            oFrm_monto = frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_monto
            oFrm_monto.ShowDialog()
            If oFrm_monto.cancelado = False Then
                Me.Cursor = Cursors.WaitCursor
                Dim confirmado As Boolean = True
                Dim cantidadGrabados As Integer = 0
                Dim cantidadRechazados As Integer = 0
                For Each row As DataRow In dt.Rows
                    ' A legajo is rejected here only when it already has an amount for this
                    ' concept code.
                    If oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.EXISTE(row("legajo"), Integer.Parse(txtCodigo.Text)) = False Then
                        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            cnn.Open()
                            Dim oTsql As SqlTransaction = cnn.BeginTransaction
                            ' The amount is parsed per row with the current culture, and empty
                            ' text throws a FormatException.
                            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.INSERT(oTsql, row("legajo"), Integer.Parse(txtCodigo.Text), Decimal.Parse(oFrm_monto.txtMonto.Text), oFrm_monto.txtComentarios.Text)
                            oTsql.Commit()
                        End Using
                        cantidadGrabados += 1
                    Else
                        cantidadRechazados += 1
                        If confirmado = True Then
                            If MessageBox.Show("El legajo " & row("legajo").ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(row("legajo")) & " está duplicado." & vbCrLf & vbCrLf &
                            "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                confirmado = False
                            End If
                        End If
                    End If
                Next
                ' Reloads the amount grid before the summary appears.
                FillGridMonto()
                Me.Cursor = Cursors.Default
                MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & cantidadGrabados & " registros ha sido grabados" & vbCrLf & cantidadRechazados & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            oFrm_monto.Dispose() : oFrm_monto = Nothing
        End If
        oFrm.Dispose() : oFrm = Nothing
    End Sub
    ''' <summary>
    ''' Same flow as the others, but stores a yes/no flag chosen in a list instead of a number.
    ''' </summary>
    Private Sub AgregarGrupoIncluir()
        Dim oFrm As frmSJ_Buscar_grupo_legajos1
        oFrm = frmSJ_Buscar_grupo_legajos1
        oFrm.ShowDialog()
        If oFrm.CANCELADO = False Then
            Dim dt As DataTable
            dt = oFrm.dtLegajos
            Dim oFrm_incluir As frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_incluir
            oFrm_incluir = frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_incluir
            oFrm_incluir.ShowDialog()
            ' This dialog exposes CANCELADO in upper case, unlike the price, amount and percentage
            ' dialogs.
            If oFrm_incluir.CANCELADO = False Then
                Me.Cursor = Cursors.WaitCursor
                Dim confirmado As Boolean = True
                Dim cantidadGrabados As Integer = 0
                Dim cantidadRechazados As Integer = 0
                For Each row As DataRow In dt.Rows
                    If oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.EXISTE(row("legajo"), Integer.Parse(txtCodigo.Text)) = False Then
                        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            cnn.Open()
                            Dim oTsql As SqlTransaction = cnn.BeginTransaction
                            ' The first list entry (index 0) stores True. Any other index,
                            ' including -1 when nothing is selected, stores False.
                            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.INSERT(oTsql, row("legajo"), Integer.Parse(txtCodigo.Text), IIf(oFrm_incluir.txtIncluir.SelectedIndex = 0, True, False), oFrm_incluir.txtComentarios.Text)
                            oTsql.Commit()
                        End Using
                        cantidadGrabados += 1
                    Else
                        cantidadRechazados += 1
                        If confirmado = True Then
                            If MessageBox.Show("El legajo " & row("legajo").ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(row("legajo")) & " está duplicado." & vbCrLf & vbCrLf &
                            "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                confirmado = False
                            End If
                        End If
                    End If
                Next
                ' Reloads the inclusion grid so that it shows the new flags.
                FillGridIncluir()
                Me.Cursor = Cursors.Default
                MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & cantidadGrabados & " registros ha sido grabados" & vbCrLf & cantidadRechazados & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            oFrm_incluir.Dispose() : oFrm_incluir = Nothing
        End If
        oFrm.Dispose() : oFrm = Nothing
    End Sub
    ''' <summary>
    ''' Same flow as AgregarGrupoIncluir, but for the validity flag table.
    ''' </summary>
    Private Sub AgregarGrupoValido()
        Dim oFrm As frmSJ_Buscar_grupo_legajos1
        oFrm = frmSJ_Buscar_grupo_legajos1
        oFrm.ShowDialog()
        If oFrm.CANCELADO = False Then
            Dim dt As DataTable
            dt = oFrm.dtLegajos
            Dim oFrm_valido As frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_valido
            oFrm_valido = frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_valido
            oFrm_valido.ShowDialog()
            If oFrm_valido.CANCELADO = False Then
                Me.Cursor = Cursors.WaitCursor
                Dim confirmado As Boolean = True
                Dim cantidadGrabados As Integer = 0
                Dim cantidadRechazados As Integer = 0
                For Each row As DataRow In dt.Rows
                    ' A legajo is rejected only if it already has a validity record for this
                    ' concept code.
                    If oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.EXISTE(row("legajo"), Integer.Parse(txtCodigo.Text)) = False Then
                        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            cnn.Open()
                            Dim oTsql As SqlTransaction = cnn.BeginTransaction
                            ' Index 0 of txtValido maps to True, and every other index (including
                            ' no selection) maps to False.
                            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.INSERT(oTsql, row("legajo"), Integer.Parse(txtCodigo.Text), IIf(oFrm_valido.txtValido.SelectedIndex = 0, True, False), oFrm_valido.txtComentarios.Text)
                            oTsql.Commit()
                        End Using
                        cantidadGrabados += 1
                    Else
                        cantidadRechazados += 1
                        If confirmado = True Then
                            If MessageBox.Show("El legajo " & row("legajo").ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(row("legajo")) & " está duplicado." & vbCrLf & vbCrLf &
                            "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                confirmado = False
                            End If
                        End If
                    End If
                Next
                ' Reloads the validity grid before showing the counts.
                FillGridValido()
                Me.Cursor = Cursors.Default
                MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & cantidadGrabados & " registros ha sido grabados" & vbCrLf & cantidadRechazados & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            oFrm_valido.Dispose() : oFrm_valido = Nothing
        End If
        oFrm.Dispose() : oFrm = Nothing
    End Sub

#End Region

#Region "Importar EXCEL VIGENCIA"
    ''' <summary>
    ''' Imports validity ranges from an Excel sheet. Every row is first validated into
    ''' dtImportacion, and inserts happen only after the user confirms the preview dialog.
    ''' </summary>
    Private Sub ImportarExcelVigencia()
        Dim dt As New DataTable
        Dim dtImportacion As New DataTable
        'TABLA portporte
        dtImportacion.Columns.Add("LEGAJO", GetType(Long))
        dtImportacion.Columns.Add("NOMBRE", GetType(String))
        dtImportacion.Columns.Add("DESDE", GetType(String))
        dtImportacion.Columns.Add("HASTA", GetType(String))
        dtImportacion.Columns.Add("MENSAJE", GetType(String))
        dtImportacion.Columns.Add("COMENTARIOS", GetType(String))
        dtImportacion.Columns.Add("ESTADO", GetType(String))
        dtImportacion.Columns.Add("ERROR", GetType(String))
        Dim NombreArchivo As String = ""
        'Dialogo para seleccionar el archivo y definir nombre de hoja
        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        ' Starts browsing in the user's Documents folder.
        OpenDlg.InitialDirectory = (Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        If OpenDlg.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        End If
        NombreArchivo = OpenDlg.FileName
        ' An empty sheet name from QueLibro ends the import before the file is opened.
        Dim queHoja As String = QueLibro(NombreArchivo)
        If queHoja = "" Then Exit Sub
        Dim oCNStringExcel As New OleDb.OleDbConnectionStringBuilder
        oCNStringExcel.DataSource = NombreArchivo
        ' Comparing in upper case accepts .xls in any letter case. Every other extension, .xlsx
        ' included, goes to the ACE provider.
        If UCase(IO.Path.GetExtension(NombreArchivo)) = ".XLS" Then 'Archivo .XLS
            oCNStringExcel.Provider = "Microsoft.Jet.OLEDB.4.0"
            ' HDR=YES makes the first sheet row the column names, which is why cells are later
            ' read by header name (legajo, desde, hasta...).
            oCNStringExcel.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
        Else 'Archivo .XLSX
            oCNStringExcel.Provider = "Microsoft.ACE.OLEDB.12.0"
            oCNStringExcel.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        End If
        ' The Using blocks close the workbook connection even when a failed open or read leaves
        ' the procedure early.
        Using oCN As New OleDb.OleDbConnection(oCNStringExcel.ConnectionString)
            'ABRIR EL LIBRO DE EXCEL
            Try
                oCN.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            ' Excel sheets are addressed through OLE DB as [name$]. A sheet that does not exist
            ' makes Fill throw, and the message is shown.
            Using oDA As New OleDb.OleDbDataAdapter("SELECT * FROM [" & queHoja & "$]", oCN)
                Try
                    oDA.Fill(dt)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End Using
        End Using
        ToolStripProgressBar.Visible = True
        ToolStripProgressBar.Minimum = 0
        ' One progress step per sheet row.
        ToolStripProgressBar.Maximum = dt.Rows.Count
        ' Becomes False when any row cannot be read. In that case the preview and all inserts are
        ' skipped, even for rows read before the failure.
        Dim COLUMNAS_OK As Boolean = True
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim Legajo As Long
            Dim desde As String
            Dim hasta As String
            Dim Mensaje As String = ""
            Dim comentarios As String = ""
            Try
                ' legajo, desde and hasta must exist as headers. A missing one, or an empty legajo
                ' cell that cannot convert to Long, throws and stops the whole import. For
                ' example, a sheet without a HASTA header fails on its first row.
                Legajo = dt.Rows(i)("legajo")
                ' The from/to values are kept as text exactly as read. No date parsing or range
                ' check is done here.
                desde = dt.Rows(i)("desde").ToString
                hasta = dt.Rows(i)("hasta").ToString
                ' mensaje and comentarios are optional columns. When absent they stay empty
                ' strings, and those are what get inserted.
                If dt.Columns.Contains("mensaje") Then
                    Mensaje = dt.Rows(i)("mensaje").ToString
                End If
                If dt.Columns.Contains("comentarios") Then
                    comentarios = dt.Rows(i)("comentarios").ToString
                End If

            Catch ex As Exception
                COLUMNAS_OK = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit For
            End Try
            Dim nrow As DataRow = dtImportacion.NewRow
            nrow("legajo") = Legajo
            ' The name is looked up before validation, so it is filled even for rows later marked
            ' as errors.
            nrow("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(Legajo)
            nrow("desde") = desde
            nrow("hasta") = hasta
            nrow("mensaje") = Mensaje
            nrow("comentarios") = comentarios
            nrow("ESTADO") = ""
            nrow("ERROR") = ""
            ' The checks run in order and the first failure wins. A legajo that does not exist is
            ' reported as inexistente even if it also appears twice.
            If oSJ_TABLA_LEGAJOS.EXISTE(Legajo) = False Then
                nrow("ESTADO") = "ERROR"
                nrow("error") = "Legajo inexistente."
            Else
                ' Only legajos that still report as active may receive the record. Inactive ones
                ' get the histórico error.
                If oSJ_TABLA_LEGAJOS.ACTIVO(Legajo) = False Then
                    nrow("ESTADO") = "ERROR"
                    nrow("error") = "Está en el histórico."
                Else
                    ' The search covers only rows already added, so the first occurrence of a
                    ' legajo stays valid and later ones are marked duplicate. For example, legajo
                    ' 120 on sheet rows 3 and 7 marks only row 7.
                    Dim oROWS As DataRow() = dtImportacion.Select("LEGAJO = " & Legajo.ToString)
                    If oROWS.Length > 0 Then
                        nrow("ESTADO") = "ERROR"
                        nrow("error") = "Legajo duplicado."
                    Else
                        ' Rejects legajos that already have a vigencia record for the concept code
                        ' in txtCodigo.
                        If oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.EXISTE(Legajo, Integer.Parse(txtCodigo.Text)) = True Then
                            nrow("ESTADO") = "ERROR"
                            nrow("error") = "Registro existente."
                        End If
                    End If
                End If
            End If
            ' Rows with errors are still added, so the preview dialog can show them with their
            ' ERROR text.
            dtImportacion.Rows.Add(nrow)
            ToolStripProgressBar.Value = i + 1
        Next
        ToolStripProgressBar.Visible = False
        If COLUMNAS_OK = True Then
            Dim oFrm As frmLegajos_conceptos_fijos_por_concepto_importar_vigencia_xlsx
            oFrm = frmLegajos_conceptos_fijos_por_concepto_importar_vigencia_xlsx
            ' The dialog receives this same table instance, which the insert loop below then
            ' walks.
            oFrm.dt = dtImportacion
            oFrm.ShowDialog()
            If oFrm.cancelado = False Then
                Me.Cursor = Cursors.WaitCursor
                For Each row As DataRow In dtImportacion.Rows
                    ' Only rows whose ESTADO is still empty are inserted. Each insert is committed
                    ' on its own connection, so a failure midway keeps the earlier inserts.
                    If row("ESTADO").ToString = "" Then
                        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            cnn.Open()
                            Dim oTsql As SqlTransaction = cnn.BeginTransaction
                            ' desde and hasta are passed as the text read from the sheet, and
                            ' mensaje and comentarios as stored in the validation table.
                            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.INSERT(oTsql, row("legajo"), Integer.Parse(txtCodigo.Text), row("desde").ToString, row("hasta").ToString, row("mensaje").ToString, row("comentarios").ToString)
                            oTsql.Commit()
                        End Using
                    End If
                Next
            End If
            ' The dialog is disposed and the grid refreshed whether the preview was accepted or
            ' cancelled.
            oFrm.Dispose() : oFrm = Nothing
            Me.Cursor = Cursors.Default
            ToolStripProgressBar.Visible = False
            FillGridVigencia()
        End If
    End Sub
#End Region

End Class
