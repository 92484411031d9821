' Lists IVA retentions for the date range typed in two text boxes, shows them in a grid with their
' total, exports them to a text file and prints them as a report. The display handler validates
' both dates, fetches a fresh DataTable from oDDJJF2002, binds it to dg through a BindingSource
' and sums IMPORTE_RETENCION. The export handler runs the display first and writes whatever table
' that produced. Printing ignores the dates and uses the public PARAMETRO_ANIO and PARAMETRO_MES
' fields instead.
Imports GalteMex

Public Class frmListados_retenciones_practicadas_iva

    ''' <summary>
    ''' Only the print handler reads these two fields, as report parameters. This form never assigns
    ''' them, so they keep whatever a caller set on the public fields, or zero.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16

    Private SaveDlg As New SaveFileDialog

    ''' <summary>
    ''' Each display replaces this table rather than refilling it, and the export writes the table
    ''' from the latest display.
    ''' </summary>
    Private dtREGISTROS As New DataTable
    Private bsREGISTROS As New BindingSource

    Private Sub frmListados_movimientos_IVA_F731_retenciones_pagadas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        WindowState = FormWindowState.Maximized

    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub ExportarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ExportraToolStripButton2.Click

        Dim F As DateTime

        If DateTime.TryParse(txtFecha_desde.Text, F) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_desde.Focus()
            Return
        End If

        If DateTime.TryParse(txtFecha_hasta.Text, F) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_hasta.Focus()
            Return
        End If

        ' Rerunning the display makes the exported file match the dates currently typed, not an
        ' earlier grid.
        MostrarToolStripButton1_Click(sender, e)

        ' With no rows, the display handler has already shown its message, so the export stops
        ' without a second one.
        If dtREGISTROS.Rows.Count = 0 Then Return

        Try
            ' If the Documents folder cannot be resolved, the error is ignored and the dialog
            ' opens in its default location.
            SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Catch ex As Exception

        End Try

        SaveDlg.DefaultExt = "TXT"
        ' The suggested name appends each date as yyyyMMdd, with the two joined by a hyphen. Parse
        ' cannot fail here because TryParse accepted the same text above.
        SaveDlg.FileName = "RETENCIONES_IVA_PAGADAS_" & _
        Format(DateTime.Parse(txtFecha_desde.Text), "yyyyMMdd") & "-" & _
        Format(DateTime.Parse(txtFecha_hasta.Text), "yyyyMMdd")

        If SaveDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return

        oDDJJF2002.EXPORTAR_RETENCIONES_PRACTICADAS_TXT(dtREGISTROS, SaveDlg.FileName)

        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub MostrarToolStripButton1_Click(sender As Object, e As EventArgs) Handles MostrarToolStripButton1.Click

        Dim F As DateTime

        If DateTime.TryParse(txtFecha_desde.Text, F) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_desde.Focus()
            Return
        End If

        If DateTime.TryParse(txtFecha_hasta.Text, F) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_hasta.Focus()
            Return
        End If

        ' Both dates are parsed with the current culture, the same way TryParse checked them just
        ' above.
        dtREGISTROS = oDDJJF2002.DATATABLE_RETENCIONES_PRACTICADAS(DateTime.Parse(txtFecha_desde.Text), DateTime.Parse(txtFecha_hasta.Text))

        ' With automatic columns off, only the columns defined on the grid are shown, and each one
        ' must map to a column of the returned table.
        Me.dg.AutoGenerateColumns = False

        bsREGISTROS.DataSource = dtREGISTROS

        dg.DataSource = bsREGISTROS

        Dim total As Decimal = 0
        Dim Row As DataRow

        For Each Row In dtREGISTROS.Rows
            total = total + CDec(Row("IMPORTE_RETENCION"))
        Next

        ' The zeros in the pattern force at least one integer digit and two decimals, so an empty
        ' result shows 0.00.
        txtTotal.Text = Format(total, "###,###,##0.00")

        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString

        If dtREGISTROS.Rows.Count = 0 Then
            MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

    Private Sub txtFecha_desde_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_desde.GotFocus
        txtFecha_desde.SelectAll()
    End Sub
    Private Sub txtFecha_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        ' Keys are filtered through Module1.KeyPressed in its Entero mode, yet the text must still
        ' parse as a date for display and export.
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_hasta.GotFocus
        txtFecha_hasta.SelectAll()
    End Sub
    Private Sub txtFecha_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Entero)
    End Sub

    Private Sub dtpDesde_CloseUp(sender As Object, e As EventArgs) Handles dtpDesde.CloseUp
        ' The picker writes dd/MM/yyyy, which the handlers then parse under the current culture.
        txtFecha_desde.Text = Format(dtpDesde.Value, "dd/MM/yyyy")
    End Sub
    Private Sub dtpHasta_CloseUp(sender As Object, e As EventArgs) Handles dtpHasta.CloseUp
        txtFecha_hasta.Text = Format(dtpHasta.Value, "dd/MM/yyyy")
    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click

        Dim oCR As New cLI_Listados_movimientos_retenciones_practicadas_iva

        ' The report connects with the application-wide server, database and login settings, and
        ' it is verified before any parameter is set.
        oCR.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        oCR.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oCR.VerifyDatabase()

        oCR.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oCR.SetParameterValue("ANIO", PARAMETRO_ANIO)
        oCR.SetParameterValue("MES", PARAMETRO_MES)
        oCR.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        frmReportesViewer.crv.ReportSource = oCR
        frmReportesViewer.Text = Me.Text
        ' ShowDialog blocks until the viewer closes, so the viewer and the report are disposed
        ' only after the user is done with them.
        frmReportesViewer.ShowDialog()
        frmReportesViewer.Dispose()
        oCR.Close()
        oCR.Dispose()

    End Sub

End Class
