' Builds a monthly employee list for the active year and month, shows it in a grid with totals,
' and exports it to an Excel workbook. The Generar click clears the PADRON table and calls
' PROCESO. PROCESO selects the employee numbers to include and calls PROCESO_AGREGAR for each one,
' which sums concept amounts and appends one PADRON row. TOTALIZA then totals PADRON into the list
' view, and GrabarXLSX writes PADRON to a file. PROCESO, the Cancelar button and the Generar
' handler share the cancelado flag, and the toolbar buttons are toggled so that only Cancelar is
' usable during a run.
Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger

Public Class frmSJ_Listados_ddjj_facecys

    ''' <summary>
    ''' Holds the PADRON table that the grid, TOTALIZA and GrabarXLSX all read, so every run must
    ''' clear it first.
    ''' </summary>
    Dim dsREGISTROS As New DataSetLISTADOS_FAECYS
    Dim bsPADRON As New BindingSource

    ''' <summary>
    ''' Running totals that TOTALIZA resets and recomputes from PADRON on each run.
    ''' </summary>
    Dim remuneracion As Decimal = 0
    Dim media_jornada As Integer = 0
    Dim licencia As Integer = 0
    Dim afiliado As Integer = 0

    ''' <summary>
    ''' A single dialog instance reused by every export; GrabarXLSX sets its folder and file name
    ''' again each time.
    ''' </summary>
    Dim SaveFileDialog As New SaveFileDialog

    Private Sub frmSJ_Listados_cece_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        ' The grid reads PADRON through a BindingSource sorted on NOMBRE, which holds the part of
        ' the name after the separator. The grid order therefore differs from the table's
        ' insertion order, which the export uses.
        bsPADRON.DataSource = dsREGISTROS.PADRON
        bsPADRON.Sort = "NOMBRE"
        dgPadron.AutoGenerateColumns = False
        dgPadron.DataSource = bsPADRON

    End Sub

    Private Sub GenerarToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles GenerarToolStripButton1.Click
        ' Clearing first makes a second run replace the earlier rows instead of appending to them,
        ' which TOTALIZA's row count depends on.
        dsREGISTROS.PADRON.Rows.Clear()
        ' While a run is in progress, only Cancelar is visible. The Escape handler checks Salir's
        ' visibility, so Escape cannot close the form mid-run.
        GenerarToolStripButton1.Visible = False
        SalirToolStripButton1.Visible = False
        CancelarToolStripButton1.Visible = True
        Try
            ' TOTALIZA runs even after a cancel, so the list view then shows totals for the rows
            ' processed so far.
            PROCESO()
            TOTALIZA()
        Catch ex As Exception
            ' Rows already added before the failure stay in the grid, but the export is skipped.
            MostrarExepcion("Error al procesar los legajos.", "LISTADOS > DDJJ > FAECYS > Generar", ex, "")
            GenerarToolStripButton1.Visible = True
            SalirToolStripButton1.Visible = True
            CancelarToolStripButton1.Visible = False
            Exit Sub
        End Try

        ' Cancelar leaves the buttons restored and exports nothing.
        If cancelado Then
            GenerarToolStripButton1.Visible = True
            SalirToolStripButton1.Visible = True
            CancelarToolStripButton1.Visible = False
            Exit Sub
        End If

        ' Export errors are reported and execution still falls through to the "Proceso concluido"
        ' message.
        Try
            GrabarXLSX()
        Catch ex As Exception
            MostrarExepcion("Error al generar el archivo de Micosoft Excel.", "LISTADOS > DDJJ > FAECYS > Generar", ex, "")
        End Try

        GenerarToolStripButton1.Visible = True
        SalirToolStripButton1.Visible = True
        CancelarToolStripButton1.Visible = False
        MostrarInformacion("Proceso concluido.", "LISTADOS > CECE")
    End Sub

    ''' <summary>
    ''' PROCESO resets this flag, and the Cancelar click sets it. The click can only be handled
    ''' while PROCESO's loop pumps messages through DoEvents.
    ''' </summary>
    Private cancelado As Boolean

    Private Sub PROCESO()
        cancelado = False
        ' Day 0 of the following month is the last day of the active month. For month 2 of 2024
        ' this gives day 0 of March, which is Feb 29. For month 12, month 13 rolls into January of
        ' the next year, so day 0 gives Dec 31.
        Dim fecha_desde As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, 1)
        Dim fecha_hasta As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO + 1, 0)

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Dim dt_lebajos As New DataTable
            ' Selects employees who joined on or before the month's end and who either have no
            ' exit date or left on or after its start. Only those with a row in
            ' SJ_TABLA_LEGAJOS_FAECYS qualify. ISNULL turns a missing exit date into @FECHA_HASTA,
            ' which always passes the test.
            Using da As New SqlDataAdapter(vbCrLf & _
                                           "         SELECT LEGAJO " & vbCrLf & _
                                           "         FROM SJ_TABLA_LEGAJOS " & vbCrLf & _
                                           "         WHERE " & vbCrLf & _
                                           "         REGISTRO_CUIT = @REGISTRO_CUIT AND " & vbCrLf & _
                                           "         FECHA_INGRESO <= @FECHA_HASTA AND " & vbCrLf & _
                                           "         ISNULL(FECHA_EGRESO, @FECHA_HASTA) >= @FECHA_DESDE AND " & vbCrLf & _
                                           "         EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO)" & vbCrLf & _
                                           "         ORDER BY LEGAJO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", fecha_desde)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", fecha_hasta)
                da.Fill(dt_lebajos)
            End Using

            ToolStripProgressBar.Minimum = 0
            ' With zero employees the maximum is 0, the loop does not run, and PADRON stays empty.
            ToolStripProgressBar.Maximum = dt_lebajos.Rows.Count

            Dim n As Integer = 0
            For i As Integer = 0 To dt_lebajos.Rows.Count - 1
                ' PROCESO_AGREGAR opens its own connection for each employee while this outer
                ' connection stays open, although it was only needed for the fill above.
                PROCESO_AGREGAR(CInt(dt_lebajos.Rows(i).Item("LEGAJO")))
                n += 1
                ToolStripProgressBar.Value = n
                ' DoEvents lets a Cancelar click be handled. The flag is checked only after the
                ' current employee's row has been added, so a cancel never leaves half an
                ' employee.
                Application.DoEvents()
                If cancelado Then Exit For
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Runs four SUM queries for the active month, filtered by concept TIPO 1 to 4. It then reads
    ''' the employee row and its SJ_TABLA_LEGAJOS_FAECYS row and appends one PADRON row combining
    ''' them.
    ''' </summary>
    Private Sub PROCESO_AGREGAR(legajo As Long)
        Dim remunerativos As Decimal = 0
        Dim a_cta As Decimal = 0
        Dim no_remunerativos As Decimal = 0
        Dim contribuciones As Decimal = 0

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' SUM over no matching rows still returns one row holding NULL, so the DBNull branch
            ' is the usual way an employee with no such concepts ends up at 0.
            Dim sql_rem As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES " & _
                "AND SJ_TABLA_CONCEPTOS.TIPO = 1 " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            Using cmd_rem As New SqlCommand(sql_rem, cn)
                cmd_rem.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_rem.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                cmd_rem.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                cmd_rem.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dr_rem As SqlDataReader = cmd_rem.ExecuteReader
                If dr_rem.Read Then
                    If dr_rem.Item(0) IsNot DBNull.Value Then
                        remunerativos = CType(dr_rem.Item(0), Decimal)
                    Else
                        remunerativos = 0
                    End If
                Else
                    remunerativos = 0
                End If
                dr_rem.Close()
            End Using

            Dim sql_a_cta As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES " & _
                "AND SJ_TABLA_CONCEPTOS.TIPO = 2 " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            Using cmd_a_cta As New SqlCommand(sql_a_cta, cn)
                cmd_a_cta.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_a_cta.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                cmd_a_cta.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                cmd_a_cta.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dr_a_cta As SqlDataReader = cmd_a_cta.ExecuteReader
                If dr_a_cta.Read Then
                    If dr_a_cta.Item(0) IsNot DBNull.Value Then
                        ' a_cta starts at 0 and is summed only once, so += gives the same result
                        ' as a plain assignment.
                        a_cta += CType(dr_a_cta.Item(0), Decimal)
                    End If
                End If
                dr_a_cta.Close()
            End Using

            Dim sql_no_rem As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES " & _
                "AND SJ_TABLA_CONCEPTOS.TIPO = 3 " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            Using cmd_no_rem As New SqlCommand(sql_no_rem, cn)
                cmd_no_rem.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_no_rem.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                cmd_no_rem.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                cmd_no_rem.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dr_no_rem As SqlDataReader = cmd_no_rem.ExecuteReader
                If dr_no_rem.Read Then
                    If dr_no_rem.Item(0) IsNot DBNull.Value Then
                        no_remunerativos += CType(dr_no_rem.Item(0), Decimal)
                    End If
                End If
                dr_no_rem.Close()
            End Using

            Dim SQL_CONTRIBUCIONES As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES " & _
                "AND SJ_TABLA_CONCEPTOS.TIPO = 4 " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            Using cmd_contribuciones As New SqlCommand(SQL_CONTRIBUCIONES, cn)
                cmd_contribuciones.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_contribuciones.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                cmd_contribuciones.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                cmd_contribuciones.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dr_contribuciones As SqlDataReader = cmd_contribuciones.ExecuteReader
                If dr_contribuciones.Read Then
                    If dr_contribuciones.Item(0) IsNot DBNull.Value Then
                        contribuciones = CType(dr_contribuciones.Item(0), Decimal)
                    Else
                        contribuciones = 0
                    End If
                Else
                    contribuciones = 0
                End If
                dr_contribuciones.Close()
            End Using

            Dim TABLA_LEGAJOS As New DataTable
            Using da As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)

                da.Fill(TABLA_LEGAJOS)
            End Using

            ' PROCESO's query only returns employees present in this table, so a row is expected
            ' here. If none exists, Rows(0) throws, and the exception ends the run through the
            ' Generar handler's Catch.
            Dim dr As DataRow = TABLA_LEGAJOS.Rows(0)

            Dim TABLA_LEGAJOS_ESPECIFICO As New DataTable
            Using da As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)

                da.Fill(TABLA_LEGAJOS_ESPECIFICO)
            End Using

            ' The EXISTS check in PROCESO guarantees at least one row here. If several rows match,
            ' only the first is used.
            Dim dr_A As DataRow = TABLA_LEGAJOS_ESPECIFICO.Rows(0)

            Dim APELLIDO As String = ""
            Dim NOMBRE As String = ""
            Dim POSICION As Integer

            ' InStr is 1-based, so POSICION is the index just past the separator. A comma is tried
            ' first, then a space. For "AB, CD", POSICION = 3, APELLIDO = "AB" and NOMBRE = "CD":
            ' the separator and the spaces around the first name are dropped.
            POSICION = InStr(dr("NOMBRE").ToString, ",")
            If POSICION = 0 Then
                POSICION = InStr(dr("NOMBRE").ToString, " ")
            End If
            If Not POSICION = 0 Then
                ' With a space as separator, "AB CD EF" gives APELLIDO "AB" and NOMBRE "CD EF". A
                ' name that starts with the separator gives an empty APELLIDO.
                APELLIDO = dr("NOMBRE").ToString.Substring(0, POSICION - 1)
                NOMBRE = dr("NOMBRE").ToString.Substring(POSICION).Trim
            Else
                APELLIDO = dr("NOMBRE").ToString
                NOMBRE = ""
            End If

            Dim NROW As DataSetLISTADOS_FAECYS.PADRONRow = dsREGISTROS.PADRON.NewPADRONRow

            NROW.SUCURSAL = dr_A("SUCURSAL").ToString
            NROW.LEGAJO = legajo
            NROW.NOMBRE = NOMBRE
            NROW.APELLIDO = APELLIDO
            NROW.INGRESO = dr("FECHA_INGRESO")
            NROW.CUIL = dr("CUIL").ToString
            NROW.SUCURSAL = dr_A("SUCURSAL").ToString
            ' Integer.Parse throws on an empty or non-numeric category, which aborts the whole run
            ' rather than skipping this employee.
            NROW.CATEGORIA = Integer.Parse(dr_A("CATEGORIA").ToString)
            ' Type 2 is subtracted and the others are added. For example, 1000 (type 1) minus 200
            ' (type 2) plus 50 (type 3) plus 30 (type 4) gives 880.
            NROW.REMUNERACION = remunerativos - a_cta + no_remunerativos + contribuciones
            ' TOTALIZA and GrabarXLSX both read these three values as Booleans.
            NROW.MEDIA_JORNADA = dr_A("MEDIA_JORNADA")
            NROW.LICENCIA = dr_A("LICENCIA")
            NROW.AFILIADO = dr_A("AFILIADO")

            ' Adding the row updates the grid immediately through the bound BindingSource.
            dsREGISTROS.PADRON.AddPADRONRow(NROW)

        End Using

    End Sub

    ''' <summary>
    ''' Recomputes the four totals from every PADRON row and rebuilds the list view as five rows.
    ''' Each row has an empty first column, with the label and value in the subitems.
    ''' </summary>
    Private Sub TOTALIZA()
        remuneracion = 0
        media_jornada = 0
        licencia = 0
        afiliado = 0
        For Each de As DataSetLISTADOS_FAECYS.PADRONRow In dsREGISTROS.PADRON
            remuneracion += de.REMUNERACION
            ' Each flag adds 1 when true. For three rows with MEDIA_JORNADA true, false and true,
            ' media_jornada ends at 2.
            media_jornada += IIf(de.MEDIA_JORNADA, 1, 0)
            licencia += IIf(de.LICENCIA, 1, 0)
            afiliado += IIf(de.AFILIADO, 1, 0)
        Next

        lv.Items.Clear()
        Dim lvi As ListViewItem
        lvi = lv.Items.Add("")
        lvi.SubItems.Add("EXPORTADO")
        lvi.SubItems.Add(dsREGISTROS.PADRON.Count.ToString)

        lvi = lv.Items.Add("")
        lvi.SubItems.Add("REMUNERACION")
        ' Formats with two decimals and group separators taken from the current culture, for
        ' example 1234567.5 becomes 1,234,567.50.
        lvi.SubItems.Add(Format(remuneracion, "#,###,##0.00"))

        lvi = lv.Items.Add("")
        lvi.SubItems.Add("MEDIA JORNADA")
        lvi.SubItems.Add(media_jornada.ToString)

        lvi = lv.Items.Add("")
        lvi.SubItems.Add("LICENCIA")
        lvi.SubItems.Add(licencia.ToString)

        lvi = lv.Items.Add("")
        lvi.SubItems.Add("AFILIADO")
        lvi.SubItems.Add(afiliado.ToString)
    End Sub


    Private Sub frmSJ_Listados_ddjj_cece_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Salir is hidden during a run, so Escape only closes the form when no run is in
                ' progress.
                If SalirToolStripButton1.Visible Then SalirToolStripButton1_Click(sender, e)
        End Select
    End Sub

    Private Sub SalirToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub CancelarToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles CancelarToolStripButton1.Click
        cancelado = True
    End Sub

    ''' <summary>
    ''' Asks for a target path, then writes a header row and one row per PADRON row through Excel
    ''' automation. It saves and quits Excel, then opens the saved file.
    ''' </summary>
    Public Sub GrabarXLSX()
        Try
            ' If the documents folder cannot be resolved, the error is ignored and the dialog
            ' keeps whatever folder it already had.
            SaveFileDialog.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        Catch ex As Exception

        End Try

        SaveFileDialog.DefaultExt = "XLSX"
        ' Year 2024 and month 3 give the suggested name "FAECYS_2024_03".
        SaveFileDialog.FileName = "FAECYS_" & Format(SJ_ANIO_ACTIVADO, "0000") & "_" & Format(SJ_MES_ACTIVADO, "00")
        ' Cancelling the dialog writes nothing. The caller still reports "Proceso concluido".
        If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel OrElse SaveFileDialog.FileName = "" Then
            Exit Sub
        End If

        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlLibro As Microsoft.Office.Interop.Excel.Workbook
        Dim xlHoja1 As Microsoft.Office.Interop.Excel.Worksheet

        xlApp = New Microsoft.Office.Interop.Excel.Application
        ' The Finally block quits Excel even when writing or saving fails, and turning off
        ' DisplayAlerts keeps Quit from prompting about an unsaved workbook. The exception still
        ' reaches the Generar handler, and Process.Start is skipped.
        Try
        xlLibro = xlApp.Workbooks.Add
        xlHoja1 = xlLibro.Worksheets(1)

        xlHoja1.Cells(1, 1) = "SUC."
        xlHoja1.Cells(1, 2) = "CUIL"
        xlHoja1.Cells(1, 3) = "APELLIDO"
        xlHoja1.Cells(1, 4) = "NOMBRE"
        xlHoja1.Cells(1, 5) = "INGRESO"
        xlHoja1.Cells(1, 6) = "CATEGORIA"
        xlHoja1.Cells(1, 7) = "REMUNERACION"
        xlHoja1.Cells(1, 8) = "MEDIA JORNADA"
        xlHoja1.Cells(1, 9) = "LICENCIA"
        xlHoja1.Cells(1, 10) = "AFILIADO"

        Dim n As Integer = dsREGISTROS.PADRON.Rows.Count
        ' Sheet row i + 1 receives table row i - 1 because row 1 holds the headers. Rows follow
        ' PADRON's insertion order by employee number, not the grid's NOMBRE sort.
        For i As Integer = 1 To n
            xlHoja1.Cells(i + 1, 1) = dsREGISTROS.PADRON(i - 1).SUCURSAL
            xlHoja1.Cells(i + 1, 2) = dsREGISTROS.PADRON(i - 1).CUIL
            xlHoja1.Cells(i + 1, 3) = dsREGISTROS.PADRON(i - 1).APELLIDO
            xlHoja1.Cells(i + 1, 4) = dsREGISTROS.PADRON(i - 1).NOMBRE
            xlHoja1.Cells(i + 1, 5) = dsREGISTROS.PADRON(i - 1).INGRESO
            xlHoja1.Cells(i + 1, 6) = dsREGISTROS.PADRON(i - 1).CATEGORIA
            xlHoja1.Cells(i + 1, 7) = dsREGISTROS.PADRON(i - 1).REMUNERACION
            ' The Boolean flags are written as the text "SI" or "NO" instead of as True or False.
            xlHoja1.Cells(i + 1, 8) = IIf(dsREGISTROS.PADRON(i - 1).MEDIA_JORNADA, "SI", "NO").ToString
            xlHoja1.Cells(i + 1, 9) = IIf(dsREGISTROS.PADRON(i - 1).LICENCIA, "SI", "NO").ToString
            xlHoja1.Cells(i + 1, 10) = IIf(dsREGISTROS.PADRON(i - 1).AFILIADO, "SI", "NO").ToString
        Next

        xlLibro.SaveAs(SaveFileDialog.FileName)
        xlLibro.Close()
        Finally
            xlApp.DisplayAlerts = False
            xlApp.Quit()
        End Try

        xlApp = Nothing

        ' Opens the saved file with the program the system associates with its extension.
        Process.Start(SaveFileDialog.FileName)
    End Sub
End Class
