''' <summary>
''' Writes the four RG 3685 information-regime files (sales and purchase vouchers and VAT rates) of a
''' period into a folder through oListadosDDJJRG3685, which reports each step in ProcesoToolStripStatusLabel3
''' and the records done in PBToolStripProgressBar.
''' </summary>
Public Class frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas

    Private Sub frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The period is prefilled only when a year is activated; otherwise the box stays empty for
        ' the user to type one.
        If LI_ANIO_ACTIVADO <> 0 Then txtPeriodo.Text = LI_PERIODO_ACTIVO()
        txtCarpeta.Text = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    End Sub

    Private Sub cmdCarpeta_Click(sender As Object, e As EventArgs) Handles cmdCarpeta.Click
        Using dlg As New FolderBrowserDialog
            ' Browsing starts from the folder already typed, and a cancelled dialog keeps that
            ' text.
            dlg.SelectedPath = txtCarpeta.Text
            If dlg.ShowDialog = DialogResult.OK Then txtCarpeta.Text = dlg.SelectedPath
        End Using
    End Sub

    Private Sub cmdGenerar_Click(sender As Object, e As EventArgs) Handles cmdGenerar.Click
        ' Both checks exit before the wait cursor is set, so a bad period or a missing folder
        ' writes no files.
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If
        If Not IO.Directory.Exists(txtCarpeta.Text) Then
            MessageBox.Show("Carpeta inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCarpeta.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The bar is handed over first, because the generation call below needs it to show its
        ' record count.
        oListadosDDJJRG3685.PB = PBToolStripProgressBar
        ' The period and folder are passed as typed, already checked above.
        oListadosDDJJRG3685.GRABAR_ARCHIVOS_TXT(txtPeriodo.Text, txtCarpeta.Text)
        Me.Cursor = Cursors.Default
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
