''' <summary>
''' Shows the entries built from the selected template records (PARAMETRO_DATASET_ASIENTOS, linked by the record's
''' REGISTRO) and asks to save them. CANCELADO is False only after Grabar.
''' </summary>
Public Class frmCG_Movimientos_registros_plantilla_asientos
    ''' <summary>
    ''' CANCELADO starts True, so the form counts as cancelled unless Grabar runs. Closing it any
    ''' other way leaves True.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Must be set before the form loads, because Load binds the first grid straight to its
    ''' ASIENTOS table.
    ''' </summary>
    Public PARAMETRO_DATASET_ASIENTOS As DataSetCG_Movimientos_registros_plantilla_asientos

    Private Sub frmCG_Movimientos_registros_plantilla_asientos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim bs As New BindingSource
        bs.DataSource = PARAMETRO_DATASET_ASIENTOS.ASIENTOS
        ' Entries are listed by date, and entries on the same date are listed by REGISTRO. The
        ' sort lives in the BindingSource, so the table's own row order is left as it is.
        bs.Sort = "FECHA, REGISTRO"
        dg1.DataSource = bs
    End Sub

    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter
        ' The entry number comes from the dgcNumero cell of the row being entered. It is the key
        ' that links the entry to its IMPUTACIONES lines.
        Dim registro As Integer = CInt(dg1.Rows(e.RowIndex).Cells("dgcNumero").Value)
        Dim bs As New BindingSource
        bs.DataSource = PARAMETRO_DATASET_ASIENTOS.IMPUTACIONES
        ' Each RowEnter builds a new BindingSource, so the second grid shows only the lines of the
        ' current entry, ordered by RENGLON.
        bs.Filter = "REGISTRO = " & registro
        bs.Sort = "RENGLON"
        dg2.DataSource = bs
        Dim debe As Decimal = 0
        Dim haber As Decimal = 0
        ' The totals come from the table through the same filter, not from the grid. For example,
        ' lines of 150 debe, 0 haber and 0 debe, 150 haber give 150.00 in each box, which shows
        ' whether the entry balances.
        For Each row As DataSetCG_Movimientos_registros_plantilla_asientos.IMPUTACIONESRow In PARAMETRO_DATASET_ASIENTOS.IMPUTACIONES.Select("REGISTRO = " & registro)
            debe += row.IMPORTE_DEBE
            haber += row.IMPORTE_HABER
        Next
        ' The format gives thousands separators and two decimals, so 1234567.5 shows as
        ' 1,234,567.50 (separators follow the current culture).
        txtTotal_debe.Text = Format(debe, "###,###,##0.00")
        txtTotal_haber.Text = Format(haber, "###,###,##0.00")
    End Sub

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        Dim rep As New crCG_Movimientos_registros_plantilla_asientos
        ' The report gets the whole ASIENTOS and IMPUTACIONES tables, not the filtered views, so
        ' it prints every entry.
        rep.Database.Tables("ASIENTOS").SetDataSource(PARAMETRO_DATASET_ASIENTOS.ASIENTOS)
        rep.Database.Tables("IMPUTACIONES").SetDataSource(PARAMETRO_DATASET_ASIENTOS.IMPUTACIONES)
        rep.VerifyDatabase()
        rep.SetParameterValue("NOMBRE_EMPRESA", GalteMex.oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rep.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        frmReportesViewer.crv.ReportSource = rep
        frmReportesViewer.Text = Me.Text
        ' The viewer is shown modally, and its report source and caption are set on each use.
        frmReportesViewer.ShowDialog()
        frmReportesViewer.Dispose()
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' Hide instead of Close keeps the form and its fields alive, so the caller can read
        ' CANCELADO after ShowDialog.
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
