' Imports GalteMex: Builds the comparison printouts and the field-selection step for a form that
' compares the active payroll liquidation against a reference period typed by the user. Each print
' handler binds the shared dataset dsCompara to its own report, fills the same four header
' parameters, shows it in the modal viewer form, then detaches and disposes it. Leaving the period
' box with a changed value blanks every comparison grid and reloads the period's description, so
' stale results never sit beside a new period. The fields button lets the user toggle which
' entries in CamposPadron and CamposConcepto take part in the comparison.
Imports GalteMex

Partial Public Class frmSJ_Listados_movimientos_comparacion_liquidacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the additions report from whatever dsCompara currently holds, so the comparison must
    ''' already have filled it or the report comes out empty.
    ''' </summary>
    Private Sub cmdConceptosImprimirAltas_Click(sender As Object, e As EventArgs) Handles cmdConceptosImprimirAltas.Click
        Dim reporte As New crComparacionLiquidacionAltaConceptos
        ' The active liquidation's description and comments go into the PERIODO_ACTUAL header
        ' beside the reference period typed in txtPeriodo.
        Dim liquidacion_actual As String = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        Dim liquidacion_actual_comentarios As String = oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)

        reporte.SetDataSource(dsCompara)
        reporte.Refresh()

        reporte.VerifyDatabase()
        reporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        reporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        reporte.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
        ' Format pads the liquidation number to two digits, so liquidation 3 becomes "03" and the
        ' header reads period - 03 - description - comments; unlike txtPeriodo_LostFocus, empty
        ' comments are still joined, leaving a trailing " - ".
        reporte.SetParameterValue("PERIODO_ACTUAL", SJ_PERIODO_ACTIVO() & " - " & Format(SJ_LIQUIDACION_ACTIVADO, "00") & " - " & liquidacion_actual & " - " & liquidacion_actual_comentarios)
        frmReportesViewer.crv.ReportSource = reporte
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = "Alta de legajos"
        ' ShowDialog blocks until the viewer closes, so the cleanup below runs only after the user
        ' is done.
        frmReportesViewer.ShowDialog()
        ' The viewer form is shared by every print button, so its source is cleared before the
        ' report is closed and disposed, keeping it from pointing at a disposed document.
        frmReportesViewer.crv.ReportSource = Nothing
        reporte.Close()
        reporte.Dispose()
    End Sub

    ''' <summary>
    ''' Same flow as the additions report, with the modifications report class over the same
    ''' dsCompara.
    ''' </summary>
    Private Sub cmdConceptosImprimirModificaciones_Click(sender As Object, e As EventArgs) Handles cmdConceptosImprimirModificaciones.Click
        Dim reporte As New crComparacionLiquidacionModificacionesConceptos
        Dim liquidacion_actual As String = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        Dim liquidacion_actual_comentarios As String = oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)

        reporte.SetDataSource(dsCompara)
        reporte.Refresh()

        reporte.VerifyDatabase()
        reporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        reporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        reporte.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
        reporte.SetParameterValue("PERIODO_ACTUAL", SJ_PERIODO_ACTIVO() & " - " & Format(SJ_LIQUIDACION_ACTIVADO, "00") & " - " & liquidacion_actual & " - " & liquidacion_actual_comentarios)
        frmReportesViewer.crv.ReportSource = reporte
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = "Alta de conceptos"
        frmReportesViewer.ShowDialog()
        frmReportesViewer.crv.ReportSource = Nothing
        reporte.Close()
        reporte.Dispose()
    End Sub

    ''' <summary>
    ''' Same flow again, for the removals report.
    ''' </summary>
    Private Sub cmdConceptosImprimirBajas_Click(sender As Object, e As EventArgs) Handles cmdConceptosImprimirBajas.Click
        Dim reporte As New crComparacionLiquidacionBajaConceptos
        Dim liquidacion_actual As String = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        Dim liquidacion_actual_comentarios As String = oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)

        reporte.SetDataSource(dsCompara)
        reporte.Refresh()

        reporte.VerifyDatabase()
        reporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        reporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        reporte.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
        reporte.SetParameterValue("PERIODO_ACTUAL", SJ_PERIODO_ACTIVO() & " - " & Format(SJ_LIQUIDACION_ACTIVADO, "00") & " - " & liquidacion_actual & " - " & liquidacion_actual_comentarios)
        frmReportesViewer.crv.ReportSource = reporte
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = "Baja de conceptos"
        frmReportesViewer.ShowDialog()
        frmReportesViewer.crv.ReportSource = Nothing
        reporte.Close()
        reporte.Dispose()
    End Sub

    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        ' Grids are cleared only when the text differs from periodo_referencia, so tabbing through
        ' without editing keeps the loaded comparison.
        If txtPeriodo.Text <> periodo_referencia Then
            dgPadronAltas.DataSource = Nothing
            dgPadronBajas.DataSource = Nothing
            dgPadronModificaciones1.DataSource = Nothing
            dgPadronModificaciones2.DataSource = Nothing
            dgConceptos_altas1.DataSource = Nothing
            dgConceptos_altas2.DataSource = Nothing
            dgConceptos_bajas1.DataSource = Nothing
            dgConceptos_bajas2.DataSource = Nothing
            dgConceptos_modificaciones1.DataSource = Nothing
            dgConceptos_modificaciones2.DataSource = Nothing
            dgConceptos_modificaciones3.DataSource = Nothing

            ' The year, month and liquidation number parsed from the text are the lookup key for
            ' the description; an invalid period leaves the grids blank and the description
            ' unchanged.
            If PeriodoOk(txtPeriodo.Text) = True Then
                txtDescripcion.Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                ' Comments are joined with " - " only when not empty, so the box never ends in a
                ' dangling separator.
                If oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) <> "" Then
                    txtDescripcion.Text = txtDescripcion.Text & " - " & oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                End If
            End If
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies each field's name and current Comparar flag into two checked lists, and writes the
    ''' flags back only if the dialog was not cancelled.
    ''' </summary>
    Private Sub CamposToolStripButton_Click(sender As Object, e As EventArgs) Handles CamposToolStripButton.Click
        ' This is the form's default instance; disposing it at the end makes the next access
        ' create a new one, so the lists start empty and are not added to twice.
        Dim f As frmSJ_Listados_movimientos_comparacion_liquidacion_seleccionar_campos = frmSJ_Listados_movimientos_comparacion_liquidacion_seleccionar_campos
        Dim item As cCamposComparacion
        For Each item In CamposPadron
            ' The second argument sets the check box, so the dialog opens showing the current
            ' selection.
            f.txtCamposLegajos.Items.Add(item.Nombre, item.Comparar)
        Next
        For Each item In CamposConcepto
            f.txtCamposConceptos.Items.Add(item.Nombre, item.Comparar)
        Next

        f.ShowDialog()

        If f.cancelado = False Then
            For i As Integer = 0 To f.txtCamposLegajos.Items.Count - 1
                ' The lists were filled in collection order, and Item is read from 1 here, so list
                ' row i maps to collection item i + 1; reordering either side breaks the match.
                CType(CamposPadron.Item(i + 1), cCamposComparacion).Comparar = f.txtCamposLegajos.GetItemChecked(i)
            Next
            For i As Integer = 0 To f.txtCamposConceptos.Items.Count - 1
                CType(CamposConcepto.Item(i + 1), cCamposComparacion).Comparar = f.txtCamposConceptos.GetItemChecked(i)
            Next
        End If

        ' Disposing here ends the default instance, letting the next click rebuild the dialog from
        ' the current flags.
        f.Dispose()
        f = Nothing
    End Sub
End Class
