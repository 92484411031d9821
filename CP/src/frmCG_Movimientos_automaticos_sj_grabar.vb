Imports Melrilia_Logger.Module1

''' <summary>
''' Cálculos step of the payroll entries: builds the salaries and contributions entries of a period in
''' oCG_MOVIMIENTOS_AUTOMATICOS_SJ.dsASIENTOS and shows them. CANCELADO is False only after Grabar; the caller then
''' runs GRABAR_ASIENTOS, which saves the entries marked VALIDO.
''' </summary>
Public Class frmCG_Movimientos_automaticos_sj_grabar
    ''' <summary>
    ''' CANCELADO becomes False only through cmdGrabar.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmCG_Movimientos_automaticos_sj_grabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Grabar and Imprimir stay off until a calculation produces entries.
        cmdGrabar.Enabled = False
        cmdImprimir.Enabled = False
    End Sub

    Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click
        ' An empty result leaves the period as it was.
        Dim P As String = LI_buscar_periodo()
        If P <> "" Then txtPeriodo.Text = P
    End Sub

    Private Sub cmdCalculos_Click(sender As Object, e As EventArgs) Handles cmdCalculos.Click
        If Not PeriodoOk(txtPeriodo.Text) Then
            MostrarError("Período inválido.", "MOVIMIENTOS > ASIENTOS AUTOMATICOS DE SUELDOS Y JORNALES > Cálculos", "", Nothing)
            txtPeriodo.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Inicializa runs first with the period's year and month. Both calculations that follow
        ' put their entries in dsASIENTOS.
        oCG_MOVIMIENTOS_AUTOMATICOS_SJ.Inicializa(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
        Dim errores As String = ""
        ' Both calculations run even when the first fails. LAST_ERROR is read right after each
        ' call, so errores can hold one message per failed calculation, each on its own line.
        If Not oCG_MOVIMIENTOS_AUTOMATICOS_SJ.CalculoAsientoSueldos() Then errores &= oCG_MOVIMIENTOS_AUTOMATICOS_SJ.LAST_ERROR & vbCrLf
        If Not oCG_MOVIMIENTOS_AUTOMATICOS_SJ.CalculoAsientoContribuciones() Then errores &= oCG_MOVIMIENTOS_AUTOMATICOS_SJ.LAST_ERROR & vbCrLf
        Me.Cursor = Cursors.Default

        Dim bs As New BindingSource
        bs.DataSource = oCG_MOVIMIENTOS_AUTOMATICOS_SJ.dsASIENTOS.ASIENTOS
        bs.Sort = "NUMERO"
        ' dg2 is cleared so it shows no lines from an earlier calculation until RowEnter rebinds
        ' it.
        dg2.DataSource = Nothing
        dg1.DataSource = bs

        ' Imprimir needs at least one entry. Grabar needs at least one VALIDO entry, because only
        ' those are saved. With every entry invalid, only Imprimir is enabled.
        cmdImprimir.Enabled = oCG_MOVIMIENTOS_AUTOMATICOS_SJ.dsASIENTOS.ASIENTOS.Count > 0
        cmdGrabar.Enabled = oCG_MOVIMIENTOS_AUTOMATICOS_SJ.dsASIENTOS.ASIENTOS.Select("VALIDO = TRUE").Count > 0
        ' The errors are shown after the grid is filled, so the computed entries are visible
        ' alongside the message.
        If errores <> "" Then
            MostrarError(errores, "MOVIMIENTOS > ASIENTOS AUTOMATICOS DE SUELDOS Y JORNALES > Cálculos", "Los asientos con errores no serán generados.", Nothing)
        End If
    End Sub

    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter
        ' The dgcNumero cell of the entered row picks which lines of IMPUTACIONES dg2 and the
        ' totals cover.
        Dim numero As Integer = CInt(dg1.Rows(e.RowIndex).Cells("dgcNumero").Value)
        Dim bs As New BindingSource
        bs.DataSource = oCG_MOVIMIENTOS_AUTOMATICOS_SJ.dsASIENTOS.IMPUTACIONES
        bs.Filter = "NUMERO = " & numero
        bs.Sort = "RENGLON"
        dg2.DataSource = bs
        Dim debe As Decimal = 0
        Dim haber As Decimal = 0
        ' The totals come from the table with the same NUMERO filter that dg2 uses, so they agree
        ' with the lines shown.
        For Each row As DataSetCG_Movimientos_automaticos_sj_grabar.IMPUTACIONESRow In oCG_MOVIMIENTOS_AUTOMATICOS_SJ.dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & numero)
            debe += row.IMPORTE_DEBE
            haber += row.IMPORTE_HABER
        Next
        txtTotal_debe.Text = Format(debe, "###,###,##0.00")
        txtTotal_haber.Text = Format(haber, "###,###,##0.00")
    End Sub

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        ' The report reflects whatever the last cmdCalculos left in dsASIENTOS, and disposing the
        ' viewer gives the next print a new one.
        frmReportesViewer.crv.ReportSource = oCG_MOVIMIENTOS_AUTOMATICOS_SJ.CREATE_REPORT()
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.ShowDialog()
        frmReportesViewer.Dispose()
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
