Imports GalteMex
Imports TellaNo
Imports Melrilia_Logger

''' <summary>
''' Menu of the VAT and gross-income module ("LIQUIDACION IVA"): an MDI parent whose items open the module's
''' forms as children, each after the permission the security catalogue gives it. The status bar shows the
''' database, the company, the user and the active VAT period (LI_ANIO_ACTIVADO/LI_MES_ACTIVADO).
''' </summary>
Public Class frmLI_Menu

    ''' <summary>
    ''' Sets the caption and position, shows or hides the two notice labels, fills the database,
    ''' company and user labels, and ends with the period label. The period label is filled through
    ''' the same method other forms call later.
    ''' </summary>
    Private Sub frmLI_Menu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The caption combines the module name with the product name and version from the
        ' application's assembly information, so the version shown is the running build's.
        Me.Text = "Liquidación de IVA & IIBB - " & Application.ProductName & " " & Application.ProductVersion

        ' Pins the window to the top-left corner of the screen, whatever position the designer
        ' set.
        Me.Top = 0 : Me.Left = 0

        ' The update label is visible only when VersionMenor returns True for the running version
        ' against VERSION_CP_MAS_RECIENTE. The Else hides it even if the designer left it visible.
        If VersionMenor(Application.ProductVersion, GalteMex.VERSION_CP_MAS_RECIENTE) Then
            ActualizacionToolStripStatusLabel2.Visible = True
        Else
            ActualizacionToolStripStatusLabel2.Visible = False
        End If

        ' The hard-key label is shown only when the licence control type is "HARDKEY". Any other
        ' value hides it.
        If GalteMex.oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY" Then
            VERIFICAR_HARDKeyToolStripStatusLabel2.Visible = True
        Else
            VERIFICAR_HARDKeyToolStripStatusLabel2.Visible = False
        End If

        ' Builds server\instance (database) from the local configuration. With server SRV1,
        ' instance INST and database CP the label reads SRV1\INST (CP).
        NombreBaseDatosToolStripStatusLabel2.Text = oConfiguracionLocal.SERVIDOR_SQLSERVER & "\" & oConfiguracionLocal.INSTANCIA_SQLSERVER & " (" & oConfiguracionLocal.NOMBRE_BASE_DATOS & ")"
        ' The company name is looked up through oTABLA_CUIT with REGISTRO_CUIT as it stands at
        ' load. This form does not refresh it afterwards.
        EmpresaToolStripStatusLabel.Text = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
        ' Read once here. The Login item is the only other place in this form that rewrites this
        ' label.
        UsuarioToolStripStatusLabel.Text = USUARIO

        ' Last step of Load, so every status label is filled before the window is shown.
        UpdateStatusLabelPeriodo()

    End Sub

    ''' <summary>
    ''' Shows the active VAT period; frmLI_Movimientos_periodos calls it after activating or deleting one.
    ''' </summary>
    Public Sub UpdateStatusLabelPeriodo()
        ' Only the year is tested. A year of 0 shows NO ESTABLECIDO, and any other year shows the
        ' text LI_PERIODO_ACTIVO returns, whatever LI_MES_ACTIVADO holds.
        If LI_ANIO_ACTIVADO <> 0 Then
            PeriodoToolStripStatusLabel.Text = "PERIODO: " & LI_PERIODO_ACTIVO()
        Else
            PeriodoToolStripStatusLabel.Text = "PERIODO: NO ESTABLECIDO"
        End If
    End Sub

    Private Sub ArchivosSalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivosSalirToolStripMenuItem.Click
        ' Both exit commands only close this window. As MDI parent, closing it also closes every
        ' child form opened from it.
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub SeguridadAdministracionDeUsuariosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeguridadAdministracionDeUsuariosToolStripMenuItem.Click

        ' Each secured item calls the check with the user, the module name, the menu and the item.
        ' On False the handler returns before anything opens and shows no message of its own.
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "SEGURIDAD", "ADMINISTRACION") = False Then
            Exit Sub
        End If

        ' User administration is opened for the same module name used in every permission check
        ' here.
        oSeguridad.AbmUsuarios("LIQUIDACION IVA")

    End Sub

    Private Sub SeguridadLoginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeguridadLoginToolStripMenuItem.Click

        ' If Login returns False, the user label keeps its current text.
        If oSeguridad.Login() = False Then
            Exit Sub
        End If

        ' Only the user label is refreshed after a login. The company and period labels keep the
        ' values set at load.
        Me.UsuarioToolStripStatusLabel.Text = USUARIO

    End Sub

    Private Sub ArchivosContribuyentesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivosContribuyentesToolStripMenuItem.Click
        ' The Archivos and Movimientos items share one pattern: check INGRESO for the item's key,
        ' then make the form a child of this window, show it and give it focus.
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CONTRIBUYENTES") = False Then
            Exit Sub
        End If

        ' Uses the Visual Basic default instance, so clicking again while the form is open brings
        ' the same window forward instead of opening a second one. After it is closed, the next
        ' click creates a new instance.
        With frmLI_Archivos_personas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ArchivosConceptosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivosConceptosToolStripMenuItem.Click
        ' The key checked is "CONCEPTOS DE GASTO", not the menu text, so renaming the menu item
        ' does not change which permission applies.
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CONCEPTOS DE GASTO") = False Then
            Exit Sub
        End If

        With frmLI_Archivos_conceptos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ArchivosActividadesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivosActividadesToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "ACTIVIDADES") = False Then
            Exit Sub
        End If

        With frmli_Archivos_actividades
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ArchivosJurisdiccionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivosJurisdiccionesToolStripMenuItem.Click
        ' Likewise, jurisdictions are checked under the key "JURISDICCIONES SIFERE".
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "JURISDICCIONES SIFERE") = False Then
            Exit Sub
        End If

        With frmLI_Archivos_jurisdicciones_cm
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ArchivosImputacionesContablesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivosImputacionesContablesToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "IMPUTACIONES CONTABLES") = False Then
            Exit Sub
        End If

        With frmLI_Archivos_imputaciones_contables
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ArchivosParametrosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivosParametrosToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "PARAMETROS") = False Then
            Exit Sub
        End If

        With frmIVA_Archivos_parametros
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MovimientosPeriodosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosPeriodosToolStripMenuItem.Click
        ' Also reached through the Periodos toolbar button, which calls this handler and so goes
        ' through the same check.
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "PERIODOS") = False Then
            Exit Sub
        End If

        With frmLI_Movimientos_periodos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MovimientosFacturasCompraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosFacturasCompraToolStripMenuItem.Click
        ' Also reached through the Compras toolbar button.
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE COMPRA") = False Then
            Exit Sub
        End If

        With frmLI_Movimientos_compras_facturas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MovimientosFacturasVentaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosFacturasVentaToolStripMenuItem.Click
        ' Also reached through the Ventas toolbar button.
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE VENTA") = False Then
            Exit Sub
        End If

        With frmLI_Movimientos_ventas_facturacion
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MovimientosRetencionesSufridasIVAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosRetencionesSufridasIVAToolStripMenuItem.Click
        ' The four retention items use one key per direction and tax (sufridas or practicadas, IVA
        ' or IIBB), so each can be granted separately.
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES SUFRIDAS DE IVA") = False Then
            Exit Sub
        End If

        With frmMovimientos_retenciones_sufridas_iva
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MovimientosRetencionesSufridasIIBBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosRetencionesSufridasIIBBToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES SUFRIDAS DE IIBB") = False Then
            Exit Sub
        End If

        With frmMovimientos_retenciones_sufridas_iibb
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MovimientosRetencionesPracticadasIVAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosRetencionesPracticadasIVAToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES PRACTICADAS DE IVA") = False Then
            Exit Sub
        End If

        With frmMovimientos_retenciones_practicadas_iva
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MovimientosRetencionesPracticadasIIBBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosRetencionesPracticadasIIBBToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES PRACTICADAS DE IIBB") = False Then
            Exit Sub
        End If

        With frmLI_Movimientos_retenciones_practicadas_iibb
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub HerramientasComprasImportarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasComprasImportarToolStripMenuItem.Click
        ' This tool opens with no permission check, unlike the web-service item below, so any user
        ' who reaches the menu can open the import form.
        With frmLI_Herramientas_compras_importar_libre_iva_afip
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub HerramientasConsultasWebServiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasConsultasWebServiceToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "HERRAMIENTAS", "CONSULTAS AL WEB SERVICE") = False Then
            Exit Sub
        End If

        With frmHerramientas_consultas_web_service
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosLibroIVAComprasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosLibroIVAComprasToolStripMenuItem.Click
        ' Listados items check IMPRIMIR rather than INGRESO, so the item's print permission
        ' decides whether the report window opens.
        If oSeguridad.IMPRIMIR(USUARIO, "LIQUIDACION IVA", "LISTADOS", "LIBRO IVA COMPRAS") = False Then
            Exit Sub
        End If

        With frmLI_ListadosMovimientosComprasLibroIVA
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosLibroIVAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosLibroIVAVentasToolStripMenuItem.Click
        If oSeguridad.IMPRIMIR(USUARIO, "LIQUIDACION IVA", "LISTADOS", "LIBRO IVA VENTAS") = False Then
            Exit Sub
        End If

        With frmLI_Listados_movimientos_ventas_libro_iva
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosFacturasCompraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosFacturasCompraToolStripMenuItem.Click
        If oSeguridad.IMPRIMIR(USUARIO, "LIQUIDACION IVA", "LISTADOS", "FACTURAS DE COMPRA") = False Then
            Exit Sub
        End If

        With frmLI_Listados_movimientos_compras_facturas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosFacturasCompraPorConceptoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosFacturasCompraPorConceptoToolStripMenuItem.Click
        If oSeguridad.IMPRIMIR(USUARIO, "LIQUIDACION IVA", "LISTADOS", "FACTURAS DE COMPRA POR CONCEPTO") = False Then
            Exit Sub
        End If

        With frmLI_Listados_movimientos_compras_facturas_por_concepto
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosFacturasVentaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosFacturasVentaToolStripMenuItem.Click
        ' The sales listings use keys beginning with "LISTADO DE", while the purchase listings
        ' above use the bare item names.
        If oSeguridad.IMPRIMIR(USUARIO, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE FACTURAS DE VENTA") = False Then
            Exit Sub
        End If

        With frmLI_Listados_movimientos_ventas_facturas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosFacturasVentaPorConceptoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosFacturasVentaPorConceptoToolStripMenuItem.Click
        If oSeguridad.IMPRIMIR(USUARIO, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE FACTURAS POR ITEMS DE VENTA") = False Then
            Exit Sub
        End If

        With frmListados_movimientos_ventas_por_concepto
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosPersonasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosPersonasToolStripMenuItem.Click
        If oSeguridad.IMPRIMIR(USUARIO, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE PERSONAS") = False Then
            Exit Sub
        End If

        With frmLI_Listados_archivos_personas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosConceptosVentaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosConceptosVentaToolStripMenuItem.Click
        If oSeguridad.IMPRIMIR(USUARIO, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE ITEMS DE VENTA") = False Then
            Exit Sub
        End If

        With frmListados_archivos_conceptos_venta
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosResultadosBrutosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosResultadosBrutosToolStripMenuItem.Click
        ' Opens with neither an INGRESO nor an IMPRIMIR check.
        With frmListados_movimientos_resultados_brutos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosDDJJIVAF2002ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosDDJJIVAF2002ToolStripMenuItem.Click
        ' The sworn-statement items check INGRESO, not IMPRIMIR, although they sit in the Listados
        ' menu.
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "LISTADOS", "DDJJ - IVA F2002") = False Then
            Exit Sub
        End If

        With frmListados_movimientos_F2002
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosDDJJCITIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosDDJJCITIToolStripMenuItem.Click
        ' The form writes the sales and the purchase files: both catalogue keys are checked.
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "LISTADOS", "DDJJ - CITI VENTAS") = False OrElse
           oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "LISTADOS", "DDJJ - CITI COMPRAS") = False Then
            ' Reached when either key fails. OrElse skips the purchases check once the sales check
            ' has failed, so the user is asked about at most one denial here.
            Exit Sub
        End If

        With frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosRetencionesPracticadasIVAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosRetencionesPracticadasIVAToolStripMenuItem.Click
        ' No permission check. The active year and month are copied into the form before Show on
        ' every click, so a window already open gets the current period again. A LI_ANIO_ACTIVADO
        ' of 0 is passed through as is.
        With frmListados_retenciones_practicadas_iva
            .PARAMETRO_ANIO = LI_ANIO_ACTIVADO
            .PARAMETRO_MES = LI_MES_ACTIVADO
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosDDJJIngresosBrutosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosDDJJIngresosBrutosToolStripMenuItem.Click
        ' The gross-income, agents and SIFERE statements each have their own key, so each can be
        ' granted separately.
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "LISTADOS", "DDJJ - INGRESOS BRUTOS") = False Then
            Exit Sub
        End If

        With frmListados_movimientos_ingresos_brutos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosDDJJAgentesIngresosBrutosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosDDJJAgentesIngresosBrutosToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "LISTADOS", "DDJJ - AGENTES INGRESOS BRUTOS") = False Then
            Exit Sub
        End If

        With frmListados_movimientos_agentes_ingresos_brutos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosDDJJSIFEREToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosDDJJSIFEREToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "LISTADOS", "DDJJ - SIFERE") = False Then
            Exit Sub
        End If

        With frmListados_movimientos_DDJJ_CM
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosNumeracionHojasComprasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosNumeracionHojasComprasToolStripMenuItem.Click
        ' The three sheet-numbering items share the key "HERRAMIENTA DE NUMERACION DE HOJAS", so
        ' one print permission opens purchase, sales and blank-sheet numbering alike.
        If oSeguridad.IMPRIMIR(USUARIO, "LIQUIDACION IVA", "LISTADOS", "HERRAMIENTA DE NUMERACION DE HOJAS") = False Then
            Exit Sub
        End If

        With frmLI_Herramientas_listados_numerar_hojas_compras
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosNumeracionHojasVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosNumeracionHojasVentasToolStripMenuItem.Click
        If oSeguridad.IMPRIMIR(USUARIO, "LIQUIDACION IVA", "LISTADOS", "HERRAMIENTA DE NUMERACION DE HOJAS") = False Then
            Exit Sub
        End If

        With frmLI_Herramientas_listados_numerar_hojas_ventas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosNumeracionHojasLisasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosNumeracionHojasLisasToolStripMenuItem.Click
        If oSeguridad.IMPRIMIR(USUARIO, "LIQUIDACION IVA", "LISTADOS", "HERRAMIENTA DE NUMERACION DE HOJAS") = False Then
            Exit Sub
        End If

        With frmLI_Listados_numerar_hojas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub PeriodosToolStripButton_Click(sender As Object, e As EventArgs) Handles PeriodosToolStripButton.Click
        ' The toolbar buttons call the menu handlers directly, so any change to a menu handler's
        ' check applies to its button too. The button is passed as sender, which those handlers do
        ' not read.
        MovimientosPeriodosToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ComprasToolStripButton_Click(sender As Object, e As EventArgs) Handles ComprasToolStripButton.Click
        MovimientosFacturasCompraToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub VentasToolStripButton_Click(sender As Object, e As EventArgs) Handles VentasToolStripButton.Click
        MovimientosFacturasVentaToolStripMenuItem_Click(sender, e)
    End Sub

End Class
