' Collects a date range for the daily movements listing and either opens an on-screen listing form
' or prints a report. On load, the date boxes are filled with the current fiscal year's start and
' end dates. Closing a date picker copies its value into the matching box. Both action buttons
' first check that each box parses as a date; on failure they show an error, focus that box and
' stop. Printing points the report at the configured SQL Server database and fills its parameters
' from the current company and year before showing it modally.
Imports GalteMex
Imports GalteMex.CG_Module1

Imports GalteMex.oTABLA_CUIT
Imports GalteMex.oTABLA_CUIT_CONFIGURACION

Imports Melrilia_Logger.Module1

Public Class frmListados_movimientos_diario
    Private Sub frmListados_movimientos_diario_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        ' Dates are written as dd/MM/yyyy, but Date.TryParse and CDate later read them with the
        ' current culture, so this format and that culture have to agree or valid-looking dates
        ' are rejected or swapped.
        txtFecha_desde.Text = Format(GalteMex.oCG_EJERCICIOS.SELECT_FECHA_DESDE, "dd/MM/yyyy")
        txtFecha_hasta.Text = Format(GalteMex.oCG_EJERCICIOS.SELECT_FECHA_HASTA, "dd/MM/yyyy")

    End Sub

    Private Sub frmListados_movimientos_balance_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape reuses the exit button's handler, so both paths close the form the same way.
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub PantallaToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PantallaToolStripButton.Click


        Dim FECHA_DESDE As DateTime
        Dim FECHA_HASTA As DateTime

        ' The parsed value is used only as a check; the text is parsed again with CDate when it is
        ' passed on.
        If Date.TryParse(txtFecha_desde.Text, FECHA_DESDE) = False Then
            MostrarError("Fecha inválida.", _
                                  "LISTADOS > MOVIMIENTOS > BALANCE DE SUMAS Y SALDOS > Calcular", _
                                  "", Nothing)
            txtFecha_desde.Focus()
            Exit Sub
        End If

        If Date.TryParse(txtFecha_hasta.Text, FECHA_HASTA) = False Then
            MostrarError("Fecha inválida.", _
                                  "LISTADOS > MOVIMIENTOS > BALANCE DE SUMAS Y SALDOS > Calcular", _
                                  "", Nothing)
            txtFecha_hasta.Focus()
            Exit Sub
        End If

        'obtengo los parametros de los filtros
        With frmListados_movimientos_diario_pantalla

            ' Both dates must be set before ShowDialog because the listing form reads them while
            ' it is shown.
            .PARAMETRO_FECHA_DESDE = CDate(txtFecha_desde.Text)
            .PARAMETRO_FECHA_HASTA = CDate(txtFecha_hasta.Text)

            .ShowDialog()
            ' Disposing the default instance makes the next With block start from a fresh form
            ' instead of one holding the previous range.
            .Dispose()

        End With

    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub dtpHasta_CloseUp(sender As Object, e As System.EventArgs) Handles dtpHasta.CloseUp
        txtFecha_hasta.Text = Format(dtpHasta.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpDesde_CloseUp(sender As Object, e As System.EventArgs) Handles dtpDesde.CloseUp
        txtFecha_desde.Text = Format(dtpDesde.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtFecha_desde_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_desde_GotFocus(sender As Object, e As System.EventArgs) Handles txtFecha_desde.GotFocus
        txtFecha_desde.SelectAll()
    End Sub

    Private Sub txtFecha_hasta_GotFocus(sender As Object, e As System.EventArgs) Handles txtFecha_hasta.GotFocus
        txtFecha_hasta.SelectAll()
    End Sub

    Private Sub txtNivel_centro_costo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNivel_cuenta_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub ImprimirToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirToolStripButton1.Click

        Dim FECHA_DESDE As DateTime
        Dim FECHA_HASTA As DateTime

        If Date.TryParse(txtFecha_desde.Text, FECHA_DESDE) = False Then
            MostrarError("Fecha inválida.", _
                                  "LISTADOS > MOVIMIENTOS > BALANCE DE SUMAS Y SALDOS > Calcular", _
                                  "")
            txtFecha_desde.Focus()
            Exit Sub
        End If

        If Date.TryParse(txtFecha_hasta.Text, FECHA_HASTA) = False Then
            MostrarError("Fecha inválida.", _
                                  "LISTADOS > MOVIMIENTOS > BALANCE DE SUMAS Y SALDOS > Calcular", _
                                  "")
            txtFecha_hasta.Focus()
            Exit Sub
        End If


        'objeto a mostrar
        Dim o As New crCG_Listados_movimientos_diario


        ' Only the first data source connection is redirected, and this happens before
        ' VerifyDatabase so verification runs against the configured server and database.
        o.DataSourceConnections.Item(0).SetConnection(GalteMex.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.NOMBRE_BASE_DATOS, GalteMex.INTEGRATED_SECURITY)
        o.DataSourceConnections.Item(0).SetLogon(GalteMex.LOGIN_NAME_SQLSERVER, GalteMex.PASSWORD_SQLSERVER)

        o.VerifyDatabase()

        ' The company record and fiscal year are module-level values shared across the
        ' application, so the report covers whichever company and year are currently selected.
        o.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        o.SetParameterValue("EJERCICIO", CG_EJERCICIO)

        o.SetParameterValue("FECHA_DESDE", CDate(txtFecha_desde.Text))
        o.SetParameterValue("FECHA_HASTA", CDate(txtFecha_hasta.Text))

        ' The header fields are looked up by the same company record, so they always match the
        ' rows the report filters on.
        o.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        o.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        o.SetParameterValue("ACTIVIDAD_EMPRESA", oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT))
        o.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))

        ' Passes the checkbox state as the report's letterhead flag.
        o.SetParameterValue("IMPRIMIR_MEMBRETE", chkImprimir_membrete.Checked)

        'muestro el reporte
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.crv.ReportSource = o
        ' The call blocks until the viewer closes; only then are the viewer and the report closed
        ' and disposed.
        frmReportesViewer.ShowDialog()
        frmReportesViewer.Dispose()
        o.Close()
        o.Dispose()

        ' Restores the normal pointer after the report work finishes.
        Me.Cursor = Cursors.Default

    End Sub

End Class
