Imports TellaNo
Imports GalteMex
Imports Melrilia_Logger

Partial Public Class frmSJ_Menu
    Inherits System.Windows.Forms.Form

#Region "Menu Movimientos Liquidación "

    ''' <summary>
    ''' Opens the receipts entry screen after two checks made in order: first the user's INGRESO
    ''' right on MOVIMIENTOS / RECIBOS, then whether a pay run exists for the active year, month and
    ''' run number. Only when both pass is the window touched. A failure at either step leaves any
    ''' receipts window that is already open exactly as it was.
    ''' </summary>
    Private Sub MovimientosLiquidacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosLiquidacionToolStripMenuItem.Click
        ' Each handler asks oSeguridad.INGRESO for the user's right on a module, section and item.
        ' When it returns False, this handler does nothing further.
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "RECIBOS") = True) Then
            ' The receipts screen needs a pay run that exists for the active year, month and run
            ' number. The lookup uses those three values, so a period that was set and later
            ' removed also stops the screen from opening.
            If (oSJ_LIQUIDACIONES.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO) = False) Then
                ' Returning here stops before the form is referenced, so its default instance is
                ' not created when the period is missing.
                MostrarError("No establecio el período.", "Recibos", "", Nothing)
                Return
            End If
            ' The form name refers to the form's default instance, so a repeated click reuses the
            ' open window instead of adding a second one. Show keeps it non-modal inside this MDI
            ' parent, and Focus brings it to the front when it was already open.
            With frmSJ_movimientos_recibos
                ' MdiParent is set before Show, so the form opens inside this parent's client area
                ' and not as a separate top-level window. On a reused default instance, the same
                ' parent is assigned again.
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' The toolbar button calls the menu handler so both paths run the same permission and period
    ''' checks.
    ''' </summary>
    Private Sub RecibosToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiquidacionToolStripButton.Click
        ' The toolbar button is passed on as the sender. The menu handler never reads sender or e,
        ' so the result is the same as clicking the menu item.
        Call MovimientosLiquidacionToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the screen for the period's variable concepts as an MDI child. The only gate is the
    ''' INGRESO right on the MOVIMIENTOS item "CONCEPTOS VARIABLES DEL PERIODO".
    ''' </summary>
    Private Sub MovimientosConceptosVariablesLiquidacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosConceptosVariablesLiquidacionToolStripMenuItem.Click
        ' No active-period check is made before opening this screen, unlike the receipts screen.
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") = True) Then
            ' As with the receipts screen, this uses the form's default instance, so a second
            ' click brings the existing window forward instead of opening another.
            With frmMovimientosPeriodosLiquidacionConceptos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

#End Region

#Region "Menu Listados Archivos"

    ''' <summary>
    ''' Each handler in these listing regions has the same shape: check one right under the LISTADOS
    ''' section, then attach the form's default instance to this MDI parent, show it and focus it.
    ''' When the right is denied, the click does nothing visible.
    ''' </summary>
    Private Sub ListadosAreasToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosAreasToolStripMenuItem1.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "AREAS") = True) Then
            ' The section and item names are passed as literal strings. Changing their spelling
            ' changes which stored right is checked.
            With frmListados_archivos_areas
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the categories listing under the LISTADOS / CATEGORIAS right.
    ''' </summary>
    Private Sub CategoríasToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoríasToolStripMenuItem1.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "CATEGORIAS") = True) Then
            With frmListados_archivos_categorias
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

#End Region

#Region "Menu  Seguridad"

    ''' <summary>
    ''' No form is opened here. The work is passed to oSeguridad.AbmUsuarios, and only after the
    ''' ADMINISTRACION right under the SEGURIDAD section has been granted.
    ''' </summary>
    Private Sub SeguridadAdministraciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeguridadAdministraciónToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "SEGURIDAD", "ADMINISTRACION") = True) Then
            ' User administration is scoped by the same module name, "SUELDOS Y JORNALES", that
            ' every permission check in this form passes.
            oSeguridad.AbmUsuarios("SUELDOS Y JORNALES")
        End If
    End Sub

#End Region

#Region "Menu Liquidaciones SJ Listados "

    ''' <summary>
    ''' Opens the agreements listing form as an MDI child once the permission check passes.
    ''' </summary>
    Private Sub ConveniuosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConveniuosToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "CATEGORIAS") = True) Then
            With frmSJ_Listados_archivos_convenios
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the accreditation lists listing, gated by its own LISTADOS item.
    ''' </summary>
    Private Sub ListadosArchivosListasAcreditacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosArchivosListasAcreditacionToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "LISTAS DE ACREDITACION") = True) Then
            With frmListados_archivos_listas_acreditacion
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub


    ''' <summary>
    ''' Opens the per-employee pay-run listing. The item name starts with "LEGAJO - ", like the
    ''' other per-employee listings that follow.
    ''' </summary>
    Private Sub ListadosMovimientosLiquidacionesLegajoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosLiquidacionesLegajoToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "LEGAJO - LIQUIDACIONES POR LEGAJO") = True) Then
            With frmListados_movimientos_legajos_recibos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub


    ''' <summary>
    ''' Opens the per-employee listing by concept under the "LEGAJO - LISTADO POR CONCEPTO" right.
    ''' </summary>
    Private Sub ListadosMovimientosLegajosListadoConceptosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosLegajosListadoConceptosToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "LEGAJO - LISTADO POR CONCEPTO") = True) Then
            With frmListados_movimientos_legajo_conceptos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the summarized per-employee receipts listing under its own right.
    ''' </summary>
    Private Sub RecibosSumarizadosPorLegajoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecibosSumarizadosPorLegajoToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "LEGAJO - RECIBO SUMARIZADO") = True) Then
            With frmListados_movimientos_legajos_recibos_sumarizados
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the staff roll listing. It is gated by a "PERSONAL - " item, which groups it with the
    ''' family members listing below.
    ''' </summary>
    Private Sub ListadosPersonalPadronToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosPersonalPadronToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - LEGAJOS") = True) Then
            With frmListados_archivos_personal
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the family members listing under the "PERSONAL - FAMILIARES" right.
    ''' </summary>
    Private Sub FamiliaresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FamiliaresToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - FAMILIARES") = True) Then
            With frmListados_archivos_familiares
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the concepts listing. This LISTADOS / CONCEPTOS right is checked apart from ARCHIVOS /
    ''' CONCEPTOS, which gates the concepts maintenance screen.
    ''' </summary>
    Private Sub ListadosArchivosConceptosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosArchivosConceptosToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "CONCEPTOS") = True) Then
            With frmListados_archivos_conceptos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ListadosGruposDeLegajosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosGruposDeLegajosToolStripMenuItem.Click
        ' Gated by the print right (IMPRIMIR) instead of the entry right (INGRESO) that the other
        ' listings check.
        If (oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "GRUPOS DE LIQUIDACION") = True) Then
            ' This listing form is a different form from frmSJ_Archivos_grupos_liquidacion, which
            ' the ARCHIVOS menu opens under its own right.
            With frmSJ_Listados_archivos_grupos_liquidacion
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListadosRecibosToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LiquidacionesTotalesGeneralesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListadosPadronLiquidacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListadosLibroSueldosLiquidacionToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListadosLiquidacionExportarExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

#Region "Menu Listados Periodos Liquidación "

    ''' <summary>
    ''' The monthly listings in this region are gated by items whose names begin with "MENSUAL - ".
    ''' That prefix sets them apart from the "PERIODOS - " and per-run items checked elsewhere in
    ''' this form.
    ''' </summary>
    Private Sub ListadosMovimientosMensualesConceptosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosMensualesConceptosToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "MENSUAL - LISTADO POR CONCEPTO") = True) Then
            ' Same default-instance pattern: a second click reuses and focuses the open window.
            With frmListados_movimientos_mensual_listado_conceptos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the monthly payroll ledger listing under the "MENSUAL - LIBRO DE SUELDOS" right.
    ''' </summary>
    Private Sub ListadosMovimientosMensualesLibroSueldosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosMensualesLibroSueldosToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "MENSUAL - LIBRO DE SUELDOS") = True) Then
            With frmListados_movimientos_mensuales_libro_sueldos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the monthly grand-totals listing under the "MENSUAL - TOTALES GENERALES" right.
    ''' </summary>
    Private Sub ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "MENSUAL - TOTALES GENERALES") = True) Then
            With frmListados_movimientos_mensual_totales_generales
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' The method name and the handled menu item have different names. The Handles clause alone
    ''' decides which click runs this code.
    ''' </summary>
    Private Sub ListadosPeriodoExportarExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosExportarExcelSumarizadoToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - EXPORTAR A MICROSOFT EXCEL") = True) Then
            ' Opens the period export-to-Excel screen. Its right, "PERIODOS - EXPORTAR A MICROSOFT
            ' EXCEL", is checked apart from the per-run export right used further down.
            With frmListados_movimientos_periodo_exportar_xlsx
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the screen behind the "DDJJ - SICORE" right. The form is addressed by its default
    ''' instance, like every other window opened here.
    ''' </summary>
    Private Sub ListadosMovimientosSICOREToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosSICOREToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - SICORE") = True) Then
            With frmSJ_Listados_744
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ListadosImprimirMisReportesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DiseñadorMisReportesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


#End Region

#Region "Menu Archivos de la Liquidación"

    ''' <summary>
    ''' The handlers in this region open the maintenance screens. Each checks an item under the
    ''' ARCHIVOS section rather than LISTADOS.
    ''' </summary>
    Private Sub ConveniosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConveniosToolStripMenuItem1.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CONVENIOS") = True) Then
            With frmSJ_Archivos_convenios
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' This handler's name does not tell what it opens. It checks ARCHIVOS / CATEGORIAS and opens
    ''' the categories maintenance form.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CATEGORIAS") = True) Then
            With frmSJ_Archivos_categorias
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the concepts maintenance screen under ARCHIVOS / CONCEPTOS.
    ''' </summary>
    Private Sub ConceptosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConceptosToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CONCEPTOS") = True) Then
            With frmSJ_Archivos_conceptos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the concept formulas maintenance screen under ARCHIVOS / FORMULAS.
    ''' </summary>
    Private Sub FórmulasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FórmulasToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "FORMULAS") = True) Then
            With frmSJ_Archivos_conceptos_formulas
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the pay-run types maintenance screen under ARCHIVOS / "TIPOS DE LIQUIDACION".
    ''' </summary>
    Private Sub TiposLiquidacionToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TiposLiquidacionToolStripMenuItem6.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "TIPOS DE LIQUIDACION") = True) Then
            With frmSJ_Archivos_tipos_liquidacion
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub PersonalGruposToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LicenciaDeUsoToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Runs the formula migration as a modal dialog. The menu stays blocked until that dialog
    ''' closes, and only then is the form disposed.
    ''' </summary>
    Private Sub HerramientasMigrarFómulasDeFSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HerramientasMigrarFómulasDeFSToolStripMenuItem.Click
        ' The migration replaces text in every formula, so it takes the right of the formulas'
        ' search and replace tool.
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "HERRAMIENTAS", "BUSCAR Y REEMPLAZAR FORMULAS") = True) Then
            ' ShowDialog does not dispose the form when it closes, so the explicit Dispose is needed.
            ' After it, the default instance is rebuilt on next use and starts from a fresh state.
            Call frmHerramientas_migrar_formulas_fs.ShowDialog()
            frmHerramientas_migrar_formulas_fs.Dispose()
        End If
    End Sub

#End Region

#Region "Status Bar "

    ''' <summary>
    ''' Rebuilds the status text from the active-period globals. The label changes only when this is
    ''' called, so call it again after any change to SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO or
    ''' SJ_LIQUIDACION_ACTIVADO.
    ''' </summary>
    Public Sub MostrarPeriodoActivo()
        ' -32768 is the value this code reads as "no period set". Only the year is tested, so the
        ' month and run number are assumed to be set together with it.
        If (SJ_ANIO_ACTIVADO <> -32768) Then
            ' Example: month 3, year 987 and run 1 give "PERIODO: 03/0987 - 01 - " followed by the
            ' run's description. The "00" and "0000" formats only pad with zeros and never cut a
            ' longer number, so 123 still prints as "123".
            PeriodoToolStripStatusLabel.Text = "PERIODO: " & _
                                               Format(SJ_MES_ACTIVADO, "00") & "/" & Format(SJ_ANIO_ACTIVADO, "0000") & " - " & Format(SJ_LIQUIDACION_ACTIVADO, "00") & " - " & _
                                               oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        Else
            ' Assigning the fixed text replaces any period shown before. Setting the globals back
            ' to the -32768 value and calling this method again therefore clears the label.
            PeriodoToolStripStatusLabel.Text = "PERIODO: NO ESTABLECIDO"
        End If
    End Sub

#End Region

#Region "Menu Movimientos "

    ''' <summary>
    ''' Opens the accounting entries maintenance screen. It is gated by an ARCHIVOS item even though
    ''' it sits among the movement handlers.
    ''' </summary>
    Private Sub ArchivosImputacionesContablesToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosImputacionesContablesToolStripMenuItem6.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "IMPUTACIONES CONTABLES") = True) Then
            With frmSJ_Archivos_imputaciones_contables
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the loading screen for F.572 forms under a MOVIMIENTOS right.
    ''' </summary>
    Private Sub F572CargaDeFormulariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F572CargaDeFormulariosToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") = True) Then
            ' Non-modal, like the receipts screen, so the user can keep other child windows open
            ' while loading forms.
            With frmSJ_MovimientosF572
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub SalirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        ' Closing the MDI parent first closes every open child form. A child that cancels its own
        ' FormClosing stops the whole close.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The toolbar opens the fixed-concepts screen non-modal. The menu entry for the same screen
    ''' checks Visible first and focuses this window, so both paths share one default instance.
    ''' </summary>
    Private Sub ConceptosFijosToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConceptosFijosToolStripButton1.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "CONCEPTOS FIJOS") = True) Then
            With frmSJ_Legajos_conceptos_fijos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the pay-run groups maintenance screen under ARCHIVOS / "GRUPOS DE LIQUIDACION".
    ''' </summary>
    Private Sub ArchivosGruposLiquidacionToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosGruposLiquidacionToolStripMenuItem6.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GRUPOS DE LIQUIDACION") = True) Then
            With frmSJ_Archivos_grupos_liquidacion
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the per-run receipts listing. LISTADOS / RECIBOS is checked apart from MOVIMIENTOS /
    ''' RECIBOS, which gates the entry screen.
    ''' </summary>
    Private Sub ListadosMovimientosRecibosToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosRecibosToolStripMenuItem6.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "RECIBOS") = True) Then
            With frmListados_movimientos_liquidacion_recibos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the per-run grand-totals listing under LISTADOS / "TOTALES GENERALES".
    ''' </summary>
    Private Sub ListadosTotalesGeneralesToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosTotalesGeneralesToolStripMenuItem6.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "TOTALES GENERALES") = True) Then
            With frmSJ_Listados_movimientos_liquidacion_totales_generales
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the pay-run roll listing under its own LISTADOS item.
    ''' </summary>
    Private Sub ListadosMovimientosPadronLiquidacionToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosPadronLiquidacionToolStripMenuItem6.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PADRON DE LIQUIDACION") = True) Then
            With frmListados_movimientos_liquidacion_padron_liquidacion
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ListadosMovimientosLibroSueldosToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosLibroSueldosToolStripMenuItem6.Click
        ' Gated by the print right, then by the same active-period check as the receipts screen.
        ' When no pay run exists for the active period, the error is shown and the screen is not
        ' opened.
        If (oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "LIBRO DE SUELDOS") = True) Then
            ' The same period lookup as the receipts screen. The EXISTE check runs only after the
            ' print right has been granted.
            If (oSJ_LIQUIDACIONES.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO) = False) Then
                MostrarError("No establecio el período.", "Recibos", "", Nothing)
                Return
            End If
            ' Reached only when the print right was granted and a pay run exists for the active
            ' period.
            With frmListados_movimientos_liquidacion_libro_sueldos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the per-run export-to-Excel screen. Its right is "EXPORTAR A MICROSOFT EXCEL" with no
    ''' "PERIODOS - " prefix.
    ''' </summary>
    Private Sub ListadosMovimientosExportarExcelToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosExportarExcelToolStripMenuItem6.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "EXPORTAR A MICROSOFT EXCEL") = True) Then
            With frmListados_movimientos_liquidacion_exportarXLSX
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the wage settlement sheet under its own LISTADOS item.
    ''' </summary>
    Private Sub LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem6.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PLANILLA DE LIQUIDACION DE HABERES") = True) Then
            With frmSJ_Listados_movimientos_periodo_planilla_liquidacion_haberes
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the tool that changes an employee number as a non-modal MDI child. It is gated by a
    ''' HERRAMIENTAS item, like the formula migration, but unlike it this one is not modal.
    ''' </summary>
    Private Sub ModificaciónDeNúmeroDeLegajoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificaciónDeNúmeroDeLegajoToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "HERRAMIENTAS", "MODIFICACION DE NUMERO DE LEGAJO") = True) Then
            With frmHerramientasCambioLegajo
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub


    ''' <summary>
    ''' The period listings from here on check items prefixed "PERIODOS - ", which keeps their
    ''' rights separate from the monthly ones.
    ''' </summary>
    Private Sub ListadoPorConceptoMensualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoPorConceptoMensualToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - LISTADO POR CONCEPTO") = True) Then
            With frmSJ_Listados_movimientos_periodos_listado_conceptos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the period payroll ledger under "PERIODOS - LIBRO DE SUELDOS".
    ''' </summary>
    Private Sub LibroDeSueldosMensualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibroDeSueldosMensualToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - LIBRO DE SUELDOS") = True) Then
            With frmSJ_Listados_movimientos_periodos_librosueldos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the period grand-totals listing under "PERIODOS - TOTALES GENERALES".
    ''' </summary>
    Private Sub MensualesTotalesGeneralesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MensualesTotalesGeneralesToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - TOTALES GENERALES") = True) Then
            With frmSJ_Listados_movimientos_periodos_totales_generales
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the pay-run comparison listing under "COMPARACION DE LIQUIDACIONES".
    ''' </summary>
    Private Sub ComparaciónDePeríodosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComparaciónDePeríodosToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "COMPARACION DE LIQUIDACIONES") = True) Then
            With frmSJ_Listados_movimientos_comparacion_liquidacion
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Shares the close path with the toolbar button, so both behave the same when a child
        ' cancels.
        Call SalirToolStripButton1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the "DDJJ - UOCRA" screen as an MDI child, using the same default-instance pattern.
    ''' </summary>
    Private Sub ListadosMovimientosDDJJ_UOCRAToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosDDJJ_UOCRAToolStripMenuItem2.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - UOCRA") = True) Then
            With frmSJ_Listados_movimientos_DDJJ_UOCRA
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If

    End Sub


    ''' <summary>
    ''' Opens the page-numbering screen as an MDI child straight from the click.
    ''' </summary>
    Private Sub ListadosNumeracionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosNumeracionToolStripMenuItem.Click
        With frmSJ_Listados_numerar_hojas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub
    ''' <summary>
    ''' Opens the screen that prints user-defined reports, gated by its own LISTADOS item.
    ''' </summary>
    Private Sub ImprimirReportesDelUsuarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirReportesDelUsuarioToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "IMPRIMIR REPORTE DE USUARIO") = True) Then
            With frmListados_imprimir_mis_reportes
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the user report designer. Its right is separate from the right to print those reports,
    ''' so a user can hold one without the other.
    ''' </summary>
    Private Sub DiseñarReportesDelUsuarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiseñarReportesDelUsuarioToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "DISEÑO REPORTE DE USUARIO") = True) Then
            With frmListados_diseñador_mis_reportes
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub


    Private Sub ConceptosFijosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConceptosFijosToolStripMenuItem.Click
        If (oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "CONCEPTOS FIJOS") = True) Then
            ' The toolbar button opens this screen as a non-modal MDI child. This menu entry
            ' brings that window to the front when it is already open, and otherwise shows it
            ' modally and disposes it on close, so the next open from either path gets a new
            ' instance.
            If (frmSJ_Legajos_conceptos_fijos.Visible = True) Then
                ' Returning here is required. ShowDialog raises an InvalidOperationException when
                ' the form is already visible, which is the case when the toolbar opened it
                ' non-modal.
                frmSJ_Legajos_conceptos_fijos.Focus()
                Return
            End If
            ' While this dialog is open, the toolbar's Show call on the same instance cannot run,
            ' because the menu and toolbar of this form are blocked by the modal window.
            Call frmSJ_Legajos_conceptos_fijos.ShowDialog()
            frmSJ_Legajos_conceptos_fijos.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Opens the payment lists screen modally, with its format parameter preset. The form's default
    ''' instance is configured, shown and disposed inside one With block.
    ''' </summary>
    Private Sub MovimientosListasPagoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosListasPagoToolStripMenuItem.Click
        With frmMovimientos_listas_pago
            ' The format must be assigned before ShowDialog so the form already has it while it
            ' loads. Because the instance is disposed afterwards, the next open starts fresh and
            ' the value is assigned again each time.
            .PARAMETRO_FORMATO = "VIEJA BANCA"
            ' ShowDialog blocks until the user closes the form, so the Dispose below runs only
            ' after that.
            Call .ShowDialog()
            .Dispose()
        End With
    End Sub

#End Region

End Class
