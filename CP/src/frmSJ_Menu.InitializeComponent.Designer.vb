Partial Class frmSJ_Menu
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Menu))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivosSituacionesRevistaToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListasAcreditacionSueldosMacroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivosGruposLiquidacionToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConveniosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConceptosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiposLiquidacionToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConveniosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FórmulasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosGananciasTramosDeImposiciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosGananciasDeduccionesPersonalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosGananciasDeduccionesPersonalesTopesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosGananciasDeduccionesAnualesTopesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivosImputacionesContablesToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivosParametrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PersonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PersonalLegajosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConceptosFijosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConceptosFijosPorConceptoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosPeriodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosLiquidacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConceptosVariablesdeLiquidacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosConceptosVariablesLiquidacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiasDelMesTrabajadosToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.F572CargaDeFormulariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosF1357AToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosF1357FToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosListasPagoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosListasPagoTooNuevaBancalStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosComparacionPeriodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosArchivosPersonalToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosPersonalPadronToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FamiliaresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosAreasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoríasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConveniuosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosArchivosConceptosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosArchivosListasAcreditacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosGruposDeLegajosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosMovimientosRecibosToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosTotalesGeneralesToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosPadronLiquidacionToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosLibroSueldosToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosExportarExcelToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosMensualesConceptosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosMensualesLibroSueldosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosSumarizadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoPorConceptoMensualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibroDeSueldosMensualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MensualesTotalesGeneralesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosExportarExcelSumarizadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosMovimientosLegajosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosLiquidacionesLegajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosLegajosListadoConceptosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecibosSumarizadosPorLegajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirReportesDelUsuarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiseñarReportesDelUsuarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComparaciónDePeríodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosF931v42ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosF931Docenesv42ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosMovimientosSICOREToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosDDJJ_UOCRAToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosDDJJFaecysToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosDDJJ_CECEToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosRegimenLibroSueldosDigitalV41ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosLibroSueldosDigitalDocentesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosExportarPadronRULToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosExportarInformeABLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosNumeracionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadLoguinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadAdministraciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificaciónDeNúmeroDeLegajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasMoverLiquidaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoverReciboToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.HerramientasMigrarFómulasDeFSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.GananciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasGananciasImportarTABLA_RG_5076_2022_11ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasGananciasImportarTABLA_RG_5076_2022_05ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasGananciasImportarTABLA_RG_5076_2022_01ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConceptosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasConceptosBuscarReemplazarFórmulasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasCambiarCódigoDeConeptoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaLicenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarActualizaciónDisponibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LiquidacionToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ArchivosConceptosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.LegajosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PeriodosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConceptosFijosToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConceptosVariablesToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.LiquidacionToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.NombreBaseDatosToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FechaToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.EmpresaToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UsuarioToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PeriodoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GrupoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ActualizacionToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.LiquidacionToolStrip.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivosToolStripMenuItem, Me.PersonalToolStripMenuItem, Me.MovimientosToolStripMenuItem, Me.ListadosMovimientosComparacionPeriodosToolStripMenuItem, Me.SeguridadToolStripMenuItem, Me.HerramientasToolStripMenuItem, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1218, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivosToolStripMenuItem
        '
        Me.ArchivosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AreasToolStripMenuItem, Me.ToolStripSeparator1, Me.ArchivosSituacionesRevistaToolStripMenuItem7, Me.ToolStripSeparator32, Me.ListasAcreditacionSueldosMacroToolStripMenuItem, Me.ToolStripSeparator49, Me.ArchivosGruposLiquidacionToolStripMenuItem6, Me.ToolStripSeparator20, Me.ConveniosToolStripMenuItem, Me.ToolStripSeparator37, Me.ToolStripMenuItem1, Me.ToolStripSeparator6, Me.ArchivosImputacionesContablesToolStripMenuItem6, Me.ToolStripSeparator4, Me.ArchivosParametrosToolStripMenuItem, Me.ToolStripSeparator5, Me.SalirToolStripMenuItem})
        Me.ArchivosToolStripMenuItem.Name = "ArchivosToolStripMenuItem"
        Me.ArchivosToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ArchivosToolStripMenuItem.Text = "&Archivos"
        '
        'AreasToolStripMenuItem
        '
        Me.AreasToolStripMenuItem.Name = "AreasToolStripMenuItem"
        Me.AreasToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.AreasToolStripMenuItem.Text = "&Areas"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(246, 6)
        '
        'ArchivosSituacionesRevistaToolStripMenuItem7
        '
        Me.ArchivosSituacionesRevistaToolStripMenuItem7.Name = "ArchivosSituacionesRevistaToolStripMenuItem7"
        Me.ArchivosSituacionesRevistaToolStripMenuItem7.Size = New System.Drawing.Size(249, 22)
        Me.ArchivosSituacionesRevistaToolStripMenuItem7.Text = "Situaciones de Revista"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(246, 6)
        '
        'ListasAcreditacionSueldosMacroToolStripMenuItem
        '
        Me.ListasAcreditacionSueldosMacroToolStripMenuItem.Name = "ListasAcreditacionSueldosMacroToolStripMenuItem"
        Me.ListasAcreditacionSueldosMacroToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ListasAcreditacionSueldosMacroToolStripMenuItem.Text = "&Listas de Acreditacion de Sueldos"
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        Me.ToolStripSeparator49.Size = New System.Drawing.Size(246, 6)
        '
        'ArchivosGruposLiquidacionToolStripMenuItem6
        '
        Me.ArchivosGruposLiquidacionToolStripMenuItem6.Name = "ArchivosGruposLiquidacionToolStripMenuItem6"
        Me.ArchivosGruposLiquidacionToolStripMenuItem6.Size = New System.Drawing.Size(249, 22)
        Me.ArchivosGruposLiquidacionToolStripMenuItem6.Text = "&Grupos de liquidación"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(246, 6)
        '
        'ConveniosToolStripMenuItem
        '
        Me.ConveniosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ConceptosToolStripMenuItem, Me.TiposLiquidacionToolStripMenuItem6, Me.ConveniosToolStripMenuItem1, Me.FórmulasToolStripMenuItem})
        Me.ConveniosToolStripMenuItem.Name = "ConveniosToolStripMenuItem"
        Me.ConveniosToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ConveniosToolStripMenuItem.Text = "Co&nvenios"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(185, 22)
        Me.ToolStripMenuItem5.Text = "&Categorias"
        '
        'ConceptosToolStripMenuItem
        '
        Me.ConceptosToolStripMenuItem.Name = "ConceptosToolStripMenuItem"
        Me.ConceptosToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ConceptosToolStripMenuItem.Text = "&Conceptos"
        '
        'TiposLiquidacionToolStripMenuItem6
        '
        Me.TiposLiquidacionToolStripMenuItem6.Name = "TiposLiquidacionToolStripMenuItem6"
        Me.TiposLiquidacionToolStripMenuItem6.Size = New System.Drawing.Size(185, 22)
        Me.TiposLiquidacionToolStripMenuItem6.Text = "&Tipos de liquidación"
        '
        'ConveniosToolStripMenuItem1
        '
        Me.ConveniosToolStripMenuItem1.Name = "ConveniosToolStripMenuItem1"
        Me.ConveniosToolStripMenuItem1.Size = New System.Drawing.Size(185, 22)
        Me.ConveniosToolStripMenuItem1.Text = "&Convenios"
        '
        'FórmulasToolStripMenuItem
        '
        Me.FórmulasToolStripMenuItem.Name = "FórmulasToolStripMenuItem"
        Me.FórmulasToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.FórmulasToolStripMenuItem.Text = "Funciones de cálculo"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(246, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivosGananciasTramosDeImposiciónToolStripMenuItem, Me.ArchivosGananciasDeduccionesPersonalesToolStripMenuItem, Me.ArchivosGananciasDeduccionesPersonalesTopesToolStripMenuItem, Me.ArchivosGananciasDeduccionesAnualesTopesToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(249, 22)
        Me.ToolStripMenuItem1.Text = "Ganancias"
        '
        'ArchivosGananciasTramosDeImposiciónToolStripMenuItem
        '
        Me.ArchivosGananciasTramosDeImposiciónToolStripMenuItem.Name = "ArchivosGananciasTramosDeImposiciónToolStripMenuItem"
        Me.ArchivosGananciasTramosDeImposiciónToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ArchivosGananciasTramosDeImposiciónToolStripMenuItem.Text = "&Tramos de Imposición"
        '
        'ArchivosGananciasDeduccionesPersonalesToolStripMenuItem
        '
        Me.ArchivosGananciasDeduccionesPersonalesToolStripMenuItem.Name = "ArchivosGananciasDeduccionesPersonalesToolStripMenuItem"
        Me.ArchivosGananciasDeduccionesPersonalesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ArchivosGananciasDeduccionesPersonalesToolStripMenuItem.Text = "&Deducciones personales"
        '
        'ArchivosGananciasDeduccionesPersonalesTopesToolStripMenuItem
        '
        Me.ArchivosGananciasDeduccionesPersonalesTopesToolStripMenuItem.Name = "ArchivosGananciasDeduccionesPersonalesTopesToolStripMenuItem"
        Me.ArchivosGananciasDeduccionesPersonalesTopesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ArchivosGananciasDeduccionesPersonalesTopesToolStripMenuItem.Text = "&Deducciones generales topes"
        '
        'ArchivosGananciasDeduccionesAnualesTopesToolStripMenuItem
        '
        Me.ArchivosGananciasDeduccionesAnualesTopesToolStripMenuItem.Name = "ArchivosGananciasDeduccionesAnualesTopesToolStripMenuItem"
        Me.ArchivosGananciasDeduccionesAnualesTopesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ArchivosGananciasDeduccionesAnualesTopesToolStripMenuItem.Text = "Deducciones anuales topes"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(246, 6)
        '
        'ArchivosImputacionesContablesToolStripMenuItem6
        '
        Me.ArchivosImputacionesContablesToolStripMenuItem6.Name = "ArchivosImputacionesContablesToolStripMenuItem6"
        Me.ArchivosImputacionesContablesToolStripMenuItem6.Size = New System.Drawing.Size(249, 22)
        Me.ArchivosImputacionesContablesToolStripMenuItem6.Text = "&Imputaciones contables"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(246, 6)
        '
        'ArchivosParametrosToolStripMenuItem
        '
        Me.ArchivosParametrosToolStripMenuItem.Name = "ArchivosParametrosToolStripMenuItem"
        Me.ArchivosParametrosToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ArchivosParametrosToolStripMenuItem.Text = "Parámetros"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(246, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Image = My.Resources.Resources.shell32_28
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'PersonalToolStripMenuItem
        '
        Me.PersonalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PersonalLegajosToolStripMenuItem, Me.ConceptosFijosToolStripMenuItem, Me.ToolStripSeparator26, Me.ConceptosFijosPorConceptoToolStripMenuItem})
        Me.PersonalToolStripMenuItem.Name = "PersonalToolStripMenuItem"
        Me.PersonalToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.PersonalToolStripMenuItem.Text = "&Personal"
        '
        'PersonalLegajosToolStripMenuItem
        '
        Me.PersonalLegajosToolStripMenuItem.Image = My.Resources.Resources.businessmen
        Me.PersonalLegajosToolStripMenuItem.Name = "PersonalLegajosToolStripMenuItem"
        Me.PersonalLegajosToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PersonalLegajosToolStripMenuItem.Text = "&Legajos"
        '
        'ConceptosFijosToolStripMenuItem
        '
        Me.ConceptosFijosToolStripMenuItem.Image = My.Resources.Resources.paperclip
        Me.ConceptosFijosToolStripMenuItem.Name = "ConceptosFijosToolStripMenuItem"
        Me.ConceptosFijosToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ConceptosFijosToolStripMenuItem.Text = "&Conceptos fijos"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(227, 6)
        '
        'ConceptosFijosPorConceptoToolStripMenuItem
        '
        Me.ConceptosFijosPorConceptoToolStripMenuItem.Name = "ConceptosFijosPorConceptoToolStripMenuItem"
        Me.ConceptosFijosPorConceptoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ConceptosFijosPorConceptoToolStripMenuItem.Text = "&Conceptos fijos por concepto"
        '
        'MovimientosToolStripMenuItem
        '
        Me.MovimientosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MovimientosPeriodosToolStripMenuItem, Me.ToolStripSeparator14, Me.MovimientosLiquidacionToolStripMenuItem, Me.ToolStripSeparator23, Me.ConceptosVariablesdeLiquidacionToolStripMenuItem, Me.ToolStripSeparator21, Me.MovimientosConceptosVariablesLiquidacionToolStripMenuItem, Me.ToolStripSeparator16, Me.DiasDelMesTrabajadosToolStripMenuItem2, Me.ToolStripSeparator11, Me.F572CargaDeFormulariosToolStripMenuItem, Me.ToolStripSeparator18, Me.MovimientosF1357AToolStripMenuItem10, Me.MovimientosF1357FToolStripMenuItem10, Me.ToolStripSeparator17, Me.MovimientosListasPagoToolStripMenuItem, Me.MovimientosListasPagoTooNuevaBancalStripMenuItem})
        Me.MovimientosToolStripMenuItem.Name = "MovimientosToolStripMenuItem"
        Me.MovimientosToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.MovimientosToolStripMenuItem.Text = "&Movimientos"
        '
        'MovimientosPeriodosToolStripMenuItem
        '
        Me.MovimientosPeriodosToolStripMenuItem.Name = "MovimientosPeriodosToolStripMenuItem"
        Me.MovimientosPeriodosToolStripMenuItem.Size = New System.Drawing.Size(406, 22)
        Me.MovimientosPeriodosToolStripMenuItem.Text = "&Periodos"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(403, 6)
        '
        'MovimientosLiquidacionToolStripMenuItem
        '
        Me.MovimientosLiquidacionToolStripMenuItem.Name = "MovimientosLiquidacionToolStripMenuItem"
        Me.MovimientosLiquidacionToolStripMenuItem.Size = New System.Drawing.Size(406, 22)
        Me.MovimientosLiquidacionToolStripMenuItem.Text = "&Liquidación"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(403, 6)
        '
        'ConceptosVariablesdeLiquidacionToolStripMenuItem
        '
        Me.ConceptosVariablesdeLiquidacionToolStripMenuItem.Name = "ConceptosVariablesdeLiquidacionToolStripMenuItem"
        Me.ConceptosVariablesdeLiquidacionToolStripMenuItem.Size = New System.Drawing.Size(406, 22)
        Me.ConceptosVariablesdeLiquidacionToolStripMenuItem.Text = "&Conceptos variable"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(403, 6)
        '
        'MovimientosConceptosVariablesLiquidacionToolStripMenuItem
        '
        Me.MovimientosConceptosVariablesLiquidacionToolStripMenuItem.Name = "MovimientosConceptosVariablesLiquidacionToolStripMenuItem"
        Me.MovimientosConceptosVariablesLiquidacionToolStripMenuItem.Size = New System.Drawing.Size(406, 22)
        Me.MovimientosConceptosVariablesLiquidacionToolStripMenuItem.Text = "Conceptos variables por período"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(403, 6)
        '
        'DiasDelMesTrabajadosToolStripMenuItem2
        '
        Me.DiasDelMesTrabajadosToolStripMenuItem2.Name = "DiasDelMesTrabajadosToolStripMenuItem2"
        Me.DiasDelMesTrabajadosToolStripMenuItem2.Size = New System.Drawing.Size(406, 22)
        Me.DiasDelMesTrabajadosToolStripMenuItem2.Text = "Días del mes trabajados"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(403, 6)
        '
        'F572CargaDeFormulariosToolStripMenuItem
        '
        Me.F572CargaDeFormulariosToolStripMenuItem.Name = "F572CargaDeFormulariosToolStripMenuItem"
        Me.F572CargaDeFormulariosToolStripMenuItem.Size = New System.Drawing.Size(406, 22)
        Me.F572CargaDeFormulariosToolStripMenuItem.Text = "Ganancias - F.572 - Carga de Formularios"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(403, 6)
        '
        'MovimientosF1357AToolStripMenuItem10
        '
        Me.MovimientosF1357AToolStripMenuItem10.Name = "MovimientosF1357AToolStripMenuItem10"
        Me.MovimientosF1357AToolStripMenuItem10.Size = New System.Drawing.Size(406, 22)
        Me.MovimientosF1357AToolStripMenuItem10.Text = "Liquidación de ganancias anuales - F 1357 2021"
        '
        'MovimientosF1357FToolStripMenuItem10
        '
        Me.MovimientosF1357FToolStripMenuItem10.Name = "MovimientosF1357FToolStripMenuItem10"
        Me.MovimientosF1357FToolStripMenuItem10.Size = New System.Drawing.Size(406, 22)
        Me.MovimientosF1357FToolStripMenuItem10.Text = "Liquidación de ganancias finales y/o informativas - F 1357 2021"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(403, 6)
        '
        'MovimientosListasPagoToolStripMenuItem
        '
        Me.MovimientosListasPagoToolStripMenuItem.Name = "MovimientosListasPagoToolStripMenuItem"
        Me.MovimientosListasPagoToolStripMenuItem.Size = New System.Drawing.Size(406, 22)
        Me.MovimientosListasPagoToolStripMenuItem.Text = "Listas de pago y acreditación MacroSueldo"
        '
        'MovimientosListasPagoTooNuevaBancalStripMenuItem
        '
        Me.MovimientosListasPagoTooNuevaBancalStripMenuItem.Name = "MovimientosListasPagoTooNuevaBancalStripMenuItem"
        Me.MovimientosListasPagoTooNuevaBancalStripMenuItem.Size = New System.Drawing.Size(406, 22)
        Me.MovimientosListasPagoTooNuevaBancalStripMenuItem.Text = "Lista de pago y acreditación Nueva Banca Internet Macro S.A."
        '
        'ListadosMovimientosComparacionPeriodosToolStripMenuItem
        '
        Me.ListadosMovimientosComparacionPeriodosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadosArchivosPersonalToolStripMenuItem5, Me.ToolStripMenuItem3, Me.ToolStripSeparator15, Me.ListadosMovimientosRecibosToolStripMenuItem6, Me.ListadosTotalesGeneralesToolStripMenuItem6, Me.ListadosMovimientosPadronLiquidacionToolStripMenuItem6, Me.ListadosMovimientosLibroSueldosToolStripMenuItem6, Me.LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem6, Me.ListadosMovimientosExportarExcelToolStripMenuItem6, Me.ToolStripSeparator24, Me.ToolStripMenuItem4, Me.ListadosMovimientosSumarizadosToolStripMenuItem, Me.ToolStripSeparator33, Me.ListadosMovimientosLegajosToolStripMenuItem, Me.ToolStripSeparator22, Me.ToolStripSeparator25, Me.ToolStripSeparator27, Me.ComparaciónDePeríodosToolStripMenuItem, Me.ToolStripSeparator19, Me.ListadosF931v42ToolStripMenuItem2, Me.ListadosF931Docenesv42ToolStripMenuItem2, Me.ToolStripSeparator28, Me.ListadosMovimientosSICOREToolStripMenuItem, Me.ListadosMovimientosDDJJ_UOCRAToolStripMenuItem2, Me.ListadosMovimientosDDJJFaecysToolStripMenuItem2, Me.ListadosDDJJ_CECEToolStripMenuItem2, Me.ToolStripSeparator2, Me.ListadosRegimenLibroSueldosDigitalV41ToolStripMenuItem2, Me.ListadosMovimientosLibroSueldosDigitalDocentesToolStripMenuItem2, Me.ToolStripSeparator7, Me.ListadosExportarPadronRULToolStripMenuItem, Me.ListadosExportarInformeABLToolStripMenuItem, Me.ToolStripSeparator12, Me.ListadosNumeracionToolStripMenuItem})
        Me.ListadosMovimientosComparacionPeriodosToolStripMenuItem.Name = "ListadosMovimientosComparacionPeriodosToolStripMenuItem"
        Me.ListadosMovimientosComparacionPeriodosToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.ListadosMovimientosComparacionPeriodosToolStripMenuItem.Text = "&Listados"
        '
        'ListadosArchivosPersonalToolStripMenuItem5
        '
        Me.ListadosArchivosPersonalToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadosPersonalPadronToolStripMenuItem, Me.FamiliaresToolStripMenuItem})
        Me.ListadosArchivosPersonalToolStripMenuItem5.Name = "ListadosArchivosPersonalToolStripMenuItem5"
        Me.ListadosArchivosPersonalToolStripMenuItem5.Size = New System.Drawing.Size(348, 22)
        Me.ListadosArchivosPersonalToolStripMenuItem5.Text = "&Personal"
        '
        'ListadosPersonalPadronToolStripMenuItem
        '
        Me.ListadosPersonalPadronToolStripMenuItem.Name = "ListadosPersonalPadronToolStripMenuItem"
        Me.ListadosPersonalPadronToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.ListadosPersonalPadronToolStripMenuItem.Text = "&Personal"
        '
        'FamiliaresToolStripMenuItem
        '
        Me.FamiliaresToolStripMenuItem.Name = "FamiliaresToolStripMenuItem"
        Me.FamiliaresToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.FamiliaresToolStripMenuItem.Text = "&Familiares"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadosAreasToolStripMenuItem1, Me.CategoríasToolStripMenuItem1, Me.ConveniuosToolStripMenuItem, Me.ListadosArchivosConceptosToolStripMenuItem, Me.ListadosArchivosListasAcreditacionToolStripMenuItem, Me.ListadosGruposDeLegajosToolStripMenuItem})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(348, 22)
        Me.ToolStripMenuItem3.Text = "&Archivos"
        '
        'ListadosAreasToolStripMenuItem1
        '
        Me.ListadosAreasToolStripMenuItem1.Name = "ListadosAreasToolStripMenuItem1"
        Me.ListadosAreasToolStripMenuItem1.Size = New System.Drawing.Size(189, 22)
        Me.ListadosAreasToolStripMenuItem1.Text = "&Areas"
        '
        'CategoríasToolStripMenuItem1
        '
        Me.CategoríasToolStripMenuItem1.Name = "CategoríasToolStripMenuItem1"
        Me.CategoríasToolStripMenuItem1.Size = New System.Drawing.Size(189, 22)
        Me.CategoríasToolStripMenuItem1.Text = "&Categorías"
        '
        'ConveniuosToolStripMenuItem
        '
        Me.ConveniuosToolStripMenuItem.Name = "ConveniuosToolStripMenuItem"
        Me.ConveniuosToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ConveniuosToolStripMenuItem.Text = "&Convenios"
        '
        'ListadosArchivosConceptosToolStripMenuItem
        '
        Me.ListadosArchivosConceptosToolStripMenuItem.Name = "ListadosArchivosConceptosToolStripMenuItem"
        Me.ListadosArchivosConceptosToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ListadosArchivosConceptosToolStripMenuItem.Text = "&Conceptos"
        '
        'ListadosArchivosListasAcreditacionToolStripMenuItem
        '
        Me.ListadosArchivosListasAcreditacionToolStripMenuItem.Name = "ListadosArchivosListasAcreditacionToolStripMenuItem"
        Me.ListadosArchivosListasAcreditacionToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ListadosArchivosListasAcreditacionToolStripMenuItem.Text = "Listas de Acreditación"
        '
        'ListadosGruposDeLegajosToolStripMenuItem
        '
        Me.ListadosGruposDeLegajosToolStripMenuItem.Name = "ListadosGruposDeLegajosToolStripMenuItem"
        Me.ListadosGruposDeLegajosToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ListadosGruposDeLegajosToolStripMenuItem.Text = "&Grupos de legajos"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(345, 6)
        '
        'ListadosMovimientosRecibosToolStripMenuItem6
        '
        Me.ListadosMovimientosRecibosToolStripMenuItem6.Name = "ListadosMovimientosRecibosToolStripMenuItem6"
        Me.ListadosMovimientosRecibosToolStripMenuItem6.Size = New System.Drawing.Size(348, 22)
        Me.ListadosMovimientosRecibosToolStripMenuItem6.Text = "&Recibos"
        '
        'ListadosTotalesGeneralesToolStripMenuItem6
        '
        Me.ListadosTotalesGeneralesToolStripMenuItem6.Name = "ListadosTotalesGeneralesToolStripMenuItem6"
        Me.ListadosTotalesGeneralesToolStripMenuItem6.Size = New System.Drawing.Size(348, 22)
        Me.ListadosTotalesGeneralesToolStripMenuItem6.Text = "&Totales generales"
        '
        'ListadosMovimientosPadronLiquidacionToolStripMenuItem6
        '
        Me.ListadosMovimientosPadronLiquidacionToolStripMenuItem6.Name = "ListadosMovimientosPadronLiquidacionToolStripMenuItem6"
        Me.ListadosMovimientosPadronLiquidacionToolStripMenuItem6.Size = New System.Drawing.Size(348, 22)
        Me.ListadosMovimientosPadronLiquidacionToolStripMenuItem6.Text = "&Padrón de liquidación"
        '
        'ListadosMovimientosLibroSueldosToolStripMenuItem6
        '
        Me.ListadosMovimientosLibroSueldosToolStripMenuItem6.Name = "ListadosMovimientosLibroSueldosToolStripMenuItem6"
        Me.ListadosMovimientosLibroSueldosToolStripMenuItem6.Size = New System.Drawing.Size(348, 22)
        Me.ListadosMovimientosLibroSueldosToolStripMenuItem6.Text = "Libro de sueldos"
        '
        'LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem6
        '
        Me.LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem6.Name = "LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem6"
        Me.LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem6.Size = New System.Drawing.Size(348, 22)
        Me.LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem6.Text = "&Liquidación de Haberes"
        '
        'ListadosMovimientosExportarExcelToolStripMenuItem6
        '
        Me.ListadosMovimientosExportarExcelToolStripMenuItem6.Name = "ListadosMovimientosExportarExcelToolStripMenuItem6"
        Me.ListadosMovimientosExportarExcelToolStripMenuItem6.Size = New System.Drawing.Size(348, 22)
        Me.ListadosMovimientosExportarExcelToolStripMenuItem6.Text = "&Exportar a Microsoft Excel"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(345, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadosMovimientosMensualesConceptosToolStripMenuItem, Me.ListadosMovimientosMensualesLibroSueldosToolStripMenuItem, Me.ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(348, 22)
        Me.ToolStripMenuItem4.Text = "Listados por &mes"
        '
        'ListadosMovimientosMensualesConceptosToolStripMenuItem
        '
        Me.ListadosMovimientosMensualesConceptosToolStripMenuItem.Name = "ListadosMovimientosMensualesConceptosToolStripMenuItem"
        Me.ListadosMovimientosMensualesConceptosToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ListadosMovimientosMensualesConceptosToolStripMenuItem.Text = "Listado por concepto"
        '
        'ListadosMovimientosMensualesLibroSueldosToolStripMenuItem
        '
        Me.ListadosMovimientosMensualesLibroSueldosToolStripMenuItem.Name = "ListadosMovimientosMensualesLibroSueldosToolStripMenuItem"
        Me.ListadosMovimientosMensualesLibroSueldosToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ListadosMovimientosMensualesLibroSueldosToolStripMenuItem.Text = "Libro de sueldos"
        '
        'ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8
        '
        Me.ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8.Name = "ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8"
        Me.ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8.Size = New System.Drawing.Size(186, 22)
        Me.ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8.Text = "&Totales generales"
        '
        'ListadosMovimientosSumarizadosToolStripMenuItem
        '
        Me.ListadosMovimientosSumarizadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadoPorConceptoMensualToolStripMenuItem, Me.LibroDeSueldosMensualToolStripMenuItem, Me.MensualesTotalesGeneralesToolStripMenuItem, Me.ToolStripSeparator30, Me.ListadosExportarExcelSumarizadoToolStripMenuItem})
        Me.ListadosMovimientosSumarizadosToolStripMenuItem.Name = "ListadosMovimientosSumarizadosToolStripMenuItem"
        Me.ListadosMovimientosSumarizadosToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.ListadosMovimientosSumarizadosToolStripMenuItem.Text = "Listados por &períodos"
        '
        'ListadoPorConceptoMensualToolStripMenuItem
        '
        Me.ListadoPorConceptoMensualToolStripMenuItem.Name = "ListadoPorConceptoMensualToolStripMenuItem"
        Me.ListadoPorConceptoMensualToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.ListadoPorConceptoMensualToolStripMenuItem.Text = "&Listado por concepto"
        '
        'LibroDeSueldosMensualToolStripMenuItem
        '
        Me.LibroDeSueldosMensualToolStripMenuItem.Name = "LibroDeSueldosMensualToolStripMenuItem"
        Me.LibroDeSueldosMensualToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.LibroDeSueldosMensualToolStripMenuItem.Text = "&Libro de sueldos"
        '
        'MensualesTotalesGeneralesToolStripMenuItem
        '
        Me.MensualesTotalesGeneralesToolStripMenuItem.Name = "MensualesTotalesGeneralesToolStripMenuItem"
        Me.MensualesTotalesGeneralesToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.MensualesTotalesGeneralesToolStripMenuItem.Text = "&Totales generales"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(208, 6)
        '
        'ListadosExportarExcelSumarizadoToolStripMenuItem
        '
        Me.ListadosExportarExcelSumarizadoToolStripMenuItem.Name = "ListadosExportarExcelSumarizadoToolStripMenuItem"
        Me.ListadosExportarExcelSumarizadoToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.ListadosExportarExcelSumarizadoToolStripMenuItem.Text = "&Exportar a Microsoft Excel"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(345, 6)
        '
        'ListadosMovimientosLegajosToolStripMenuItem
        '
        Me.ListadosMovimientosLegajosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadosMovimientosLiquidacionesLegajoToolStripMenuItem, Me.ListadosMovimientosLegajosListadoConceptosToolStripMenuItem, Me.RecibosSumarizadosPorLegajoToolStripMenuItem})
        Me.ListadosMovimientosLegajosToolStripMenuItem.Name = "ListadosMovimientosLegajosToolStripMenuItem"
        Me.ListadosMovimientosLegajosToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.ListadosMovimientosLegajosToolStripMenuItem.Text = "Listados por &Legajo"
        '
        'ListadosMovimientosLiquidacionesLegajoToolStripMenuItem
        '
        Me.ListadosMovimientosLiquidacionesLegajoToolStripMenuItem.Name = "ListadosMovimientosLiquidacionesLegajoToolStripMenuItem"
        Me.ListadosMovimientosLiquidacionesLegajoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ListadosMovimientosLiquidacionesLegajoToolStripMenuItem.Text = "&Liquidaciones"
        '
        'ListadosMovimientosLegajosListadoConceptosToolStripMenuItem
        '
        Me.ListadosMovimientosLegajosListadoConceptosToolStripMenuItem.Name = "ListadosMovimientosLegajosListadoConceptosToolStripMenuItem"
        Me.ListadosMovimientosLegajosListadoConceptosToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ListadosMovimientosLegajosListadoConceptosToolStripMenuItem.Text = "Listado por concepto"
        '
        'RecibosSumarizadosPorLegajoToolStripMenuItem
        '
        Me.RecibosSumarizadosPorLegajoToolStripMenuItem.Name = "RecibosSumarizadosPorLegajoToolStripMenuItem"
        Me.RecibosSumarizadosPorLegajoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.RecibosSumarizadosPorLegajoToolStripMenuItem.Text = "Liquidación acumulada"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(345, 6)
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirReportesDelUsuarioToolStripMenuItem, Me.DiseñarReportesDelUsuarioToolStripMenuItem})
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(348, 22)
        Me.ToolStripSeparator25.Text = "&Reportes del usuario"
        '
        'ImprimirReportesDelUsuarioToolStripMenuItem
        '
        Me.ImprimirReportesDelUsuarioToolStripMenuItem.Name = "ImprimirReportesDelUsuarioToolStripMenuItem"
        Me.ImprimirReportesDelUsuarioToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ImprimirReportesDelUsuarioToolStripMenuItem.Text = "Imprimir reportes del usuario"
        '
        'DiseñarReportesDelUsuarioToolStripMenuItem
        '
        Me.DiseñarReportesDelUsuarioToolStripMenuItem.Name = "DiseñarReportesDelUsuarioToolStripMenuItem"
        Me.DiseñarReportesDelUsuarioToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.DiseñarReportesDelUsuarioToolStripMenuItem.Text = "Diseñar reportes del usuario"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(345, 6)
        '
        'ComparaciónDePeríodosToolStripMenuItem
        '
        Me.ComparaciónDePeríodosToolStripMenuItem.Name = "ComparaciónDePeríodosToolStripMenuItem"
        Me.ComparaciónDePeríodosToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.ComparaciónDePeríodosToolStripMenuItem.Text = "Comparación de períodos"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(345, 6)
        '
        'ListadosF931v42ToolStripMenuItem2
        '
        Me.ListadosF931v42ToolStripMenuItem2.Name = "ListadosF931v42ToolStripMenuItem2"
        Me.ListadosF931v42ToolStripMenuItem2.Size = New System.Drawing.Size(348, 22)
        Me.ListadosF931v42ToolStripMenuItem2.Text = "DDJJ - F931 v.42"
        '
        'ListadosF931Docenesv42ToolStripMenuItem2
        '
        Me.ListadosF931Docenesv42ToolStripMenuItem2.Name = "ListadosF931Docenesv42ToolStripMenuItem2"
        Me.ListadosF931Docenesv42ToolStripMenuItem2.Size = New System.Drawing.Size(348, 22)
        Me.ListadosF931Docenesv42ToolStripMenuItem2.Text = "DDJJ - F931 v.42 - Docentes"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(345, 6)
        '
        'ListadosMovimientosSICOREToolStripMenuItem
        '
        Me.ListadosMovimientosSICOREToolStripMenuItem.Name = "ListadosMovimientosSICOREToolStripMenuItem"
        Me.ListadosMovimientosSICOREToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.ListadosMovimientosSICOREToolStripMenuItem.Text = "DDJJ - SICORE"
        '
        'ListadosMovimientosDDJJ_UOCRAToolStripMenuItem2
        '
        Me.ListadosMovimientosDDJJ_UOCRAToolStripMenuItem2.Name = "ListadosMovimientosDDJJ_UOCRAToolStripMenuItem2"
        Me.ListadosMovimientosDDJJ_UOCRAToolStripMenuItem2.Size = New System.Drawing.Size(348, 22)
        Me.ListadosMovimientosDDJJ_UOCRAToolStripMenuItem2.Text = "DDJJ - UOCRA"
        '
        'ListadosMovimientosDDJJFaecysToolStripMenuItem2
        '
        Me.ListadosMovimientosDDJJFaecysToolStripMenuItem2.Name = "ListadosMovimientosDDJJFaecysToolStripMenuItem2"
        Me.ListadosMovimientosDDJJFaecysToolStripMenuItem2.Size = New System.Drawing.Size(348, 22)
        Me.ListadosMovimientosDDJJFaecysToolStripMenuItem2.Text = "DDJJ - FACECYS"
        '
        'ListadosDDJJ_CECEToolStripMenuItem2
        '
        Me.ListadosDDJJ_CECEToolStripMenuItem2.Name = "ListadosDDJJ_CECEToolStripMenuItem2"
        Me.ListadosDDJJ_CECEToolStripMenuItem2.Size = New System.Drawing.Size(348, 22)
        Me.ListadosDDJJ_CECEToolStripMenuItem2.Text = "DDJJ - CECE"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(345, 6)
        '
        'ListadosRegimenLibroSueldosDigitalV41ToolStripMenuItem2
        '
        Me.ListadosRegimenLibroSueldosDigitalV41ToolStripMenuItem2.Name = "ListadosRegimenLibroSueldosDigitalV41ToolStripMenuItem2"
        Me.ListadosRegimenLibroSueldosDigitalV41ToolStripMenuItem2.Size = New System.Drawing.Size(348, 22)
        Me.ListadosRegimenLibroSueldosDigitalV41ToolStripMenuItem2.Text = "Régimen de Libro de Sueldos Digital v.41"
        '
        'ListadosMovimientosLibroSueldosDigitalDocentesToolStripMenuItem2
        '
        Me.ListadosMovimientosLibroSueldosDigitalDocentesToolStripMenuItem2.Name = "ListadosMovimientosLibroSueldosDigitalDocentesToolStripMenuItem2"
        Me.ListadosMovimientosLibroSueldosDigitalDocentesToolStripMenuItem2.Size = New System.Drawing.Size(348, 22)
        Me.ListadosMovimientosLibroSueldosDigitalDocentesToolStripMenuItem2.Text = "Régimen de Libro de Sueldos Digital v.41 - Docentes"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(345, 6)
        '
        'ListadosExportarPadronRULToolStripMenuItem
        '
        Me.ListadosExportarPadronRULToolStripMenuItem.Name = "ListadosExportarPadronRULToolStripMenuItem"
        Me.ListadosExportarPadronRULToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.ListadosExportarPadronRULToolStripMenuItem.Text = "Exportar padron RUL"
        '
        'ListadosExportarInformeABLToolStripMenuItem
        '
        Me.ListadosExportarInformeABLToolStripMenuItem.Name = "ListadosExportarInformeABLToolStripMenuItem"
        Me.ListadosExportarInformeABLToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.ListadosExportarInformeABLToolStripMenuItem.Text = "Exportar informe de ABL"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(345, 6)
        '
        'ListadosNumeracionToolStripMenuItem
        '
        Me.ListadosNumeracionToolStripMenuItem.Name = "ListadosNumeracionToolStripMenuItem"
        Me.ListadosNumeracionToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.ListadosNumeracionToolStripMenuItem.Text = "&Numeración de hojas"
        '
        'SeguridadToolStripMenuItem
        '
        Me.SeguridadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeguridadLoguinToolStripMenuItem, Me.SeguridadAdministraciónToolStripMenuItem})
        Me.SeguridadToolStripMenuItem.Name = "SeguridadToolStripMenuItem"
        Me.SeguridadToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.SeguridadToolStripMenuItem.Text = "Seguridad"
        '
        'SeguridadLoguinToolStripMenuItem
        '
        Me.SeguridadLoguinToolStripMenuItem.Name = "SeguridadLoguinToolStripMenuItem"
        Me.SeguridadLoguinToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SeguridadLoguinToolStripMenuItem.Text = "Login"
        '
        'SeguridadAdministraciónToolStripMenuItem
        '
        Me.SeguridadAdministraciónToolStripMenuItem.Name = "SeguridadAdministraciónToolStripMenuItem"
        Me.SeguridadAdministraciónToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SeguridadAdministraciónToolStripMenuItem.Text = "&Administración"
        '
        'HerramientasToolStripMenuItem
        '
        Me.HerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModificaciónDeNúmeroDeLegajoToolStripMenuItem, Me.HerramientasMoverLiquidaciónToolStripMenuItem, Me.MoverReciboToolStripMenuItem9, Me.ToolStripSeparator41, Me.HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem, Me.HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem, Me.ToolStripSeparator3, Me.HerramientasMigrarFómulasDeFSToolStripMenuItem, Me.ToolStripSeparator29, Me.GananciasToolStripMenuItem, Me.ToolStripSeparator31, Me.ConceptosToolStripMenuItem1})
        Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
        Me.HerramientasToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.HerramientasToolStripMenuItem.Text = "&Herramientas"
        '
        'ModificaciónDeNúmeroDeLegajoToolStripMenuItem
        '
        Me.ModificaciónDeNúmeroDeLegajoToolStripMenuItem.Name = "ModificaciónDeNúmeroDeLegajoToolStripMenuItem"
        Me.ModificaciónDeNúmeroDeLegajoToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.ModificaciónDeNúmeroDeLegajoToolStripMenuItem.Text = "Modificación de Número de legajo"
        '
        'HerramientasMoverLiquidaciónToolStripMenuItem
        '
        Me.HerramientasMoverLiquidaciónToolStripMenuItem.Name = "HerramientasMoverLiquidaciónToolStripMenuItem"
        Me.HerramientasMoverLiquidaciónToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasMoverLiquidaciónToolStripMenuItem.Text = "&Mover liquidación - todos los recibos"
        '
        'MoverReciboToolStripMenuItem9
        '
        Me.MoverReciboToolStripMenuItem9.Name = "MoverReciboToolStripMenuItem9"
        Me.MoverReciboToolStripMenuItem9.Size = New System.Drawing.Size(429, 22)
        Me.MoverReciboToolStripMenuItem9.Text = "Mover liquidación - por recibo"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(426, 6)
        '
        'HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem
        '
        Me.HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Name = "HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem"
        Me.HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Text = "Establecer Remuneración 9 en conceptos no remunerativos"
        '
        'HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem
        '
        Me.HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Name = "HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem"
        Me.HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Text = "Revertir establecer Remuneración 9 en conceptos no remunerativos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(426, 6)
        '
        'HerramientasMigrarFómulasDeFSToolStripMenuItem
        '
        Me.HerramientasMigrarFómulasDeFSToolStripMenuItem.Name = "HerramientasMigrarFómulasDeFSToolStripMenuItem"
        Me.HerramientasMigrarFómulasDeFSToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasMigrarFómulasDeFSToolStripMenuItem.Text = "Migrar fómulas de FS"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(426, 6)
        '
        'GananciasToolStripMenuItem
        '
        Me.GananciasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HerramientasGananciasImportarTABLA_RG_5076_2022_11ToolStripMenuItem6, Me.HerramientasGananciasImportarTABLA_RG_5076_2022_05ToolStripMenuItem6, Me.HerramientasGananciasImportarTABLA_RG_5076_2022_01ToolStripMenuItem6})
        Me.GananciasToolStripMenuItem.Name = "GananciasToolStripMenuItem"
        Me.GananciasToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.GananciasToolStripMenuItem.Text = "Ganancias"
        '
        'HerramientasGananciasImportarTABLA_RG_5076_2022_11ToolStripMenuItem6
        '
        Me.HerramientasGananciasImportarTABLA_RG_5076_2022_11ToolStripMenuItem6.Name = "HerramientasGananciasImportarTABLA_RG_5076_2022_11ToolStripMenuItem6"
        Me.HerramientasGananciasImportarTABLA_RG_5076_2022_11ToolStripMenuItem6.Size = New System.Drawing.Size(275, 22)
        Me.HerramientasGananciasImportarTABLA_RG_5076_2022_11ToolStripMenuItem6.Text = "Importar TABLA_RG_5076_2022_11.xlsx"
        '
        'HerramientasGananciasImportarTABLA_RG_5076_2022_05ToolStripMenuItem6
        '
        Me.HerramientasGananciasImportarTABLA_RG_5076_2022_05ToolStripMenuItem6.Name = "HerramientasGananciasImportarTABLA_RG_5076_2022_05ToolStripMenuItem6"
        Me.HerramientasGananciasImportarTABLA_RG_5076_2022_05ToolStripMenuItem6.Size = New System.Drawing.Size(275, 22)
        Me.HerramientasGananciasImportarTABLA_RG_5076_2022_05ToolStripMenuItem6.Text = "Importar TABLA_RG_5076_2022_05.xlsx"
        '
        'HerramientasGananciasImportarTABLA_RG_5076_2022_01ToolStripMenuItem6
        '
        Me.HerramientasGananciasImportarTABLA_RG_5076_2022_01ToolStripMenuItem6.Name = "HerramientasGananciasImportarTABLA_RG_5076_2022_01ToolStripMenuItem6"
        Me.HerramientasGananciasImportarTABLA_RG_5076_2022_01ToolStripMenuItem6.Size = New System.Drawing.Size(275, 22)
        Me.HerramientasGananciasImportarTABLA_RG_5076_2022_01ToolStripMenuItem6.Text = "Importar TABLA_RG_5076_2022_01.xlsx"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(426, 6)
        '
        'ConceptosToolStripMenuItem1
        '
        Me.ConceptosToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HerramientasConceptosBuscarReemplazarFórmulasToolStripMenuItem, Me.HerramientasCambiarCódigoDeConeptoToolStripMenuItem})
        Me.ConceptosToolStripMenuItem1.Name = "ConceptosToolStripMenuItem1"
        Me.ConceptosToolStripMenuItem1.Size = New System.Drawing.Size(429, 22)
        Me.ConceptosToolStripMenuItem1.Text = "Conceptos"
        '
        'HerramientasConceptosBuscarReemplazarFórmulasToolStripMenuItem
        '
        Me.HerramientasConceptosBuscarReemplazarFórmulasToolStripMenuItem.Name = "HerramientasConceptosBuscarReemplazarFórmulasToolStripMenuItem"
        Me.HerramientasConceptosBuscarReemplazarFórmulasToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.HerramientasConceptosBuscarReemplazarFórmulasToolStripMenuItem.Text = "Buscar y reemplazar fórmulas"
        '
        'HerramientasCambiarCódigoDeConeptoToolStripMenuItem
        '
        Me.HerramientasCambiarCódigoDeConeptoToolStripMenuItem.Name = "HerramientasCambiarCódigoDeConeptoToolStripMenuItem"
        Me.HerramientasCambiarCódigoDeConeptoToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.HerramientasCambiarCódigoDeConeptoToolStripMenuItem.Text = "&Cambiar código de conepto"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AyudaLicenciaToolStripMenuItem, Me.MostrarActualizaciónDisponibleToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.AyudaToolStripMenuItem.Text = "&Ayuda"
        '
        'AyudaLicenciaToolStripMenuItem
        '
        Me.AyudaLicenciaToolStripMenuItem.Name = "AyudaLicenciaToolStripMenuItem"
        Me.AyudaLicenciaToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.AyudaLicenciaToolStripMenuItem.Text = "&Licencia"
        '
        'MostrarActualizaciónDisponibleToolStripMenuItem
        '
        Me.MostrarActualizaciónDisponibleToolStripMenuItem.Name = "MostrarActualizaciónDisponibleToolStripMenuItem"
        Me.MostrarActualizaciónDisponibleToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.MostrarActualizaciónDisponibleToolStripMenuItem.Text = "Mostrar actualización disponible"
        '
        'LiquidacionToolStrip
        '
        Me.LiquidacionToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivosConceptosToolStripButton, Me.ToolStripSeparator36, Me.LegajosToolStripButton, Me.ToolStripSeparator9, Me.PeriodosToolStripButton, Me.ToolStripSeparator10, Me.ConceptosFijosToolStripButton1, Me.ToolStripSeparator13, Me.ConceptosVariablesToolStripButton, Me.ToolStripSeparator8, Me.LiquidacionToolStripButton, Me.ToolStripSeparator34, Me.SalirToolStripButton1})
        Me.LiquidacionToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.LiquidacionToolStrip.Name = "LiquidacionToolStrip"
        Me.LiquidacionToolStrip.Size = New System.Drawing.Size(1218, 25)
        Me.LiquidacionToolStrip.TabIndex = 3
        Me.LiquidacionToolStrip.Text = "Liquidación"
        '
        'ArchivosConceptosToolStripButton
        '
        Me.ArchivosConceptosToolStripButton.Image = CType(resources.GetObject("ArchivosConceptosToolStripButton.Image"), System.Drawing.Image)
        Me.ArchivosConceptosToolStripButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ArchivosConceptosToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ArchivosConceptosToolStripButton.Name = "ArchivosConceptosToolStripButton"
        Me.ArchivosConceptosToolStripButton.Size = New System.Drawing.Size(84, 22)
        Me.ArchivosConceptosToolStripButton.Text = "Conceptos"
        Me.ArchivosConceptosToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(6, 25)
        '
        'LegajosToolStripButton
        '
        Me.LegajosToolStripButton.Image = CType(resources.GetObject("LegajosToolStripButton.Image"), System.Drawing.Image)
        Me.LegajosToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LegajosToolStripButton.Name = "LegajosToolStripButton"
        Me.LegajosToolStripButton.Size = New System.Drawing.Size(67, 22)
        Me.LegajosToolStripButton.Text = "Legajos"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'PeriodosToolStripButton
        '
        Me.PeriodosToolStripButton.Image = CType(resources.GetObject("PeriodosToolStripButton.Image"), System.Drawing.Image)
        Me.PeriodosToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PeriodosToolStripButton.Name = "PeriodosToolStripButton"
        Me.PeriodosToolStripButton.Size = New System.Drawing.Size(73, 22)
        Me.PeriodosToolStripButton.Text = "Períodos"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ConceptosFijosToolStripButton1
        '
        Me.ConceptosFijosToolStripButton1.Image = My.Resources.Resources.paperclip
        Me.ConceptosFijosToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConceptosFijosToolStripButton1.Name = "ConceptosFijosToolStripButton1"
        Me.ConceptosFijosToolStripButton1.Size = New System.Drawing.Size(109, 22)
        Me.ConceptosFijosToolStripButton1.Text = "Conceptos fijos"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'ConceptosVariablesToolStripButton
        '
        Me.ConceptosVariablesToolStripButton.Image = CType(resources.GetObject("ConceptosVariablesToolStripButton.Image"), System.Drawing.Image)
        Me.ConceptosVariablesToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConceptosVariablesToolStripButton.Name = "ConceptosVariablesToolStripButton"
        Me.ConceptosVariablesToolStripButton.Size = New System.Drawing.Size(133, 22)
        Me.ConceptosVariablesToolStripButton.Text = "Conceptos variables"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'LiquidacionToolStripButton
        '
        Me.LiquidacionToolStripButton.Image = CType(resources.GetObject("LiquidacionToolStripButton.Image"), System.Drawing.Image)
        Me.LiquidacionToolStripButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LiquidacionToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LiquidacionToolStripButton.Name = "LiquidacionToolStripButton"
        Me.LiquidacionToolStripButton.Size = New System.Drawing.Size(89, 22)
        Me.LiquidacionToolStripButton.Text = "&Liquidación"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton1
        '
        Me.SalirToolStripButton1.Image = My.Resources.Resources.shell32_28
        Me.SalirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton1.Name = "SalirToolStripButton1"
        Me.SalirToolStripButton1.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton1.Text = "&Salir"
        Me.SalirToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VERIFICAR_HARDKeyToolStripStatusLabel2, Me.NombreBaseDatosToolStripStatusLabel2, Me.FechaToolStripStatusLabel, Me.EmpresaToolStripStatusLabel, Me.UsuarioToolStripStatusLabel, Me.PeriodoToolStripStatusLabel, Me.GrupoToolStripStatusLabel, Me.ActualizacionToolStripStatusLabel2, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 537)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1218, 25)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip"
        '
        'VERIFICAR_HARDKeyToolStripStatusLabel2
        '
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2.Image = My.Resources.Resources.lock2
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2.Name = "VERIFICAR_HARDKeyToolStripStatusLabel2"
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2.Size = New System.Drawing.Size(16, 20)
        '
        'NombreBaseDatosToolStripStatusLabel2
        '
        Me.NombreBaseDatosToolStripStatusLabel2.BackColor = System.Drawing.Color.White
        Me.NombreBaseDatosToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.NombreBaseDatosToolStripStatusLabel2.Name = "NombreBaseDatosToolStripStatusLabel2"
        Me.NombreBaseDatosToolStripStatusLabel2.Size = New System.Drawing.Size(93, 20)
        Me.NombreBaseDatosToolStripStatusLabel2.Text = "BASE DE DATOS"
        Me.NombreBaseDatosToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FechaToolStripStatusLabel
        '
        Me.FechaToolStripStatusLabel.AutoSize = False
        Me.FechaToolStripStatusLabel.BackColor = System.Drawing.Color.White
        Me.FechaToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.FechaToolStripStatusLabel.Name = "FechaToolStripStatusLabel"
        Me.FechaToolStripStatusLabel.Size = New System.Drawing.Size(69, 20)
        Me.FechaToolStripStatusLabel.Text = "19/08/2011"
        Me.FechaToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EmpresaToolStripStatusLabel
        '
        Me.EmpresaToolStripStatusLabel.AutoSize = False
        Me.EmpresaToolStripStatusLabel.BackColor = System.Drawing.Color.White
        Me.EmpresaToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.EmpresaToolStripStatusLabel.Name = "EmpresaToolStripStatusLabel"
        Me.EmpresaToolStripStatusLabel.Size = New System.Drawing.Size(220, 20)
        Me.EmpresaToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UsuarioToolStripStatusLabel
        '
        Me.UsuarioToolStripStatusLabel.AutoSize = False
        Me.UsuarioToolStripStatusLabel.BackColor = System.Drawing.Color.White
        Me.UsuarioToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.UsuarioToolStripStatusLabel.Name = "UsuarioToolStripStatusLabel"
        Me.UsuarioToolStripStatusLabel.Size = New System.Drawing.Size(120, 20)
        Me.UsuarioToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PeriodoToolStripStatusLabel
        '
        Me.PeriodoToolStripStatusLabel.AutoSize = False
        Me.PeriodoToolStripStatusLabel.BackColor = System.Drawing.Color.White
        Me.PeriodoToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.PeriodoToolStripStatusLabel.Name = "PeriodoToolStripStatusLabel"
        Me.PeriodoToolStripStatusLabel.Size = New System.Drawing.Size(260, 20)
        Me.PeriodoToolStripStatusLabel.Text = "2012/01-1-ENERO 2012"
        Me.PeriodoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GrupoToolStripStatusLabel
        '
        Me.GrupoToolStripStatusLabel.AutoSize = False
        Me.GrupoToolStripStatusLabel.BackColor = System.Drawing.Color.White
        Me.GrupoToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.GrupoToolStripStatusLabel.Name = "GrupoToolStripStatusLabel"
        Me.GrupoToolStripStatusLabel.Size = New System.Drawing.Size(130, 20)
        Me.GrupoToolStripStatusLabel.Text = "ACTIVOS"
        Me.GrupoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ActualizacionToolStripStatusLabel2
        '
        Me.ActualizacionToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ActualizacionToolStripStatusLabel2.Image = My.Resources.Resources.Alert33
        Me.ActualizacionToolStripStatusLabel2.Name = "ActualizacionToolStripStatusLabel2"
        Me.ActualizacionToolStripStatusLabel2.Size = New System.Drawing.Size(156, 20)
        Me.ActualizacionToolStripStatusLabel2.Text = "Actualización disponible"
        Me.ActualizacionToolStripStatusLabel2.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(89, 20)
        Me.ToolStripStatusLabel1.Text = "Melrilia Software"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSJ_Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1218, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.LiquidacionToolStrip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.Name = "frmSJ_Menu"
        Me.Text = "frmMenuSueldos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.LiquidacionToolStrip.ResumeLayout(False)
        Me.LiquidacionToolStrip.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
