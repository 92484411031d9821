''' <summary>
''' Shows the entries the last calculation of oCG_Movimientos_asientos_automaticos left in dsASIENTOS (closing,
''' refundición, opening or inflation adjustment) and asks to save them. CANCELADO is False only after Grabar; the
''' caller then runs GRABAR_ASIENTOS.
''' </summary>
Public Class frmCG_Movimientos_automaticos_grabar
    ''' <summary>
    ''' CANCELADO becomes False only through cmdGrabar, and Cancelar sets it back to True.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmCG_Movimientos_automaticos_grabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid is bound once, at load. A new instance binds whatever the latest calculation
        ' left in dsASIENTOS.
        Dim bs As New BindingSource
        bs.DataSource = oCG_Movimientos_asientos_automaticos.dsASIENTOS.ASIENTOS
        bs.Sort = "NUMERO"
        dg1.DataSource = bs
    End Sub

    ''' <summary>
    ''' Each time a row is entered, dg2 is rebound to the lines of that entry's NUMERO, ordered by
    ''' RENGLON, and both totals are recomputed.
    ''' </summary>
    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter
        Dim numero As Integer = CInt(dg1.Rows(e.RowIndex).Cells("dgcNumero").Value)
        Dim bs As New BindingSource
        bs.DataSource = oCG_Movimientos_asientos_automaticos.dsASIENTOS.IMPUTACIONES
        bs.Filter = "NUMERO = " & numero
        bs.Sort = "RENGLON"
        dg2.DataSource = bs
        Dim debe As Decimal = 0
        Dim haber As Decimal = 0
        ' The totals are summed from the table with the same NUMERO filter, not from the grid.
        ' Lines of 100 and 50 on debe against one line of 150 on haber show equal totals.
        For Each row As DataSetCG_Movimientos_automaticos_cierre.IMPUTACIONESRow In oCG_Movimientos_asientos_automaticos.dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & numero)
            debe += row.IMPORTE_DEBE
            haber += row.IMPORTE_HABER
        Next
        txtTotal_debe.Text = Format(debe, "###,###,##0.00")
        txtTotal_haber.Text = Format(haber, "###,###,##0.00")
    End Sub

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        Me.Cursor = Cursors.WaitCursor
        ' The report is built from the current calculation, and the viewer is disposed afterwards
        ' so each print starts fresh.
        frmReportesViewer.crv.ReportSource = oCG_Movimientos_asientos_automaticos.CREATE_REPORT()
        frmReportesViewer.Text = Me.Text
        Me.Cursor = Cursors.Default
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
