' Keeps the yearly income-tax form 1357 settlement records, filtered by REGISTRO_CUIT and the year
' typed in txtAnio. The user picks employees by one of four selection rules, and the form computes
' and stores one record per chosen employee. The saved records can then be listed, deleted,
' printed or exported to a declaration file. Every action reads the year from txtAnio again, so
' the list and the actions only agree while that text stays unchanged. The list view's SubItems(1)
' holds the legajo, which delete and print read back as the record key, and every read or write
' passes month 0.
Imports System.IO
Imports GalteMex
Imports GalteMex.mSJ_TIPOS

Public Class frmMoimientosSJ_F1357A2021

    Dim sw As StreamWriter

    ''' <summary>
    ''' Selecting the whole text on focus lets a new year be typed over the old one without clearing
    ''' it first.
    ''' </summary>
    Private Sub txtEjercicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnio.GotFocus
        txtAnio.SelectAll()
    End Sub

    Private Sub txtEjercicio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnio.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The window is moved to the top-left corner before being maximized, so it fills the screen
    ''' from the moment it loads.
    ''' </summary>
    Private Sub frmMoimientosF649_Anual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
    End Sub


    ''' <summary>
    ''' Reloads lvGrabados with the records of type 1 saved for the typed year, sorted by name. Each
    ''' row shows the legajo, the name, the determined tax, the amount already covered and the
    ''' balance still owed.
    ''' </summary>
    Private Sub MostrarGrabados()
        Dim lvi As ListViewItem

        lvGrabados.Items.Clear()
        Using cn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT * FROM SJ_F1357 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND TIPO = 1 ORDER BY NOMBRE", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                ' Short.Parse throws on text that is not a whole number in the Short range, so
                ' every caller checks or parses txtAnio before getting here.
                cm.Parameters.AddWithValue("@ANIO", Short.Parse(txtAnio.Text))
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                While dr.Read
                    ' The first column is left blank, which puts the legajo at SubItems(1), the
                    ' index the delete and print handlers read back.
                    lvi = lvGrabados.Items.Add("")
                    lvi.SubItems.Add(dr("legajo").ToString)
                    lvi.SubItems.Add(dr("nombre").ToString)
                    lvi.SubItems.Add(Format(CDec(dr("IMPUESTO_DETERMINADO")), "0.00"))
                    ' The covered amount is withheld plus payments on account. With determined
                    ' 1000.00, withheld 600.00 and payments 150.00, this column shows 750.00 and
                    ' the next one shows 250.00.
                    lvi.SubItems.Add(Format(CDec(dr("IMPUESTO_RETENIDO")) + CDec(dr("IMPUESTO_PAGOS_CUENTA")), "0.00"))
                    lvi.SubItems.Add(Format(CDec(dr("IMPUESTO_DETERMINADO")) - CDec(dr("IMPUESTO_RETENIDO")) - CDec(dr("IMPUESTO_PAGOS_CUENTA")), "0.00"))
                    lvi.SubItems.Add(dr("ANIO").ToString)
                    lvi.SubItems.Add("")
                End While
            End Using
        End Using
    End Sub

    Private Sub txtEjercicio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnio.LostFocus
        ' The list is reloaded only when the year text is numeric, so leaving the box empty or
        ' holding letters keeps the previous list on screen.
        If IsNumeric(txtAnio.Text) Then MostrarGrabados()
    End Sub

    Private Sub SalirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a list of candidate legajos with the rule chosen in the first dialog, lets the user
    ''' tick the ones to process in the second dialog, then runs Calcular for each one. Progress is
    ''' shown while it runs, and the Cancel button can stop the loop.
    ''' </summary>
    Private Sub NuevoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton1.Click
        Dim frm As frmMovimientosF1357A_Pendientes1
        Dim opcion As Integer
        Dim ANIO As Short
        Dim Legajo As Long

        ' The user needs add permission on this menu entry; without it nothing happens and no
        ' message is shown here.
        If TellaNo.oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.1357 - LIQUIDACION ANUAL") = False Then Exit Sub

        If txtAnio.Text = "" Then
            MessageBox.Show("Indique el ejercicio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAnio.Focus()
            Exit Sub
        End If
        ' The year must fit in a Short. For example, "2021" passes, while "99999" or "20a1" shows
        ' the error and returns focus to the box.
        If Short.TryParse(txtAnio.Text, ANIO) = False Then
            MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAnio.Focus()
            Exit Sub
        End If

        frm = frmMovimientosF1357A_Pendientes1
        frm.ShowDialog()
        ' If the choice dialog is cancelled, opcion stays 0. No case below matches, the list stays
        ' empty and the "no legajos found" message is shown.
        If frm.CANCELADO = False Then opcion = frm.OPCION
        frm.Dispose()
        frm = Nothing

        Me.Cursor = Cursors.WaitCursor

        Dim ListaLegajos As New List(Of Long)

        Select Case opcion
            Case 1
                ' Lets the user pick a single employee. A result of 0 means nothing was chosen, so
                ' the handler resets the cursor and stops.
                Legajo = oSJ_BuscarLegajo.Buscar(True, False)
                If Legajo = 0 Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using cm As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cn)
                        cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        cm.Parameters.AddWithValue("@LEGAJO", Legajo)
                        Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader

                        Dim Egreso As Date

                        ' The query filters on the chosen legajo, and the code assumes the Read
                        ' finds that row.
                        dr.Read()

                        ' A missing leaving date, or one on or after 31 December of the year,
                        ' counts as still employed (Date.MaxValue). For year 2021, a leaving date
                        ' of 2022-01-15 passes, while 2021-06-30 stays as it is and fails the next
                        ' check.
                        If IsDBNull(dr("FECHA_EGRESO")) Then
                            Egreso = Date.MaxValue
                        Else
                            If CDate(dr("FECHA_EGRESO")) >= DateSerial(txtAnio.Text, 12, 31) Then
                                Egreso = Date.MaxValue
                            Else
                                Egreso = dr("FECHA_EGRESO")
                            End If
                        End If

                        If Egreso < DateSerial(Int32.Parse(txtAnio.Text), 12, 31) Then
                            MessageBox.Show("Legajo con fecha de egreso anterior al 31/12.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        ' An annual record that already exists for this year and legajo blocks a
                        ' new one, so each employee gets at most one record per year.
                        If oSJ_F1357.EXISTE_ANUAL(ANIO, Legajo) Then
                            MessageBox.Show("Liquidación anua existente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        ListaLegajos.Add(Legajo)
                    End Using
                End Using
            ' Active employees are kept only if the query below finds payslip concepts for them, a
            ' record for the year does not already exist, and their leaving date is not before 12
            ' December.
            Case 2
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()

                    Using cm As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ACTIVO = 1 ORDER BY NOMBRE", cn)
                        cm.Parameters.AddWithValue("REGISTRO_CUIT", REGISTRO_CUIT)
                        Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                        Me.Cursor = Cursors.WaitCursor
                        While dr.Read
                            Dim legajo_ As Long = dr("LEGAJO")

                            Dim fecha_egreso_ As Date

                            If IsDBNull(dr("FECHA_EGRESO")) Then
                                fecha_egreso_ = Date.MaxValue
                            Else
                                If CDate(dr("FECHA_EGRESO")) >= DateSerial(txtAnio.Text, 12, 12) Then
                                    fecha_egreso_ = Date.MaxValue
                                Else
                                    fecha_egreso_ = dr("FECHA_EGRESO")
                                End If
                            End If
                            ' Counts payslip concept lines for this employee whose concept has
                            ' TIPO_GANANCIAS 90 in the year, or TIPO_GANANCIAS 91 in the following
                            ' year. The receipt and concept tables are joined on legajo, year,
                            ' month and liquidation.
                            Using cm1 As New SqlClient.SqlCommand("SELECT COUNT(*) " & _
                                                  "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                                  "INNER JOIN SJ_LIQUIDACIONES_RECIBOS " & _
                                                  "ON SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                                  "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " & _
                                                  "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " & _
                                                  "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " & _
                                                  "INNER JOIN SJ_TABLA_CONCEPTOS " & _
                                                  "ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                                                  "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO AND ((SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND SJ_TABLA_CONCEPTOS.TIPO_GANANCIAS = 90) OR (SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO_SIGUIENTE AND SJ_TABLA_CONCEPTOS.TIPO_GANANCIAS = 91)) GROUP BY SJ_LIQUIDACIONES_RECIBOS.LEGAJO", cn)
                                cm1.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                cm1.Parameters.AddWithValue("@LEGAJO", legajo_)
                                cm1.Parameters.AddWithValue("@ANIO", ANIO)
                                ' For ANIO 2021, @ANIO_SIGUIENTE is 2022.
                                cm1.Parameters.AddWithValue("@ANIO_SIGUIENTE", CInt(ANIO) + 1)

                                ' Because of the GROUP BY, an employee with no matching lines
                                ' returns no row, so ExecuteScalar gives Nothing. CLng(Nothing) is
                                ' 0 in Visual Basic, so that employee is skipped.
                                If CLng(cm1.ExecuteScalar) > 0 Then
                                    If oSJ_F1357.EXISTE_ANUAL(ANIO, legajo_) = False Then
                                        ' Here the cutoff is 12 December of the year. A leaving
                                        ' date of 2021-12-20 was already turned into Date.MaxValue
                                        ' above, while 2021-11-30 is below the cutoff and the
                                        ' employee is excluded.
                                        If fecha_egreso_ >= DateSerial(ANIO, 12, 12) Then
                                            ListaLegajos.Add(legajo_)
                                        End If
                                    End If
                                End If
                            End Using
                        End While

                        Me.Cursor = Cursors.Default
                    End Using
                End Using
            ' Same rule as option 2 but without the payslip concept check: every active employee
            ' with no annual record for the year and no leaving date before 12 December is a
            ' candidate.
            Case 3
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()

                    Using cm As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ACTIVO = 1 ORDER BY NOMBRE", cn)
                        cm.Parameters.AddWithValue("REGISTRO_CUIT", REGISTRO_CUIT)
                        Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                        While dr.Read
                            Dim legajo_ As Long = dr("LEGAJO")

                            Dim fecha_egreso_ As Date
                            If IsDBNull(dr("FECHA_EGRESO")) Then
                                fecha_egreso_ = Date.MaxValue
                            Else
                                If CDate(dr("FECHA_EGRESO")) >= DateSerial(txtAnio.Text, 12, 12) Then
                                    fecha_egreso_ = Date.MaxValue
                                Else
                                    fecha_egreso_ = dr("FECHA_EGRESO")
                                End If
                            End If

                            If oSJ_F1357.EXISTE_ANUAL(ANIO, legajo_) = False Then
                                If fecha_egreso_ >= DateSerial(ANIO, 12, 12) Then
                                    ListaLegajos.Add(legajo_)
                                End If
                            End If
                        End While
                    End Using
                End Using
            ' Takes every employee of the registration, active or not, with no leaving-date check.
            ' An employee is kept when RemuneracionBrutaGanancias for the year is at least 1000000
            ' and no annual record exists yet.
            Case 4
                Dim DT As New DataTable
                Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY NOMBRE", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.Fill(DT)
                End Using
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    For Each dr As DataRow In DT.Rows
                        Dim legajo_ As Long = dr(0)

                        If (DorbeVik.M_GANANCIAS.RemuneracionBrutaGanancias(legajo_, ANIO) >= 1000000) Then
                            If (oSJ_F1357.EXISTE_ANUAL(ANIO, legajo_) = False) Then
                                ListaLegajos.Add(legajo_)
                            End If
                        End If
                    Next

                End Using
        End Select

        Me.Cursor = Cursors.Default

        ' An empty list, from any option or a cancelled choice, ends the handler here with an
        ' error message.
        If ListaLegajos.Count = 0 Then
            Melrilia_Logger.Module1.MostrarError("No se hallaron legajos.", "MOVIMIENTOS > F1357 Anual", "", Nothing)
            Exit Sub
        End If

        Dim ListaSeleccionados As New List(Of Long)
        ' The second dialog receives the candidate list and the year, and the user ticks the
        ' legajos to process. Only the checked items are read, and only when the dialog was not
        ' cancelled.
        Dim frm_ As frmMovimientosF1357A_Pendientes2 = frmMovimientosF1357A_Pendientes2
        frm_.PARAMETRO_LEGAJOS = ListaLegajos
        frm_.PARAMETRO_EJERCICIO = ANIO
        frm_.ShowDialog()
        If (frm_.CANCELADO = False) Then
            For Each Item As ListViewItem In frm_.lv.CheckedItems
                ' The legajo is read back from the dialog's list at SubItems(1).
                ListaSeleccionados.Add(Int64.Parse(Item.SubItems(1).Text))
            Next
        End If
        frm_.Dispose()
        frm_ = Nothing

        If ListaSeleccionados.Count = 0 Then Exit Sub
        ' While the loop runs, the New button is disabled and Cancel is visible. The Cancel
        ' handler turns the New button back on, which is how the loop learns it must stop.
        CancelarToolStripButton2.Visible = True
        NuevoToolStripButton1.Enabled = False

        Me.Cursor = Cursors.WaitCursor

        ToolStripProgressBar1.Minimum = 0
        ' The progress bar's maximum equals the number of selected legajos, so it advances one
        ' step per legajo processed.
        ToolStripProgressBar1.Maximum = ListaSeleccionados.Count
        For i = 0 To ListaSeleccionados.Count - 1
            Dim Legajo_ = ListaSeleccionados(i)
            Try
                ' An exception from Calcular shows its message and stops the remaining legajos.
                ' Records already committed for earlier legajos stay saved.
                Calcular(Legajo_, ANIO)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit For
            End Try

            ToolStripProgressBar1.Value = i + 1

            ' DoEvents lets a pending click on Cancel run between legajos. Without it, the Enabled
            ' check below could never see a cancellation.
            Application.DoEvents()

            ' The New button is enabled again here only if Cancel was clicked during DoEvents.
            If NuevoToolStripButton1.Enabled = True Then
                MessageBox.Show("El proceso fue interrumpido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit For
            End If
        Next

        Me.Cursor = Cursors.Default
        ToolStripProgressBar1.Value = 0

        ' The list is refreshed even after an interruption or an error, so it shows whatever was
        ' committed.
        MostrarGrabados()

        NuevoToolStripButton1.Enabled = True
        ' Cancel is still visible only if it was not clicked, so the completion message appears
        ' only when the loop was not cancelled.
        If CancelarToolStripButton2.Visible = True Then
            CancelarToolStripButton2.Visible = False
            MessageBox.Show("Proceso concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Re-enabling New is the stop signal that the processing loop polls after each legajo.
    ''' </summary>
    Private Sub CancelarToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelarToolStripButton2.Click
        NuevoToolStripButton1.Enabled = True
        CancelarToolStripButton2.Visible = False
    End Sub

    ''' <summary>
    ''' After checking delete permission, selection and confirmation, deletes the record of each
    ''' ticked row for the typed year.
    ''' </summary>
    Private Sub BorrarToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton1.Click
        If TellaNo.oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.1357 - LIQUIDACION ANUAL") = False Then Exit Sub
        If lvGrabados.CheckedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar los items que desea eliminar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If MessageBox.Show("Ha seleccionado eliminar los items." & vbNewLine & vbNewLine & "Está seguro que desea eliminarlos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            For Each Item As ListViewItem In lvGrabados.CheckedItems
                Dim TRANSACCION As SqlClient.SqlTransaction
                ' Each row gets its own transaction and commit, so rows deleted before a failure
                ' stay deleted.
                TRANSACCION = cn.BeginTransaction
                ' The year comes from txtAnio and the month argument is 0, matching how Calcular
                ' inserts records.
                oSJ_F1357.DELETE(TRANSACCION, Short.Parse(txtAnio.Text), 0, Int64.Parse(Item.SubItems(1).Text))
                TRANSACCION.Commit()
            Next
        End Using

        MostrarGrabados()
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Ticks every row in the list of saved records.
    ''' </summary>
    Private Sub TodosToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodosToolStripButton1.Click
        For Each item As ListViewItem In lvGrabados.Items
            item.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Collects the legajos of the ticked rows into a typed parameter table and builds the report
    ''' for the typed year with month 0.
    ''' </summary>
    Private Sub ImprimirToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton1.Click
        If TellaNo.oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.1357 - LIQUIDACION ANUAL") = False Then Exit Sub
        Dim DT As DataSetF1357.PARAMETRO_LEGAJOSDataTable
        DT = New DataSetF1357.PARAMETRO_LEGAJOSDataTable

        For Each Item As ListViewItem In lvGrabados.CheckedItems
            Dim ROW As DataSetF1357.PARAMETRO_LEGAJOSRow
            ROW = DT.NewPARAMETRO_LEGAJOSRow
            ROW.LEGAJO = Int64.Parse(Item.SubItems(1).Text)
            DT.AddPARAMETRO_LEGAJOSRow(ROW)
        Next

        Dim R As crF1357
        R = oMovimientosF1357Imprimir.Reporte(DT, Short.Parse(txtAnio.Text), 0)

        If lvGrabados.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The report viewer is opened with Show rather than ShowDialog, so this form stays usable
        ' while the report is open.
        frmReportesViewer.crv.ReportSource = R
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Flips the check state of every row.
    ''' </summary>
    Private Sub InvertirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertirToolStripButton1.Click
        For Each Item As ListViewItem In lvGrabados.Items
            Item.Checked = Not Item.Checked
        Next
    End Sub

    ''' <summary>
    ''' Asks for a sequence number, then a file name, and writes the annual declaration file for the
    ''' typed year through the export object.
    ''' </summary>
    Private Sub GenerarDDJJSIRADIGToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerarDDJJSIRADIGToolStripButton1.Click
        Dim ARCHIVO As String
        Dim Secuencia As Short
        Dim frm As frmMovimientosF1357_Secuencia
        frm = frmMovimientosF1357_Secuencia
        frm.ShowDialog()
        ' A cancelled dialog sets Secuencia to -1, which the next check uses to stop.
        If frm.CANCELADO = False Then Secuencia = Convert.ToByte(frm.txtSecuencia.Value) Else Secuencia = -1
        frm.Dispose()
        frm = Nothing

        If Secuencia < 0 Then Exit Sub

        Dim SaveFileDialog1 As New SaveFileDialog
        ' Any error while setting the starting folder is ignored, and the dialog simply opens at
        ' its default location.
        Try
            SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Catch ex As Exception

        End Try
        SaveFileDialog1.DefaultExt = "TXT"
        ' The suggested name is the CUIT, then the year and "0000" for the month, then the
        ' sequence. For year 2021 and sequence 1 the tail is ".20210000.0001".
        SaveFileDialog1.FileName = "F1357." & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT) & "." & Format(Int32.Parse(txtAnio.Text), "0000") & Format(0, "0000") & "." & Format(Secuencia, "0000")
        If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            ARCHIVO = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If
        If ARCHIVO = "" Then Exit Sub

        ' All parameters, including the target file, must be set before Generar is called. The
        ' month is 0 and the type is annual, matching the stored records.
        oMovimientosF135DDJJ.PARAMETRO_ANIO = Short.Parse(txtAnio.Text)
        oMovimientosF135DDJJ.PARAMETRO_MES = 0
        oMovimientosF135DDJJ.PARAMETRO_TIPO = GalteMex.mSJ_TIPOS.TiposLiquidacionGananciasENUM.Anual
        oMovimientosF135DDJJ.PARAMETRO_SECUENCIA = Secuencia
        oMovimientosF135DDJJ.PARAMETRO_ARCHIVO = ARCHIVO
        oMovimientosF135DDJJ.Generar()

        MessageBox.Show("El archivo ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Computes the annual figures for one legajo and inserts them as a single record in one
    ''' transaction. The caller is expected to have checked that no annual record for that year and
    ''' legajo exists yet.
    ''' </summary>
    Sub Calcular(ByVal legajo As Long,
                 ByVal anio As Short)

        Dim DR As DataRow

        Using da As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            Dim DT As New DataTable
            da.Fill(DT)
            ' If the legajo is not found, Rows.Item(0) throws IndexOutOfRangeException. The
            ' processing loop catches it, shows the message and stops.
            DR = DT.Rows.Item(0)
        End Using

        Dim CLASE_GANANCIAS As New DorbeVik.ClassGanancias2021
        ' The calculation runs for month 12 with the annual type, and its results are then read
        ' from the RESULTADO_ properties.
        CLASE_GANANCIAS.Calcular(legajo, anio, 12, mSJ_TIPOS.TiposLiquidacionGananciasENUM.Anual, Nothing)

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Dim TRANSACCION As SqlClient.SqlTransaction
            ' If INSERT throws, Commit is never reached. Disposing the connection then rolls the
            ' transaction back, so no partial record is left.
            TRANSACCION = cn.BeginTransaction

            ' The record is stored with month 0 and the annual type. The total remuneration is
            ' computed here as taxable plus exempt; for example, 800000 taxable and 50000 exempt
            ' gives 850000.
            oSJ_F1357.INSERT(TRANSACCION, anio, 0, mSJ_TIPOS.TiposLiquidacionGananciasENUM.Anual, legajo, DR("nombre").ToString,
                             CLASE_GANANCIAS.RESULTADO_FECHA_DESDE,
                             CLASE_GANANCIAS.RESULTADO_FECHA_HASTA,
                             CLASE_GANANCIAS.RESULTADO_MESES,
                             CLASE_GANANCIAS.RESULTADO_BENEFICIO,
                             CLASE_GANANCIAS.RESULTADO_TRANSPORTE_LARGA_DISTANCIA,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_BRUTA,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_BRUTA_EVENTUAL,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_SAC_1RACUOTA,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_SAC_2DACUOTA,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_HORAS_EXTRAS,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_EXENTO,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_EXENTO_EMPLEADORES,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES,
                             CLASE_GANANCIAS.RESULTADO_TOTAL_REMUNERACION_GRAVADA,
                             CLASE_GANANCIAS.RESULTADO_TOTAL_REMUNERACION_EXENTA,
                             CLASE_GANANCIAS.RESULTADO_TOTAL_REMUNERACION_GRAVADA + CLASE_GANANCIAS.RESULTADO_TOTAL_REMUNERACION_EXENTA,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_JUBILACION,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_OBRA_SOCIAL,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_CUOTA_SINDICAL,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_OTROS_DESCUENTOS,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_SEGURO_VIDA,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_GASTOS_SEPELIO,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_DONACIONES_FISCO,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_HONORARIOS_MEDICOS,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_ALQUILER_VIVIENDA,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_PERSONAL_DOMESTICO,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO,
                             CLASE_GANANCIAS.RESULTADO_TOTAL_DEDUCCION_GENERAL,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_GNI,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_ESPECIAL,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_ESPECIFICA, 'F1357
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_FAMILIARES, 'F1357
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_CONYUGE,
                             CLASE_GANANCIAS.RESULTADO_CANTIDAD_HIJOS,
                             CLASE_GANANCIAS.RESULTADO_DEDUCCION_HIJOS,
                             CLASE_GANANCIAS.RESULTADO_TOTAL_DEDUCCION_PERSONAL,
                             CLASE_GANANCIAS.RESULTADO_IMPUESTO_REMUNERACION_NETA,
                             CLASE_GANANCIAS.RESULTADO_IMPUESTO_ALICUOTA_90,
                             CLASE_GANANCIAS.RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS,
                             CLASE_GANANCIAS.RESULTADO_IMPUESTO_DETERMINADO,
                             CLASE_GANANCIAS.RESULTADO_IMPUESTO_RETENIDO,
                             CLASE_GANANCIAS.RESULTADO_IMPUESTO_PAGOS_CUENTA,
                             CLASE_GANANCIAS.RESULTADO_IMPUESTO_SALDO,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO, CLASE_GANANCIAS.RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO, CLASE_GANANCIAS.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD, CLASE_GANANCIAS.RESULTADO_REMUNERACION_FALLO_CAJA, CLASE_GANANCIAS.RESULTADO_REMUNERACION_EXENTO_L27549,
                             CLASE_GANANCIAS.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO, CLASE_GANANCIAS.RESULTADO_REMUNERACION_FALLO_CAJA_EXENTO, CLASE_GANANCIAS.RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628, CLASE_GANANCIAS.RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628)
            TRANSACCION.Commit()
        End Using

        CLASE_GANANCIAS = Nothing
    End Sub
End Class
