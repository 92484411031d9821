' Imports a user-chosen Excel sheet into one of three per-concept employee tables: amount, include
' flag or valid flag. Each import asks QueLibro for a sheet name, reads the sheet through OleDb
' into a raw table, and copies each row into a typed review table with ESTADO and ERROR filled in.
' It then shows that table in a review form and, unless the form is cancelled, inserts the rows
' whose ESTADO is empty. The three import routines differ only in the value column, the target
' table object, the review form and the grid they refresh. During an import txtCodigo must hold an
' integer, since it is parsed for every existence check and insert.
Imports System.IO
Imports System.Data.OleDb
Imports GalteMex
Imports TellaNo
Imports Melrilia_Encripta_Lib
Imports Melrilia_Logger

Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

#Region " ****************************************** Importar Excel de Montos"

    ''' <summary>
    ''' Expects a LEGAJO and a MONTO column in the sheet, and optionally COMENTARIOS. dta receives
    ''' the raw sheet, and dt is the typed review table passed to the review form. Lower-case
    ''' lookups such as dr("legajo") still find the upper-case columns, because DataTable column
    ''' lookup falls back to a case-insensitive match.
    ''' </summary>
    Private Sub ImportarExcelMonto()
        Dim dta = New DataTable
        Dim dt = New DataTable

        ' An empty ESTADO marks a row as accepted. "ERROR" marks it as rejected, with the reason
        ' in ERROR.
        dt.Columns.Add("LEGAJO", Type.GetType("System.Int64"))
        dt.Columns.Add("NOMBRE", Type.GetType("System.String"))
        dt.Columns.Add("MONTO", Type.GetType("System.Decimal"))
        dt.Columns.Add("COMENTARIOS", Type.GetType("System.String"))
        dt.Columns.Add("ESTADO", Type.GetType("System.String"))
        dt.Columns.Add("ERROR", Type.GetType("System.String"))

        Dim RutaYArchivoXLS As String = ""


        ' .XLSX is listed first, so it is the filter selected by default.
        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        RutaYArchivoXLS = OpenDlg.FileName

        ' QueLibro opens the file in Excel to pick a sheet, and an empty result means no sheet was
        ' chosen.
        Dim Libro As String = QueLibro(RutaYArchivoXLS)
        If Libro = "" Then Exit Sub

        Dim ConBuilder As New OleDbConnectionStringBuilder
        ConBuilder.DataSource = RutaYArchivoXLS
        ' Only a .XLS extension uses the Jet provider, and any other extension uses ACE. HDR=YES
        ' makes the first sheet row the column names, which the loop below reads by name.
        If UCase(Path.GetExtension(RutaYArchivoXLS)) = ".XLS" Then
            ConBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
            ConBuilder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
        Else
            ConBuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
            ConBuilder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        End If
        ' On an open failure the error is shown and the import stops, and Using still disposes the
        ' connection.
        Using oleDbCon As New OleDbConnection(ConBuilder.ConnectionString)
            Try
                oleDbCon.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            ' A sheet is addressed in OleDb as [NAME$].
            Using oleDbAdapter As New OleDbDataAdapter("SELECT * FROM [" & UCase(Libro) & "$]", oleDbCon)
                Try
                    oleDbAdapter.Fill(dta)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End Using
        End Using

        ' Maximum equals the row count and Value is set to i + 1 after each row, so the bar is
        ' full after the last row.
        ToolStripProgressBar.Visible = True
        ToolStripProgressBar.Minimum = 0
        ToolStripProgressBar.Maximum = dta.Rows.Count
        ' Any unreadable row stops the loop and clears OK, and then nothing is shown or inserted,
        ' not even rows already checked.
        Dim OK As Boolean = True
        For i As Integer = 0 To dta.Rows.Count - 1
            Dim legajo As Long
            Dim monto As Decimal
            Dim comentarios As String = ""
            Try
                ' These are implicit conversions from Object. A blank cell (DBNull) or text that
                ' is not a number throws, which ends the whole import. For example, a row with an
                ' empty MONTO cell aborts it with the conversion message.
                legajo = dta.Rows(i)("legajo")
                monto = dta.Rows(i)("monto")
                ' Without a COMENTARIOS column, comentarios stays "". A DBNull cell also gives ""
                ' through ToString.
                If dta.Columns.Contains("comentarios") Then comentarios = dta.Rows(i)("comentarios").ToString()
            Catch ex As Exception
                OK = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit For
            End Try

            Dim dr As DataRow = dt.NewRow
            dr("legajo") = legajo
            dr("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
            dr("monto") = monto
            dr("comentarios") = comentarios
            dr("ESTADO") = ""
            dr("ERROR") = ""
            ' dt is searched before dr is added, so the first row with a legajo passes this test
            ' and later ones match it. For example, with legajo 120 on rows 3 and 7, row 3 finds
            ' nothing and row 7 finds row 3, so it is marked "Legajo duplicado.".
            Dim drf As DataRow = dt.Select("LEGAJO = " & legajo).FirstOrDefault()

            ' The checks run in order and the first failure wins, so each row records a single
            ' reason.
            If Not oSJ_TABLA_LEGAJOS.EXISTE(legajo) Then
                dr("ESTADO") = "ERROR"
                dr("error") = "Legajo inexistente."
            ElseIf Not oSJ_TABLA_LEGAJOS.ACTIVO(legajo) Then
                dr("ESTADO") = "ERROR"
                dr("error") = "Está en el histórico."
            ElseIf Not IsNothing(drf) Then
                dr("ESTADO") = "ERROR"
                dr("error") = "Legajo duplicado."

            ElseIf oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.EXISTE(legajo, Integer.Parse(txtCodigo.Text)) Then
                dr("ESTADO") = "ERROR"
                dr("error") = "Registro existente."

            End If
            ' Rejected rows are added too, so the review form can show why they were skipped.
            dt.Rows.Add(dr)
            ToolStripProgressBar.Value = i + 1
        Next
        ToolStripProgressBar.Visible = False

        If OK Then
            ' The default form instance receives dt, and its cancelado flag decides whether
            ' anything is written. Dispose at the end makes the next import get a fresh instance.
            With frmLegajos_conceptos_fijos_por_concepto_importar_monto_xlsx
                .dt = dt
                .ShowDialog()
                If Not .cancelado Then
                    Cursor = Cursors.WaitCursor
                    For i As Integer = 0 To dt.Rows.Count - 1
                        Dim dr As DataRow = dt.Rows(i)
                        If dr("ESTADO").ToString() = "" Then
                            ' Each row gets its own connection and transaction, so rows committed
                            ' before a failing INSERT stay committed. The failing row's open
                            ' transaction is rolled back when its connection is disposed.
                            Using CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                CONEXION.Open()
                                Dim myTrans As SqlClient.SqlTransaction = CONEXION.BeginTransaction

                                ' The amount is converted again with CDec because the DataRow
                                ' field is typed Object.
                                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.INSERT(myTrans, dr("legajo"), Integer.Parse(txtCodigo.Text), CDec(dr("monto")), dr("comentarios").ToString())

                                myTrans.Commit()
                            End Using
                        End If
                    Next
                End If
                .Dispose()
            End With
            ' Refreshing the grid shows the rows just inserted.
            Cursor = Cursors.Default
            ToolStripProgressBar.Visible = False
            FillGridMonto()
        End If

    End Sub

#End Region

#Region " ****************************************** Importar Excel de Incluir"

    ''' <summary>
    ''' Same flow as the amount import, but the sheet must hold an INCLUIR column, and rows go to
    ''' the include table and its review form.
    ''' </summary>
    Private Sub ImportarExcelIncluir()
        Dim dta = New DataTable
        Dim dt = New DataTable

        dt.Columns.Add("LEGAJO", Type.GetType("System.Int64"))
        dt.Columns.Add("NOMBRE", Type.GetType("System.String"))
        dt.Columns.Add("INCLUIR", Type.GetType("System.Boolean"))
        dt.Columns.Add("COMENTARIOS", Type.GetType("System.String"))
        dt.Columns.Add("ESTADO", Type.GetType("System.String"))
        dt.Columns.Add("ERROR", Type.GetType("System.String"))

        Dim RutaYArchivoXLS As String = ""


        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        RutaYArchivoXLS = OpenDlg.FileName

        Dim Libro As String = QueLibro(RutaYArchivoXLS)
        If Libro = "" Then Exit Sub

        Dim ConBuilder As New OleDbConnectionStringBuilder
        ConBuilder.DataSource = RutaYArchivoXLS
        If UCase(Path.GetExtension(RutaYArchivoXLS)) = ".XLS" Then
            ConBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
            ConBuilder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
        Else
            ConBuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
            ConBuilder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        End If
        Using oleDbCon As New OleDbConnection(ConBuilder.ConnectionString)
            Try
                oleDbCon.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Using oleDbAdapter As New OleDbDataAdapter("SELECT * FROM [" & UCase(Libro) & "$]", oleDbCon)
                Try
                    oleDbAdapter.Fill(dta)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End Using
        End Using

        ToolStripProgressBar.Visible = True
        ToolStripProgressBar.Minimum = 0
        ToolStripProgressBar.Maximum = dta.Rows.Count
        Dim OK As Boolean = True
        For i As Integer = 0 To dta.Rows.Count - 1
            Dim legajo As Long
            Dim incluir As Boolean
            Dim comentarios As String = ""
            Try
                legajo = dta.Rows(i)("legajo")
                ' The cell is converted implicitly to Boolean. An Excel TRUE/FALSE or a number
                ' works (1 gives True, 0 gives False), while text such as "SI" throws and aborts
                ' the import.
                incluir = dta.Rows(i)("incluir")
                If dta.Columns.Contains("comentarios") Then comentarios = dta.Rows(i)("comentarios").ToString()
            Catch ex As Exception
                OK = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit For
            End Try

            Dim dr As DataRow = dt.NewRow
            dr("legajo") = legajo
            dr("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
            dr("incluir") = incluir
            dr("comentarios") = comentarios
            dr("ESTADO") = ""
            dr("ERROR") = ""
            ' Duplicate detection works as in the amount import: only the second and later rows
            ' with the same legajo are flagged.
            Dim drf As DataRow = dt.Select("LEGAJO = " & legajo).FirstOrDefault()

            If Not oSJ_TABLA_LEGAJOS.EXISTE(legajo) Then
                dr("ESTADO") = "ERROR"
                dr("error") = "Legajo inexistente."
            ElseIf Not oSJ_TABLA_LEGAJOS.ACTIVO(legajo) Then
                dr("ESTADO") = "ERROR"
                dr("error") = "Está en el histórico."
            ElseIf Not IsNothing(drf) Then
                dr("ESTADO") = "ERROR"
                dr("error") = "Legajo duplicado."

            ElseIf oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.EXISTE(legajo, Integer.Parse(txtCodigo.Text)) Then
                dr("ESTADO") = "ERROR"
                dr("error") = "Registro existente."

            End If
            dt.Rows.Add(dr)
            ToolStripProgressBar.Value = i + 1
        Next
        ToolStripProgressBar.Visible = False

        If OK Then
            With frmLegajos_conceptos_fijos_por_concepto_importar_incluir_xlsx
                .dt = dt
                .ShowDialog()
                If Not .cancelado Then
                    Cursor = Cursors.WaitCursor
                    For i As Integer = 0 To dt.Rows.Count - 1
                        Dim dr As DataRow = dt.Rows(i)
                        If dr("ESTADO").ToString() = "" Then
                            Using CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                CONEXION.Open()
                                Dim myTrans As SqlClient.SqlTransaction = CONEXION.BeginTransaction

                                ' Only rows with an empty ESTADO reach this insert, one committed
                                ' transaction per row.
                                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.INSERT(myTrans, dr("legajo"), Integer.Parse(txtCodigo.Text), CBool(dr("incluir")), dr("comentarios").ToString())

                                myTrans.Commit()
                            End Using
                        End If
                    Next
                End If
                .Dispose()
            End With
            Cursor = Cursors.Default
            ToolStripProgressBar.Visible = False
            ' Refreshes the include grid so the new rows appear.
            FillGridIncluir()
        End If

    End Sub

#End Region

#Region " ****************************************** Importar Excel de Valido"

    ''' <summary>
    ''' Same flow as the amount import, but the sheet must hold a VALIDO column, and rows go to the
    ''' valid table and its review form.
    ''' </summary>
    Private Sub ImportarExcelValido()
        Dim dta = New DataTable
        Dim dt = New DataTable

        dt.Columns.Add("LEGAJO", Type.GetType("System.Int64"))
        dt.Columns.Add("NOMBRE", Type.GetType("System.String"))
        dt.Columns.Add("VALIDO", Type.GetType("System.Boolean"))
        dt.Columns.Add("COMENTARIOS", Type.GetType("System.String"))
        dt.Columns.Add("ESTADO", Type.GetType("System.String"))
        dt.Columns.Add("ERROR", Type.GetType("System.String"))

        Dim RutaYArchivoXLS As String = ""


        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        RutaYArchivoXLS = OpenDlg.FileName

        Dim Libro As String = QueLibro(RutaYArchivoXLS)
        If Libro = "" Then Exit Sub

        Dim ConBuilder As New OleDbConnectionStringBuilder
        ConBuilder.DataSource = RutaYArchivoXLS
        If UCase(Path.GetExtension(RutaYArchivoXLS)) = ".XLS" Then
            ConBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
            ConBuilder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
        Else
            ConBuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
            ConBuilder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        End If
        Using oleDbCon As New OleDbConnection(ConBuilder.ConnectionString)
            Try
                oleDbCon.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Using oleDbAdapter As New OleDbDataAdapter("SELECT * FROM [" & UCase(Libro) & "$]", oleDbCon)
                Try
                    oleDbAdapter.Fill(dta)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End Using
        End Using

        ToolStripProgressBar.Visible = True
        ToolStripProgressBar.Minimum = 0
        ToolStripProgressBar.Maximum = dta.Rows.Count
        Dim OK As Boolean = True
        For i As Integer = 0 To dta.Rows.Count - 1
            Dim legajo As Long
            Dim valido As Boolean
            Dim comentarios As String = ""
            Try
                legajo = dta.Rows(i)("legajo")
                ' As with INCLUIR, the cell must convert to Boolean, or the loop stops and nothing
                ' is imported.
                valido = dta.Rows(i)("valido")
                If dta.Columns.Contains("comentarios") Then comentarios = dta.Rows(i)("comentarios").ToString()
            Catch ex As Exception
                OK = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit For
            End Try

            Dim dr As DataRow = dt.NewRow
            dr("legajo") = legajo
            dr("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
            dr("valido") = valido
            dr("comentarios") = comentarios
            dr("ESTADO") = ""
            dr("ERROR") = ""
            Dim drf As DataRow = dt.Select("LEGAJO = " & legajo).FirstOrDefault()

            If Not oSJ_TABLA_LEGAJOS.EXISTE(legajo) Then
                dr("ESTADO") = "ERROR"
                dr("error") = "Legajo inexistente."
            ElseIf Not oSJ_TABLA_LEGAJOS.ACTIVO(legajo) Then
                dr("ESTADO") = "ERROR"
                dr("error") = "Está en el histórico."
            ElseIf Not IsNothing(drf) Then
                dr("ESTADO") = "ERROR"
                dr("error") = "Legajo duplicado."

            ElseIf oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.EXISTE(legajo, Integer.Parse(txtCodigo.Text)) Then
                dr("ESTADO") = "ERROR"
                dr("error") = "Registro existente."

            End If
            dt.Rows.Add(dr)
            ToolStripProgressBar.Value = i + 1
        Next
        ToolStripProgressBar.Visible = False

        If OK Then
            With frmLegajos_conceptos_fijos_por_concepto_importar_valido_xlsx
                .dt = dt
                .ShowDialog()
                If Not .cancelado Then
                    Cursor = Cursors.WaitCursor
                    For i As Integer = 0 To dt.Rows.Count - 1
                        Dim dr As DataRow = dt.Rows(i)
                        If dr("ESTADO").ToString() = "" Then
                            Using CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                CONEXION.Open()
                                Dim myTrans As SqlClient.SqlTransaction = CONEXION.BeginTransaction

                                ' Only accepted rows are inserted, each committed on its own.
                                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.INSERT(myTrans, dr("legajo"), Integer.Parse(txtCodigo.Text), CBool(dr("valido")), dr("comentarios").ToString())

                                myTrans.Commit()
                            End Using
                        End If
                    Next
                End If
                .Dispose()
            End With
            Cursor = Cursors.Default
            ToolStripProgressBar.Visible = False
            ' Refreshes the valid grid so the new rows appear.
            FillGridValido()
        End If

    End Sub

#End Region

#Region " ********************************************************** Buscar Libro"
    ''' <summary>
    ''' Returns the sheet name to import, or "" when the user picks none. A workbook with one sheet
    ''' returns that sheet's name without asking. With more sheets, all names go to a picker form
    ''' and its choice is returned. Errors from opening the workbook are not caught here and reach
    ''' the caller. The Finally block closes the workbook and quits Excel on both paths.
    ''' </summary>
    Private Function QueLibro(ArchivoXLS As String) As String
        Dim Libro As String = ""
        Dim XApp As New Microsoft.Office.Interop.Excel.Application
        Dim xWb As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Try
        xWb = XApp.Workbooks.Open(ArchivoXLS)
        If xWb.Sheets.Count > 1 Then
            Dim xWsheet As Microsoft.Office.Interop.Excel.Worksheet
            ' Every sheet is iterated, and each one's name is added to the picker list.
            For Each xWsheet In xWb.Sheets
                ' The names go into the default picker instance before it is shown. Disposing it
                ' afterwards means the next call starts with an empty list.
                frmSJ_Buscar_libro_excel.lb.Items.Add(xWsheet.Name)
            Next
            With frmSJ_Buscar_libro_excel
                .ShowDialog()
                ' An empty Libro on the picker means nothing was chosen, and the function then
                ' returns "".
                If .Libro <> "" Then
                    Libro = .Libro
                End If
                .Dispose()
            End With
        Else
            ' Interop collections are 1-based, so Item(1) is the first worksheet.
            Libro = CType(xWb.Worksheets.Item(1), Microsoft.Office.Interop.Excel.Worksheet).Name
        End If
        Finally
            ' The workbook is closed before Quit so the Excel instance can shut down. xWb is still
            ' Nothing if Open failed.
            If xWb IsNot Nothing Then xWb.Close()
            XApp.Quit()
        End Try
        Return Libro
    End Function
#End Region

    ''' <summary>
    ''' Requires add permission and an integer concept code. The selected tab index (0 to 7) then
    ''' picks which kind of record to create, and any other index does nothing.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles NuevoToolStripButton.Click
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "CONCEPTOS FIJOS") Then
            Dim cod As Integer
            ' TryParse avoids an exception, so an invalid code shows a message and returns focus
            ' to the code box.
            If Not Integer.TryParse(txtCodigo.Text, cod) Then
                MostrarError("Código inválido.", "PERSONAL > CONCEPTOS FIJOS", "", Nothing)
                txtCodigo.Focus()
            Else
                Select Case tb.SelectedIndex
                    Case 0 : NuevoVigencia()
                    Case 1 : NuevoImporte()
                    Case 2 : NuevoPorcentaje()
                    Case 3 : NuevoPrecio()
                    Case 4 : NuevoCantidad()
                    Case 5 : NuevoMonto()
                    Case 6 : NuevoIncluir()
                    Case 7 : NuevoValido()
                End Select
            End If
        End If
    End Sub


End Class
