' A Windows form that shows a monthly price index (IPC) table, lets the user replace it from an
' Excel sheet, computes for each month a coefficient relative to a chosen cutoff month, and saves
' or deletes rows in SQL Server. Every handler works on the in-memory DataTable TablaIndices,
' keyed by the "MM/yyyy" PERIODO string and shown through bsTablaIndices. Saving passes only ANIO,
' MES and IPC to the store, so the computed coefficients are not among the values written.
' Deleting acts on the grid selection and then reloads the table from the database.
Imports Melrilia_Logger
Imports GalteMex

Public Class frmCG_Archivos_tabla_indices_ipc
    Private TablaIndices As New DataTable
    Private bsTablaIndices As New BindingSource
    Private SQL As String


    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' The query is kept in a field so that RepintarDataGrid reloads with the same SQL.
        SQL = GalteMex.oCG_TABLA_INDICES_PRECIO.SQL_COEF_IPC

        Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            ' The base year and month parameters always come from the current date, both here and
            ' on reload.
            da.SelectCommand.Parameters.AddWithValue("@ANIO_BASE", Now.Year)
            da.SelectCommand.Parameters.AddWithValue("@MES_BASE", Now.Month)
            da.Fill(TablaIndices)
        End Using

        ' The key on PERIODO is what lets CalcularCoeficientes find a month with Rows.Find on an
        ' "MM/yyyy" string. Duplicate PERIODO values in the result would make this assignment
        ' throw.
        TablaIndices.PrimaryKey = New DataColumn() {TablaIndices.Columns("PERIODO")}

        bsTablaIndices.DataSource = TablaIndices
        ' The sort orders only the bound view. Loops over Rows still follow the table's own order.
        bsTablaIndices.Sort = "ANIO, MES"
        ' The grid shows only the columns defined in the designer, including dgcAnio and dgcMes,
        ' which the delete handler reads.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsTablaIndices

        WindowState = FormWindowState.Maximized


        'Actualizar la fecha de corte que oficia como período de corrección.
        txtMes_cierre.Text = Format(Now.Date, "MM/yyyy")

    End Sub

    Private Sub ImprtarTablaIndicesToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ImprtarTablaIndicesToolStripButton1.Click
        Dim fm As OpenFileDialog
        Dim PathDelArchivo As String
        Dim Excel As Microsoft.Office.Interop.Excel.Application
        Dim Libro As Microsoft.Office.Interop.Excel.Workbook
        Dim NombreDeLaHoja As String
        Dim Cnxt As OleDb.OleDbConnectionStringBuilder
        Dim dt As DataTable
        Dim dt2 As DataTable

        Dim r As DataRow
        Dim FechaImport As Date
        Dim IpcImport As Decimal


        ' Answering No leaves without changing anything.
        If MostrarPregunta("Importar y luego grabar reemplaza la tabla de Indices de precio en forma íntegra." & vbCrLf & vbCrLf & "Ignorar y continuar?", "ARCHIVOS > TABLA DE INDICES DE PRECIO > Importar tabla de indices", MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        fm = New OpenFileDialog
        fm.Filter = "Excel *.XLSX|*.XLSX|Excel *.XLS|*.XLS|Todo *.*|*.*"

        If fm.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' Rows are cleared only once a file has been chosen.
        TablaIndices.Rows.Clear()


        PathDelArchivo = fm.FileName


        'Abrir el workbook Excel
        Excel = New Microsoft.Office.Interop.Excel.Application()
        ' Libro starts as Nothing so the Finally block can tell whether Open succeeded. Excel is
        ' started only to learn the first sheet's name, and it is quit and released even when Open
        ' fails.
        Libro = Nothing
        Try
            Libro = Excel.Workbooks.Open(PathDelArchivo)


            'Obtenemos el nombre de la pestaña Excel
            NombreDeLaHoja = CType(Libro.Sheets(1), Microsoft.Office.Interop.Excel.Worksheet).Name
        Finally
            If Libro IsNot Nothing Then
                Libro.Close()
                If System.Runtime.InteropServices.Marshal.IsComObject(Libro) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(Libro)
            End If
            Excel.Quit()
            If System.Runtime.InteropServices.Marshal.IsComObject(Excel) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(Excel)
        End Try

        'Abrir la hoja Excel
        Cnxt = New System.Data.OleDb.OleDbConnectionStringBuilder
        Cnxt.DataSource = PathDelArchivo

        ' Only an .XLS extension selects the Jet 4.0 provider, and any other extension goes to ACE
        ' 12.0. HDR=YES makes the sheet's first row the column headers, so data begins on the
        ' second row.
        If UCase(IO.Path.GetExtension(PathDelArchivo)) = ".XLS" Then
            Cnxt.Provider = "Microsoft.Jet.OLEDB.4.0"
            Cnxt.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
        Else
            Cnxt.Provider = "Microsoft.ACE.OLEDB.12.0"
            Cnxt.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        End If

        'Obtener los datos desde el Excel
        dt = New DataTable
        ' The clone has the same columns and primary key but no rows. A period repeated in the
        ' sheet therefore fails on Add and stops the import.
        dt2 = TablaIndices.Clone
        Using cnx As New OleDb.OleDbConnection(Cnxt.ConnectionString)
            Try
                cnx.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Leaving here keeps TablaIndices in the emptied state it was put into above.
                Exit Sub
            End Try
            ' All columns of the first sheet are read, addressed as [name$].
            Using da As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [" & NombreDeLaHoja & "$]", cnx)
                Try
                    da.Fill(dt)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End Using
        End Using

        BarraToolStripProgressBar.Visible = True
        BarraToolStripProgressBar.Minimum = 0
        BarraToolStripProgressBar.Maximum = dt.Rows.Count


        For fila = 0 To dt.Rows.Count - 1

            Try
                ' Column 0 must convert to a date and column 1 to a decimal. For example, a March
                ' date with 120.5 becomes PERIODO "03/" plus the year, MES 3 and IPC 120.5.
                FechaImport = CDate(dt.Rows(fila)(0))
                IpcImport = CDec(dt.Rows(fila)(1))

                r = dt2.NewRow
                r("PERIODO") = Format(FechaImport, "MM/yyyy")
                r("ANIO") = FechaImport.Year
                r("MES") = FechaImport.Month
                r("IPC") = IpcImport
                dt2.Rows.Add(r)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The first bad row ends the loop, but rows already added stay in dt2 and still
                ' become the table.
                Exit For
            End Try



        Next

        ' The field now points to a new table, and the binding source is repointed so the grid
        ' follows it. Nothing is stored until Grabar is used.
        TablaIndices = dt2
        bsTablaIndices.DataSource = TablaIndices
    End Sub

    Private Sub CalcularCoeficientesToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles CalcularCoeficientesToolStripButton1.Click
        Dim cierre_CANCELADO As Boolean
        Dim fdc As frmCG_Archivos_tabla_indices_ipc_fecha_cierre
        Dim denominador As Decimal


        ' This is the My.Forms default instance. Once it is disposed below, the next access
        ' creates a fresh form.
        fdc = My.Forms.frmCG_Archivos_tabla_indices_ipc_fecha_cierre
        fdc.ShowDialog()

        If Not fdc.CANCELADO Then
            txtMes_cierre.Text = fdc.txtFecha.Text
            cierre_CANCELADO = False
        Else
            cierre_CANCELADO = True
        End If
        fdc.Dispose()
        fdc = Nothing

        If cierre_CANCELADO Then Exit Sub

        ' The cutoff text is parsed in the current culture and reformatted as "MM/yyyy" so it
        ' matches the PERIODO key.
        If (TablaIndices.Rows.Find(Format(DateTime.Parse(txtMes_cierre.Text), "MM/yyyy")) Is Nothing) Then
            MostrarError("No existe un registro base para la fecha de cierre indicada.", "ARCHIVOS > TABLA DE INDICES", "", Nothing)
            Exit Sub
        End If

        denominador = CDec(TablaIndices.Rows.Find(Format(DateTime.Parse(txtMes_cierre.Text), "MM/yyyy"))("IPC"))

        For f As Integer = 0 To TablaIndices.Rows.Count - 1
            Dim r As DataRow = TablaIndices.Rows(f)
            ' The coefficient is the cutoff IPC divided by the row's IPC, minus 1. For example,
            ' with a cutoff of 150 and a row of 120, 150/120 − 1 = 0.25. The cutoff month itself
            ' gets 0, and a row with IPC 0 raises a division error.
            r("COEF_IPC") = (denominador / CDec(r("IPC"))) - 1
        Next

    End Sub

    Private Sub GrabarToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles GrabarToolStripButton1.Click
        Dim r As DataRow

        Using ConnSQLServer As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ConnSQLServer.Open()
            ' All inserts and updates share one transaction, committed only after every row. An
            ' exception leaves it uncommitted, and disposing the connection then rolls it back.
            Dim Tran As SqlClient.SqlTransaction = ConnSQLServer.BeginTransaction

            For f As Integer = 0 To TablaIndices.Rows.Count - 1
                r = TablaIndices.Rows(f)

                ' Each row is matched by ANIO and MES to choose between INSERT and UPDATE. Months
                ' in the store that are absent from the table are left untouched.
                If Not GalteMex.oCG_TABLA_INDICES_PRECIO.EXISTE(r("ANIO"), r("MES")) Then
                    GalteMex.oCG_TABLA_INDICES_PRECIO.INSERT(Tran, r("ANIO"), r("MES"), r("IPC"))
                Else
                    GalteMex.oCG_TABLA_INDICES_PRECIO.UPDATE(Tran, r("ANIO"), r("MES"), r("IPC"))
                End If
            Next

            Tran.Commit()

        End Using


        MostrarInformacion("Los registros han sido grabados.", "ARCHIVOS > TABLA DE INDICES DE PRECIO")
    End Sub

    Private Sub BorrarToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles BorrarToolStripButton1.Click
        Dim r As DataGridViewRow

        ' With no row selected, the current row is selected instead, so deleting a single row
        ' needs no explicit selection.
        If dg.SelectedRows.Count = 0 Then
            If dg.CurrentRow Is Nothing Then
                MostrarError("Seleccione la o las filas a eliminar.", "ARCHIVOS > TABLA DE INDICES DE PRECIO", "", Nothing)
                Exit Sub
            Else
                dg.CurrentRow.Selected = True
            End If
        End If

        Using ConnSQLServer As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ConnSQLServer.Open()
            Dim Tran As SqlClient.SqlTransaction = ConnSQLServer.BeginTransaction


            ' Rows are deleted in the database by the grid's year and month cells. The in-memory
            ' table changes only through the reload that follows.
            For f As Integer = 0 To dg.SelectedRows.Count - 1
                r = dg.SelectedRows(f)
                GalteMex.oCG_TABLA_INDICES_PRECIO.DELETE(Tran, r.Cells("dgcAnio").Value, r.Cells("dgcMes").Value)
            Next

            Tran.Commit()
        End Using

        RepintarDataGrid()
        MostrarInformacion("Los registros han sido borrados.", "ARCHIVOS > TABLA DE INDICES DE PRECIO")
    End Sub

    Sub RepintarDataGrid()

        ' The same table object is cleared and refilled with the original query and current-date
        ' parameters, so coefficients computed earlier are replaced by whatever the query returns.
        TablaIndices.Rows.Clear()

        Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@ANIO_BASE", Now.Year)
            da.SelectCommand.Parameters.AddWithValue("@MES_BASE", Now.Month)
            da.Fill(TablaIndices)
        End Using

    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
End Class
