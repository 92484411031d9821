''' <summary>
''' Collects a date range, a range of entry numbers, an adjustment coefficient and three exclusion
''' options, runs a cBalance_sumas_y_saldos calculation with them, and then shows the result on
''' screen or as a printed report. The oBalance field is the state shared across the form: the
''' calculate button creates and fills it, and the screen and print buttons read its dataset, so
''' they are enabled only after a completed run. Cancellation is signalled through the visibility of
''' the cancel button, which the progress handler turns into the calculation's cancel flag. The
''' coefficient can be typed in or derived from two price index months.
''' </summary>
Public Class frmListados_movimientos_balance

    ''' <summary>
    ''' Declared WithEvents so that oBalance_Avance1 receives the Avance progress event; it is
    ''' replaced by a new instance on every calculation run.
    ''' </summary>
    Private WithEvents oBalance As cBalance_sumas_y_saldos

    Private Sub frmListados_movimientos_costos_bidimensional_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        ' Defaults come from the current fiscal year and are written as dd/MM/yyyy text, which the
        ' calculate button later parses back with DateTime.TryParse.
        Me.txtFecha_desde.Text = Format(oCG_EJERCICIOS.SELECT_FECHA_DESDE, "dd/MM/yyyy")
        Me.txtFecha_hasta.Text = Format(oCG_EJERCICIOS.SELECT_FECHA_HASTA, "dd/MM/yyyy")

        ' A coefficient of 1 is the default value passed to Balance.
        Me.txtCoeficiente_ajuste.Text = 1.ToString

        'cargar números de asiento
        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()

            ' Pre-fills the lowest entry number for the current REGISTRO_CUIT and CG_EJERCICIO;
            ' ISNULL makes an empty year yield "0" instead of an empty text box.
            Using oCmd As New SqlClient.SqlCommand("SELECT ISNULL(MIN(NUMERO), 0) FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", oConn)

                oCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oCmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)

                Me.txtNumero_desde.Text = oCmd.ExecuteScalar.ToString

            End Using

            'hasta
            Using oCmd As New SqlClient.SqlCommand("SELECT ISNULL(MAX(NUMERO), 0) FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", oConn)

                oCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oCmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)

                ' Same lookup with MAX, so by default the range covers every entry of the year.
                Me.txtNumero_hasta.Text = oCmd.ExecuteScalar.ToString

            End Using


        End Using

    End Sub

    Private Sub frmListados_movimientos_balance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form through the same handler as the exit button.
        If e.KeyCode = Keys.Escape Then SalirToolStripButton_Click(sender, e)
    End Sub

    Private Sub CalculoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculoToolStripButton1.Click

        Dim fecha_desde As DateTime
        ' Fields are checked in order; the first invalid one shows an error, gets focus and ends
        ' the method before any button or progress bar is changed.
        If DateTime.TryParse(Me.txtFecha_desde.Text, fecha_desde) = False Then
            MostrarError("Fecha inválida.", "LISTADOS > MOVIMIENTOS > BALANCE DE SUMAS Y SALDOS > Calcular", "", Nothing) : Me.txtFecha_desde.Focus() : Exit Sub
        End If

        Dim fecha_hasta As DateTime
        If DateTime.TryParse(Me.txtFecha_hasta.Text, fecha_hasta) = False Then
            MostrarError("Fecha inválida.", "LISTADOS > MOVIMIENTOS > BALANCE DE SUMAS Y SALDOS > Calcular", "", Nothing) : Me.txtFecha_hasta.Focus() : Exit Sub
        End If

        Dim asiento_desde As Integer
        If Integer.TryParse(Me.txtNumero_desde.Text, asiento_desde) = False Then
            MostrarError("Número inválido.", "LISTADOS > MOVIMIENTOS > BALANCE DE SUMAS Y SALDOS > Calcular", "", Nothing) : Me.txtNumero_desde.Focus() : Exit Sub
        End If

        Dim asiento_hasta As Integer
        If Integer.TryParse(Me.txtNumero_hasta.Text, asiento_hasta) = False Then
            MostrarError("Número inválido.", "LISTADOS > MOVIMIENTOS > BALANCE DE SUMAS Y SALDOS > Calcular", "", Nothing) : Me.txtNumero_hasta.Focus() : Exit Sub
        End If

        Dim coeficiente As Decimal
        If Decimal.TryParse(Me.txtCoeficiente_ajuste.Text, coeficiente) = False Then
            MostrarError("Coeficiente inválido.", "LISTADOS > MOVIMIENTOS > BALANCE DE SUMAS Y SALDOS > Calcular", "", Nothing) : Me.txtCoeficiente_ajuste.Focus() : Exit Sub
        End If

        ' While running, the calculate button is swapped for the cancel button; the cancel
        ' button's visibility is the cancellation flag read in oBalance_Avance1.
        Me.CalculoToolStripButton1.Visible = False
        Me.CancelarProcesoToolStripButton1.Visible = True
        Me.PBToolStripProgressBar1.Visible = True

        ' A fresh instance per run discards earlier results, so screen and print always use the
        ' latest dataset.
        oBalance = New cBalance_sumas_y_saldos

        oBalance.PARAMETRO_FECHA_DESDE = fecha_desde
        oBalance.PARAMETRO_FECHA_HASTA = fecha_hasta

        oBalance.PARAMETRO_NUMERO_DESDE = asiento_desde
        oBalance.PARAMETRO_NUMERO_HASTA = asiento_hasta

        oBalance.PARAMETRO_EXCLUIR_AJUSTE_X_INFLACION = Me.chkExlcuirAjustePorInflacion.Checked
        oBalance.PARAMETRO_EXCLUIR_ASIENTO_REFUNDICION = Me.chkExcluirAsientosRefundicion.Checked
        oBalance.PARAMETRO_INCLUIR_ASIENTO_CIERRE = Me.chkInlcuirAsientoCierre.Checked

        ' The dates go both into the properties above and into the call; the coefficient is passed
        ' only here.
        oBalance.Balance(fecha_desde, fecha_hasta, coeficiente)
        Me.ProcesandoToolStripStatusLabel.Text = ""
        Me.PBToolStripProgressBar1.Visible = False

        ' The cancel button is still visible only if it was never clicked, so viewing and printing
        ' are enabled after a complete run and disabled after a cancelled one.
        If Me.CancelarProcesoToolStripButton1.Visible = True Then
            Me.PantallaToolStripButton.Enabled = True
            Me.ImprimirToolStripButton1.Enabled = True
            Me.chkIncluirCuentasSinMovimientos.Enabled = True
        Else
            Me.PantallaToolStripButton.Enabled = False
            Me.ImprimirToolStripButton1.Enabled = False

            Me.chkIncluirCuentasSinMovimientos.Enabled = False
        End If

        Me.CalculoToolStripButton1.Visible = True
        Me.CancelarProcesoToolStripButton1.Visible = False


        'rellenar niveles posibles disponibles
        Dim nivel_seleccionado As Integer = Me.txtNivel_cuenta.SelectedIndex

        ' The level list is rebuilt as 0 to NIVELES inclusive, so each item equals its index and
        ' the earlier selection is kept when still in range. Example: NIVELES = 3 gives items 0 to
        ' 3; a prior index of 5 matches nothing and the check below selects 3, as it also does on
        ' the first run when the index was -1.
        Me.txtNivel_cuenta.Items.Clear()
        For i As Integer = 0 To oBalance.NIVELES
            Me.txtNivel_cuenta.Items.Add(i)
            If i = nivel_seleccionado Then
                Me.txtNivel_cuenta.SelectedIndex = i
            End If
        Next

        If Me.txtNivel_cuenta.SelectedIndex = -1 Then
            Me.txtNivel_cuenta.SelectedIndex = Me.txtNivel_cuenta.Items.Count - 1
        End If

        Me.txtNivel_cuenta.Enabled = True

        MessageBox.Show("El proceso ha concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub PantallaToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        ' Works on the form's default instance, which is disposed once the dialog closes.
        With frmListados_movimientos_balance_pantalla
            .PARAMETRO_DATASET_BALANCE = oBalance.ds
            .PARAMETRO_INCLUIR_CUENTAS_SIN_MOVIMIENTOS = Me.chkIncluirCuentasSinMovimientos.Checked
            ' The selected item is a level number, so its text converts directly to the level.
            .PARAMETRO_NIVEL = CByte(Me.txtNivel_cuenta.Text)
            .ShowDialog()
            .Dispose()
        End With

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub dtpHasta_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpHasta.CloseUp
        Me.txtFecha_hasta.Text = Format(Me.dtpHasta.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpDesde_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDesde.CloseUp
        Me.txtFecha_desde.Text = Format(Me.dtpDesde.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtFecha_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_desde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_desde.GotFocus
        Me.txtFecha_desde.SelectAll()
    End Sub

    Private Sub txtFecha_hasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_hasta.GotFocus
        Me.txtFecha_hasta.SelectAll()
    End Sub

    Private Sub txtNivel_centro_costo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNivel_cuenta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNivel_cuenta.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub CancelarProcesoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarProcesoToolStripButton1.Click
        ' Hiding the button is the cancel signal; the next progress event passes it back to the
        ' calculation.
        Me.CancelarProcesoToolStripButton1.Visible = False
        Me.ProcesandoToolStripStatusLabel.Visible = True
    End Sub

    Private Sub ImprimirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton1.Click
        'BALANCE
        Dim rpt As New crCG_Listados_movimientos_balance
        ' The report is bound to the BALANCE table of the last calculation's dataset.
        rpt.Database.Tables("BALANCE").SetDataSource(oBalance.ds.BALANCE)
        rpt.VerifyDatabase()

        rpt.SetParameterValue("INCLUIR_CUENTAS_SIN_MOVIMIENTOS", Me.chkIncluirCuentasSinMovimientos.Checked)
        ' Dates are taken from the values passed to the calculation, not read again from the text
        ' boxes at print time.
        rpt.SetParameterValue("FECHA_DESDE", oBalance.PARAMETRO_FECHA_DESDE)
        rpt.SetParameterValue("FECHA_HASTA", oBalance.PARAMETRO_FECHA_HASTA)
        ' The company name is looked up for the current REGISTRO_CUIT.
        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        frmReportesViewer.Text = Me.Text
        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.ShowDialog()
        frmReportesViewer.Dispose()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub oBalance_Avance1(porcentaje_progreso As Integer, ByRef cancelar As Boolean) Handles oBalance.Avance
        ' Receives the progress percentage raised by cBalance_sumas_y_saldos during Balance.
        Me.PBToolStripProgressBar1.Value = porcentaje_progreso
        ' cancelar is ByRef, so setting it to True once the cancel button is hidden sends the
        ' request back to the running calculation.
        cancelar = Me.CancelarProcesoToolStripButton1.Visible = False
    End Sub

    Private Sub cmdDeterminar_coeficiente_Click(sender As Object, e As EventArgs) Handles cmdDeterminar_coeficiente.Click

        ' The dialog collects a start month and an end month for the price index.
        With frmListados_movimientos_balance_coefieciente_ajuste

            .ShowDialog()
            ' The coefficient text is changed only when the dialog was not cancelled.
            If .CANCELADO = False Then
                'calculo el coeficiente tomando un ipc base y un ipc fin
                Dim ipc_desde As Decimal = oCG_TABLA_INDICES_PRECIO.SELECT_IPC(GetAnioPeriodo(.txtMes_desde.Text), GetMesPeriodo(.txtMes_desde.Text))
                Dim ipc_hasta As Decimal = oCG_TABLA_INDICES_PRECIO.SELECT_IPC(GetAnioPeriodo(.txtMes_hasta.Text), GetMesPeriodo(.txtMes_hasta.Text))

                ' The coefficient is the end index divided by the start index, rounded to four
                ' decimals; for example, 150 / 120 gives 1.25.
                Me.txtCoeficiente_ajuste.Text = CStr(Redondeo(ipc_hasta / ipc_desde, 4))
            End If

            .Dispose()

        End With

    End Sub

    Private Sub txtCoeficiente_ajuste_GotFocus(sender As Object, e As EventArgs) Handles txtCoeficiente_ajuste.GotFocus
        Me.txtCoeficiente_ajuste.SelectAll()
    End Sub

    Private Sub txtCoeficiente_ajuste_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCoeficiente_ajuste.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
End Class
