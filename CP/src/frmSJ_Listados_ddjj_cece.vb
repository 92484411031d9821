' Builds a monthly export of employees who have a CECE record: it shows them in a grid with
' summary totals and writes them to a semicolon-separated text file. The Generar click asks for
' the output path and then runs PROCESO. PROCESO lists the qualifying legajos for the active year
' and month and calls PROCESO_AGREGAR once per legajo, which computes the amounts and adds one row
' to the PADRON table. TOTALIZA and GRABAR_TXT then read that same table, which is the state every
' step shares. The Cancel button sets a flag that the loop checks after each legajo, and when it
' is set the totals and the file are skipped.
Imports System.IO
Imports System.Text
Imports GalteMex

Public Class frmSJ_Listados_ddjj_cece
    ''' <summary>
    ''' In-memory table that PROCESO_AGREGAR fills and that TOTALIZA and GRABAR_TXT read; the grid
    ''' shows it through bsPADRON.
    ''' </summary>
    Private dsREGISTROS As New DataSetLISTADOS_CECE
    Private bsPADRON As New BindingSource

    ''' <summary>
    ''' Summary figures that TOTALIZA recomputes from zero on each run, so running again does not
    ''' add to the previous totals.
    ''' </summary>
    Private total_remunerativos As Decimal = 0
    Private total_no_remunerativos As Decimal = 0
    Private cantidad_ap1 As Integer = 0
    Private cantidad_ap2 As Integer = 0
    Private cantidad_ap3 As Integer = 0
    Private cantidad_ap4 As Integer = 0

    ''' <summary>
    ''' Kept as a field so GRABAR_TXT can read the path chosen in GenerarToolStripButton1_Click.
    ''' </summary>
    Private SaveFileDialog As New SaveFileDialog
    ''' <summary>
    ''' Set by the Cancel button and read inside the PROCESO loop; PROCESO resets it to False at the
    ''' start of each run.
    ''' </summary>
    Private cancelado As Boolean

    Private Sub frmSJ_Listados_cece_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Top = 0
        Left = 0
        WindowState = FormWindowState.Maximized

        bsPADRON.DataSource = dsREGISTROS.PADRON
        ' The grid is sorted by NOMBRE through the binding source only; the table keeps insertion
        ' order, which is the order GRABAR_TXT writes.
        bsPADRON.Sort = "NOMBRE"
        dgPadron.AutoGenerateColumns = False
        dgPadron.DataSource = bsPADRON
    End Sub

    ''' <summary>
    ''' The previous rows are cleared before the dialog opens, so the grid is emptied even if the
    ''' user then cancels the dialog.
    ''' </summary>
    Private Sub GenerarToolStripButton1_Click(sender As Object, e As EventArgs) Handles GenerarToolStripButton1.Click
        ' borramos el dataset
        dsREGISTROS.PADRON.Rows.Clear()

        Try
            ' Any failure to resolve the Documents folder is ignored, and the dialog opens in its
            ' default folder.
            SaveFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Catch ex As Exception
        End Try
        SaveFileDialog.DefaultExt = "TXT"
        ' The suggested name holds the active year with four digits and the month with two, so
        ' month 3 gives the suffix "_03".
        SaveFileDialog.FileName = "CECE_" + Format(SJ_ANIO_ACTIVADO, "0000") + "_" + Format(SJ_MES_ACTIVADO, "00")
        If SaveFileDialog.ShowDialog = DialogResult.Cancel Then Exit Sub
        If SaveFileDialog.FileName = "" Then Exit Sub

        ' pasamos los controles a su posicion inicial
        GenerarToolStripButton1.Visible = False
        ' Only Cancel stays visible while the run is working, so Escape and Salir cannot close the
        ' form mid-process.
        SalirToolStripButton1.Visible = False
        CancelarToolStripButton1.Visible = True

        Try
            Call PROCESO()
            ' On cancel, Exit Sub still runs the Finally block that restores the buttons, but it
            ' skips the totals, the file and the completion message. Rows already added remain in
            ' the grid.
            If cancelado Then Exit Sub
            Call TOTALIZA()
            Call GRABAR_TXT()
        Finally
            ' pasamos los controles a su posicion final
            GenerarToolStripButton1.Visible = True
            SalirToolStripButton1.Visible = True
            CancelarToolStripButton1.Visible = False
        End Try

        Melrilia_Logger.Module1.MostrarInformacion("Proceso concluido.", "LISTADOS > CECE")
    End Sub

    Private Sub PROCESO()
        cancelado = False

        ' Day 0 of the next month is the last day of the active month, so month 2 gives day 28 or
        ' 29, and month 12 rolls over to month 13, which is January of the following year.
        Dim FechaDesde As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, 1)
        Dim FechaHasta As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO + 1, 0)


        ' obtenemos el listado de legajos
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim dt As New DataTable
            ' A legajo qualifies if it joined on or before the last day of the month, has no exit
            ' date or left on or after the first day, and has a matching row in
            ' SJ_TABLA_LEGAJOS_CECE. ORDER BY LEGAJO fixes the row order of the table and of the
            ' file.
            Using da As New SqlClient.SqlDataAdapter("" + vbCrLf +
            "         SELECT LEGAJO " + vbCrLf +
            "         FROM SJ_TABLA_LEGAJOS " + vbCrLf +
            "         WHERE " + vbCrLf +
            "         REGISTRO_CUIT = @REGISTRO_CUIT AND " + vbCrLf +
            "         FECHA_INGRESO <= @FECHA_HASTA AND " + vbCrLf +
            "         ISNULL(FECHA_EGRESO, @FECHA_HASTA) >= @FECHA_DESDE AND " + vbCrLf +
            "         EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO)" + vbCrLf +
            "         ORDER BY LEGAJO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, 1))
                da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO + 1, 0))
                da.Fill(dt)
            End Using

            ToolStripProgressBar.Minimum = 0
            ' The bar's maximum equals the number of legajos, and the value advances by one for
            ' each legajo processed, so it ends full unless the run is cancelled.
            ToolStripProgressBar.Maximum = dt.Rows.Count
            Dim contador As Integer = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                Call PROCESO_AGREGAR(CType(dt.Rows(i).Item("LEGAJO"), Integer))

                'actualizamos progressbar
                contador += 1
                ToolStripProgressBar.Value = contador
                ' DoEvents lets the Cancel click run between legajos; without it, the flag could
                ' not be set until the loop had finished.
                Application.DoEvents()
                If cancelado Then Exit For
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Opens its own connection and runs four sums over the active month's receipt concepts,
    ''' grouped by concept TIPO. REMUNERATIVOS is TIPO 1 minus TIPO 2 plus TIPO 3, and
    ''' NO_REMUNERATIVOS is TIPO 4. For example, 1000, 100 and 50 give 950. A missing sum, or a NULL
    ''' one when there are no concepts, counts as 0.
    ''' </summary>
    Private Sub PROCESO_AGREGAR(legajo As Long)
        Dim NO_REMUNERATIVO As Decimal = 0
        Dim REMUNERATIVO As Decimal = 0

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Dim sqlHABERES = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_TABLA_CONCEPTOS.TIPO = " & 1 & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"
            Using cm As New SqlClient.SqlCommand(sqlHABERES, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                cm.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not dr(0) Is DBNull.Value Then
                        REMUNERATIVO = dr(0)
                    Else
                        REMUNERATIVO = 0
                    End If
                Else
                    REMUNERATIVO = 0
                End If
                dr.Close()
            End Using

            Dim sqlDESCUENTOS = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_TABLA_CONCEPTOS.TIPO = " & 2 & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"
            Using cm As New SqlClient.SqlCommand(sqlDESCUENTOS, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                cm.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                ' A NULL sum here leaves REMUNERATIVO unchanged instead of clearing it.
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not dr(0) Is DBNull.Value Then
                        REMUNERATIVO -= CDec(dr(0))
                    End If
                End If
                dr.Close()
            End Using

            Dim sqlREMUNERATIVO = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_TABLA_CONCEPTOS.TIPO = " & 3 & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"
            Using cm As New SqlClient.SqlCommand(sqlREMUNERATIVO, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                cm.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not dr(0) Is DBNull.Value Then
                        REMUNERATIVO += CDec(dr(0))
                    End If
                End If
                dr.Close()
            End Using

            Dim sqlNO_REMUNERATIVO = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_TABLA_CONCEPTOS.TIPO = " & 4 & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"
            Using cm As New SqlClient.SqlCommand(sqlNO_REMUNERATIVO, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                cm.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not dr(0) Is DBNull.Value Then
                        NO_REMUNERATIVO = dr(0)
                    Else
                        NO_REMUNERATIVO = 0
                    End If
                Else
                    NO_REMUNERATIVO = 0
                End If
                dr.Close()
            End Using

            Dim dtLEGAJO As New DataTable
            Using daLEGAJO As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cn)
                daLEGAJO.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                daLEGAJO.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                daLEGAJO.Fill(dtLEGAJO)
            End Using
            ' Rows(0) needs at least one row. The legajo came from SJ_TABLA_LEGAJOS in PROCESO,
            ' and the EXISTS condition there also ensures the CECE row read below.
            Dim drLEGAJO = dtLEGAJO.Rows(0)

            Dim dtCECE As New DataTable
            Using daCECE As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cn)
                daCECE.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                daCECE.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                daCECE.Fill(dtCECE)
            End Using
            Dim drCECE = dtCECE.Rows(0)

            Dim APELLIDO As String = ""
            Dim NOMBRE As String = ""
            ' The full name is split at the first comma, or at the first space if there is no
            ' comma. For "PEREZ, JUAN" the comma is at position 6, so APELLIDO is "PEREZ" and
            ' NOMBRE is "JUAN" after Trim. A single word goes entirely to APELLIDO.
            Dim pos As Integer = InStr(drLEGAJO("NOMBRE").ToString(), ",")
            If pos = 0 Then pos = InStr(drLEGAJO("NOMBRE").ToString(), " ")
            If pos <> 0 Then
                APELLIDO = drLEGAJO("NOMBRE").ToString().Substring(0, pos - 1)
                NOMBRE = drLEGAJO("NOMBRE").ToString().Substring(pos).Trim()
            Else
                APELLIDO = drLEGAJO("NOMBRE").ToString()
                NOMBRE = ""
            End If

            Dim dr_padron = dsREGISTROS.PADRON.NewPADRONRow
            dr_padron.LEGAJO = legajo
            dr_padron.NOMBRE = NOMBRE
            dr_padron.APELLIDO = APELLIDO
            dr_padron.CUIL = drLEGAJO("CUIL").ToString()
            dr_padron.SUCURSAL = "0"
            ' CATEGORIA is parsed from text, so a non-numeric value in the CECE row throws and
            ' ends the run.
            dr_padron.CATEGORIA = Integer.Parse(drCECE("CATEGORIA").ToString())
            dr_padron.JORNADA = CType(drCECE("HORAS_JORNADA"), Decimal)
            dr_padron.REMUNERATIVOS = REMUNERATIVO
            dr_padron.NO_REMUNERATIVOS = NO_REMUNERATIVO
            dr_padron.AP1 = CType(drCECE("APORTE1"), Boolean)
            dr_padron.AP2 = CType(drCECE("APORTE2"), Boolean)
            dr_padron.AP3 = CType(drCECE("APORTE3"), Boolean)
            dr_padron.AP4 = CType(drCECE("APORTE4"), Boolean)
            dsREGISTROS.PADRON.AddPADRONRow(dr_padron)
        End Using
    End Sub

    ''' <summary>
    ''' The list view gets one line each for the row count, the two amount totals and the four AP
    ''' counts. The first column is left empty and the label and value go in the subitems.
    ''' </summary>
    Private Sub TOTALIZA()
        total_remunerativos = 0
        total_no_remunerativos = 0
        cantidad_ap1 = 0
        cantidad_ap2 = 0
        cantidad_ap3 = 0
        cantidad_ap4 = 0
        For Each row In dsREGISTROS.PADRON
            total_remunerativos += row.REMUNERATIVOS
            total_no_remunerativos += row.NO_REMUNERATIVOS
            ' IIf adds one per row whose flag is True; with three rows flagged True, True and
            ' False, cantidad_ap1 ends at 2.
            cantidad_ap1 += IIf(row.AP1, 1, 0)
            cantidad_ap2 += IIf(row.AP2, 1, 0)
            cantidad_ap3 += IIf(row.AP3, 1, 0)
            cantidad_ap4 += IIf(row.AP4, 1, 0)
        Next

        lv.Items.Clear()
        Dim lvi = lv.Items.Add("")
        lvi.SubItems.Add("EXPORTADO")
        lvi.SubItems.Add(dsREGISTROS.PADRON.Count.ToString())
        lvi = lv.Items.Add("")
        lvi.SubItems.Add("REMUNERATIVOS")
        ' The pattern groups thousands and keeps two decimals, so 1234567.5 shows as 1,234,567.50
        ' with the current culture's separators.
        lvi.SubItems.Add(Format(total_remunerativos, "#,###,##0.00"))
        lvi = lv.Items.Add("")
        lvi.SubItems.Add("NO REMUNERATIVOS")
        lvi.SubItems.Add(Format(total_no_remunerativos, "#,###,##0.00"))
        lvi = lv.Items.Add("")
        lvi.SubItems.Add("CANTIDAD AP1")
        lvi.SubItems.Add(cantidad_ap1.ToString)
        lvi = lv.Items.Add("")
        lvi.SubItems.Add("CANTIDAD AP2")
        lvi.SubItems.Add(cantidad_ap2.ToString)
        lvi = lv.Items.Add("")
        lvi.SubItems.Add("CANTIDAD AP3")
        lvi.SubItems.Add(cantidad_ap3.ToString)
        lvi = lv.Items.Add("")
        lvi.SubItems.Add("CANTIDAD AP4")
        lvi.SubItems.Add(cantidad_ap4.ToString)

    End Sub

    Private Sub GRABAR_TXT()
        Dim contador As Integer = 0
        ' Append is False, so an existing file with the chosen name is overwritten. ASCII encoding
        ' writes non-ASCII characters, such as accented letters in names, as '?'.
        Dim fpadron As New StreamWriter(SaveFileDialog.FileName, False, Encoding.ASCII)
        For f As Integer = 0 To dsREGISTROS.PADRON.Count - 1
            contador += 1
            Dim row = dsREGISTROS.PADRON.Item(f)
            ' RENGLON numbers the rows 1, 2, 3 in the order they are written, which is legajo
            ' order, not the grid's name sort.
            row.RENGLON = contador
            fpadron.Write(row.APELLIDO + ";")
            fpadron.Write(row.NOMBRE + ";")
            fpadron.Write(row.CUIL + ";")
            fpadron.Write(row.SUCURSAL + ";")
            ' The amounts go through FormatSeparadorDecimalPunto, while JORNADA and CATEGORIA
            ' below are converted by the & operator.
            fpadron.Write(FormatSeparadorDecimalPunto(row.REMUNERATIVOS) + ";")
            fpadron.Write(FormatSeparadorDecimalPunto(row.NO_REMUNERATIVOS) + ";")
            fpadron.Write(row.JORNADA & ";")
            fpadron.Write(row.CATEGORIA & ";")
            fpadron.Write(IIf(row.AP1, "S", "N").ToString() + ";")
            fpadron.Write(IIf(row.AP2, "S", "N").ToString() + ";")
            fpadron.Write(IIf(row.AP3, "S", "N").ToString() + ";")
            fpadron.Write(IIf(row.AP4, "S", "N").ToString() + ";")
            ' Each line ends with a semicolon after the last field and then CRLF.
            fpadron.Write(vbCrLf)
        Next
        fpadron.Close()
    End Sub

    Private Sub frmSJ_Listados_ddjj_cece_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form only when Salir is visible, which is never while a run is in
        ' progress.
        If e.KeyCode = Keys.Escape AndAlso SalirToolStripButton1.Visible Then
            SalirToolStripButton1_Click(sender, e)
        End If
    End Sub

    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        Close()
    End Sub

    Private Sub CancelarToolStripButton1_Click(sender As Object, e As EventArgs) Handles CancelarToolStripButton1.Click
        ' This only sets the flag; the loop in PROCESO notices it after the current legajo
        ' finishes.
        cancelado = True
    End Sub
End Class
