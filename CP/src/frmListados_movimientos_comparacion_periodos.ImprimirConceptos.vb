Imports GalteMex.oSJ_LIQUIDACIONES
Imports GalteMex.SJ_Module1
Imports GalteMex.oTABLA_CUIT
Imports GalteMex.Module1

Partial Public Class frmListados_movimientos_comparacion_periodos
    Inherits System.Windows.Forms.Form

    '******************************************************************************************
    '******************************************************************************************

    Private Sub ImprimirBajaConceptos()
        '******************************************************************************************
        '******************************************************************************************

        Dim REPORTE As New crListados_movimientos_comparacion_periodos_baja_conceptos

        ' Both lookups use the active year, month and run, which is the same key whose run number
        ' is printed in the PERIODO_ACTUAL heading.
        Dim strDescripcionLiquidacion As String = SELECT_DESCRIPCION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        ' If the comments come back empty, the heading still ends in " - ", because the separators
        ' are joined whatever the parts hold.
        Dim strComentarios As String = SELECT_COMENTARIOS(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)

        ' Parameters are set after Refresh because Refresh discards parameter values already
        ' assigned to the report.
        REPORTE.SetDataSource(dsCompara)
        REPORTE.Refresh()
        ' VerifyDatabase checks the report's fields against the dataset just assigned, so it has
        ' to run after SetDataSource.
        REPORTE.VerifyDatabase()

        ' The company name and address both come from REGISTRO_CUIT, the company key shared with
        ' the rest of the program.
        REPORTE.SetParameterValue("NOMBRE_EMPRESA", SELECT_NOMBRE(REGISTRO_CUIT))
        REPORTE.SetParameterValue("DIRECCION_EMPRESA", SELECT_DIRECCION(REGISTRO_CUIT))

        ' The reference side is taken from this form's two text boxes as "period - description",
        ' while the active side comes from the activated pay run.
        REPORTE.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
        ' The run number is padded to two digits, so run 3 prints as "03". The heading joins the
        ' active period, run, description and comments with " - ".
        REPORTE.SetParameterValue("PERIODO_ACTUAL", SJ_PERIODO_ACTIVO() & " - " & Format(SJ_LIQUIDACION_ACTIVADO, "00") & " - " & strDescripcionLiquidacion & " - " & strComentarios)

        ' frmReportesViewer is the shared default instance, so the report is attached just before
        ' it is shown and detached right after.
        frmReportesViewer.crv.ReportSource = REPORTE
        frmReportesViewer.Text = "Baja de conceptos"
        ' This is modal and returns only after the user closes the viewer.
        frmReportesViewer.ShowDialog()
        ' Detaching first means the viewer holds no reference to a report that is about to be
        ' closed and disposed.
        frmReportesViewer.crv.ReportSource = Nothing
        ' Each call builds its own report, so closing and disposing it here leaves nothing for the
        ' next call to reuse.
        REPORTE.Close()
        REPORTE.Dispose()
    End Sub


    '******************************************************************************************
    '******************************************************************************************

    Private Sub ImprimirModificacionConceptos()
        '******************************************************************************************
        '******************************************************************************************

        Dim REPORTE As New crListados_movimientos_comparacion_periodos_modificacion_conceptos

        ' These are the same lookups as in the baja report, so both reports print an identical
        ' PERIODO_ACTUAL heading for the same active run.
        Dim strDescripcionLiquidacion As String = SELECT_DESCRIPCION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        Dim strComentarios As String = SELECT_COMENTARIOS(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)

        ' Same dataset and parameter order as the baja report. Only the report class and window
        ' title differ.
        REPORTE.SetDataSource(dsCompara)
        REPORTE.Refresh()
        REPORTE.VerifyDatabase()

        REPORTE.SetParameterValue("NOMBRE_EMPRESA", SELECT_NOMBRE(REGISTRO_CUIT))
        REPORTE.SetParameterValue("DIRECCION_EMPRESA", SELECT_DIRECCION(REGISTRO_CUIT))

        REPORTE.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
        REPORTE.SetParameterValue("PERIODO_ACTUAL", SJ_PERIODO_ACTIVO() & " - " & Format(SJ_LIQUIDACION_ACTIVADO, "00") & " - " & strDescripcionLiquidacion & " - " & strComentarios)

        ' The viewer instance is shared with the baja report, so only this window title tells the
        ' two apart.
        frmReportesViewer.crv.ReportSource = REPORTE
        frmReportesViewer.Text = "Modificacion de conceptos"
        frmReportesViewer.ShowDialog()
        frmReportesViewer.crv.ReportSource = Nothing
        REPORTE.Close()
        REPORTE.Dispose()
    End Sub

End Class
