<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLI_Menu
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosContribuyentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosConceptosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosActividadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosJurisdiccionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosImputacionesContablesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivosParametrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivosSalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosPeriodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosFacturasCompraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosFacturasVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosRetencionesSufridasIVAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosRetencionesSufridasIIBBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosRetencionesPracticadasIVAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosRetencionesPracticadasIIBBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasComprasImportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.HerramientasConsultasWebServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosLibroIVAComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosLibroIVAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosFacturasCompraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosFacturasCompraPorConceptoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosFacturasVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosFacturasVentaPorConceptoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosPersonasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosConceptosVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosResultadosBrutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosDDJJIVAF2002ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosDDJJCITIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosRetencionesPracticadasIVAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosDDJJIngresosBrutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosDDJJAgentesIngresosBrutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosDDJJSIFEREToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosNumeracionHojasComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosNumeracionHojasVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosNumeracionHojasLisasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadAdministracionDeUsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadLoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.PeriodosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ComprasToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.VentasToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.NombreBaseDatosToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.EmpresaToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UsuarioToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PeriodoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ActualizacionToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivosToolStripMenuItem, Me.MovimientosToolStripMenuItem, Me.HerramientasToolStripMenuItem, Me.ListadosToolStripMenuItem, Me.SeguridadToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1084, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'ArchivosToolStripMenuItem
        '
        Me.ArchivosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivosContribuyentesToolStripMenuItem, Me.ArchivosConceptosToolStripMenuItem, Me.ArchivosActividadesToolStripMenuItem, Me.ArchivosJurisdiccionesToolStripMenuItem, Me.ArchivosImputacionesContablesToolStripMenuItem, Me.ToolStripSeparator1, Me.ArchivosParametrosToolStripMenuItem, Me.ToolStripSeparator2, Me.ArchivosSalirToolStripMenuItem})
        Me.ArchivosToolStripMenuItem.Name = "ArchivosToolStripMenuItem"
        Me.ArchivosToolStripMenuItem.Text = "&Archivos"
        '
        'ArchivosContribuyentesToolStripMenuItem
        '
        Me.ArchivosContribuyentesToolStripMenuItem.Name = "ArchivosContribuyentesToolStripMenuItem"
        Me.ArchivosContribuyentesToolStripMenuItem.Text = "&Contribuyentes"
        '
        'ArchivosConceptosToolStripMenuItem
        '
        Me.ArchivosConceptosToolStripMenuItem.Name = "ArchivosConceptosToolStripMenuItem"
        Me.ArchivosConceptosToolStripMenuItem.Text = "C&onceptos de gasto"
        '
        'ArchivosActividadesToolStripMenuItem
        '
        Me.ArchivosActividadesToolStripMenuItem.Name = "ArchivosActividadesToolStripMenuItem"
        Me.ArchivosActividadesToolStripMenuItem.Text = "&Actividades"
        '
        'ArchivosJurisdiccionesToolStripMenuItem
        '
        Me.ArchivosJurisdiccionesToolStripMenuItem.Name = "ArchivosJurisdiccionesToolStripMenuItem"
        Me.ArchivosJurisdiccionesToolStripMenuItem.Text = "&Jurisdicciones SIFERE"
        '
        'ArchivosImputacionesContablesToolStripMenuItem
        '
        Me.ArchivosImputacionesContablesToolStripMenuItem.Name = "ArchivosImputacionesContablesToolStripMenuItem"
        Me.ArchivosImputacionesContablesToolStripMenuItem.Text = "&Imputaciones contables"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ArchivosParametrosToolStripMenuItem
        '
        Me.ArchivosParametrosToolStripMenuItem.Name = "ArchivosParametrosToolStripMenuItem"
        Me.ArchivosParametrosToolStripMenuItem.Text = "&Parámetros"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ArchivosSalirToolStripMenuItem
        '
        Me.ArchivosSalirToolStripMenuItem.Name = "ArchivosSalirToolStripMenuItem"
        Me.ArchivosSalirToolStripMenuItem.Text = "&Salir"
        '
        'MovimientosToolStripMenuItem
        '
        Me.MovimientosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MovimientosPeriodosToolStripMenuItem, Me.ToolStripSeparator3, Me.MovimientosFacturasCompraToolStripMenuItem, Me.MovimientosFacturasVentaToolStripMenuItem, Me.ToolStripSeparator4, Me.MovimientosRetencionesSufridasIVAToolStripMenuItem, Me.MovimientosRetencionesSufridasIIBBToolStripMenuItem, Me.ToolStripSeparator5, Me.MovimientosRetencionesPracticadasIVAToolStripMenuItem, Me.MovimientosRetencionesPracticadasIIBBToolStripMenuItem})
        Me.MovimientosToolStripMenuItem.Name = "MovimientosToolStripMenuItem"
        Me.MovimientosToolStripMenuItem.Text = "&Movimientos"
        '
        'MovimientosPeriodosToolStripMenuItem
        '
        Me.MovimientosPeriodosToolStripMenuItem.Name = "MovimientosPeriodosToolStripMenuItem"
        Me.MovimientosPeriodosToolStripMenuItem.Text = "&Períodos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'MovimientosFacturasCompraToolStripMenuItem
        '
        Me.MovimientosFacturasCompraToolStripMenuItem.Name = "MovimientosFacturasCompraToolStripMenuItem"
        Me.MovimientosFacturasCompraToolStripMenuItem.Text = "Facturas de &compra"
        '
        'MovimientosFacturasVentaToolStripMenuItem
        '
        Me.MovimientosFacturasVentaToolStripMenuItem.Name = "MovimientosFacturasVentaToolStripMenuItem"
        Me.MovimientosFacturasVentaToolStripMenuItem.Text = "Facturas de &venta"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'MovimientosRetencionesSufridasIVAToolStripMenuItem
        '
        Me.MovimientosRetencionesSufridasIVAToolStripMenuItem.Name = "MovimientosRetencionesSufridasIVAToolStripMenuItem"
        Me.MovimientosRetencionesSufridasIVAToolStripMenuItem.Text = "Retenciones sufridas de IVA"
        '
        'MovimientosRetencionesSufridasIIBBToolStripMenuItem
        '
        Me.MovimientosRetencionesSufridasIIBBToolStripMenuItem.Name = "MovimientosRetencionesSufridasIIBBToolStripMenuItem"
        Me.MovimientosRetencionesSufridasIIBBToolStripMenuItem.Text = "Retenciones sufridas de IIBB"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'MovimientosRetencionesPracticadasIVAToolStripMenuItem
        '
        Me.MovimientosRetencionesPracticadasIVAToolStripMenuItem.Name = "MovimientosRetencionesPracticadasIVAToolStripMenuItem"
        Me.MovimientosRetencionesPracticadasIVAToolStripMenuItem.Text = "Retenciones practicadas de IVA"
        '
        'MovimientosRetencionesPracticadasIIBBToolStripMenuItem
        '
        Me.MovimientosRetencionesPracticadasIIBBToolStripMenuItem.Name = "MovimientosRetencionesPracticadasIIBBToolStripMenuItem"
        Me.MovimientosRetencionesPracticadasIIBBToolStripMenuItem.Text = "Retenciones practicadas de IIBB"
        '
        'HerramientasToolStripMenuItem
        '
        Me.HerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HerramientasComprasImportarToolStripMenuItem, Me.ToolStripSeparator6, Me.HerramientasConsultasWebServiceToolStripMenuItem})
        Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
        Me.HerramientasToolStripMenuItem.Text = "&Herramientas"
        '
        'HerramientasComprasImportarToolStripMenuItem
        '
        Me.HerramientasComprasImportarToolStripMenuItem.Name = "HerramientasComprasImportarToolStripMenuItem"
        Me.HerramientasComprasImportarToolStripMenuItem.Text = "Compras - Importar mis comprobantes de AFIP"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'HerramientasConsultasWebServiceToolStripMenuItem
        '
        Me.HerramientasConsultasWebServiceToolStripMenuItem.Name = "HerramientasConsultasWebServiceToolStripMenuItem"
        Me.HerramientasConsultasWebServiceToolStripMenuItem.Text = "Consultas al web service"
        '
        'ListadosToolStripMenuItem
        '
        Me.ListadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadosLibroIVAComprasToolStripMenuItem, Me.ListadosLibroIVAVentasToolStripMenuItem, Me.ToolStripSeparator7, Me.ListadosFacturasCompraToolStripMenuItem, Me.ListadosFacturasCompraPorConceptoToolStripMenuItem, Me.ListadosFacturasVentaToolStripMenuItem, Me.ListadosFacturasVentaPorConceptoToolStripMenuItem, Me.ToolStripSeparator8, Me.ListadosPersonasToolStripMenuItem, Me.ListadosConceptosVentaToolStripMenuItem, Me.ListadosResultadosBrutosToolStripMenuItem, Me.ToolStripSeparator9, Me.ListadosDDJJIVAF2002ToolStripMenuItem, Me.ListadosDDJJCITIToolStripMenuItem, Me.ListadosRetencionesPracticadasIVAToolStripMenuItem, Me.ListadosDDJJIngresosBrutosToolStripMenuItem, Me.ListadosDDJJAgentesIngresosBrutosToolStripMenuItem, Me.ListadosDDJJSIFEREToolStripMenuItem, Me.ToolStripSeparator10, Me.ListadosNumeracionHojasComprasToolStripMenuItem, Me.ListadosNumeracionHojasVentasToolStripMenuItem, Me.ListadosNumeracionHojasLisasToolStripMenuItem})
        Me.ListadosToolStripMenuItem.Name = "ListadosToolStripMenuItem"
        Me.ListadosToolStripMenuItem.Text = "&Listados"
        '
        'ListadosLibroIVAComprasToolStripMenuItem
        '
        Me.ListadosLibroIVAComprasToolStripMenuItem.Name = "ListadosLibroIVAComprasToolStripMenuItem"
        Me.ListadosLibroIVAComprasToolStripMenuItem.Text = "Libro IVA compras"
        '
        'ListadosLibroIVAVentasToolStripMenuItem
        '
        Me.ListadosLibroIVAVentasToolStripMenuItem.Name = "ListadosLibroIVAVentasToolStripMenuItem"
        Me.ListadosLibroIVAVentasToolStripMenuItem.Text = "Libro IVA ventas"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ListadosFacturasCompraToolStripMenuItem
        '
        Me.ListadosFacturasCompraToolStripMenuItem.Name = "ListadosFacturasCompraToolStripMenuItem"
        Me.ListadosFacturasCompraToolStripMenuItem.Text = "Facturas de compra"
        '
        'ListadosFacturasCompraPorConceptoToolStripMenuItem
        '
        Me.ListadosFacturasCompraPorConceptoToolStripMenuItem.Name = "ListadosFacturasCompraPorConceptoToolStripMenuItem"
        Me.ListadosFacturasCompraPorConceptoToolStripMenuItem.Text = "Facturas de compra por concepto"
        '
        'ListadosFacturasVentaToolStripMenuItem
        '
        Me.ListadosFacturasVentaToolStripMenuItem.Name = "ListadosFacturasVentaToolStripMenuItem"
        Me.ListadosFacturasVentaToolStripMenuItem.Text = "Facturas de venta"
        '
        'ListadosFacturasVentaPorConceptoToolStripMenuItem
        '
        Me.ListadosFacturasVentaPorConceptoToolStripMenuItem.Name = "ListadosFacturasVentaPorConceptoToolStripMenuItem"
        Me.ListadosFacturasVentaPorConceptoToolStripMenuItem.Text = "Facturas de venta por concepto"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'ListadosPersonasToolStripMenuItem
        '
        Me.ListadosPersonasToolStripMenuItem.Name = "ListadosPersonasToolStripMenuItem"
        Me.ListadosPersonasToolStripMenuItem.Text = "Listado de personas"
        '
        'ListadosConceptosVentaToolStripMenuItem
        '
        Me.ListadosConceptosVentaToolStripMenuItem.Name = "ListadosConceptosVentaToolStripMenuItem"
        Me.ListadosConceptosVentaToolStripMenuItem.Text = "Listado de conceptos de venta"
        '
        'ListadosResultadosBrutosToolStripMenuItem
        '
        Me.ListadosResultadosBrutosToolStripMenuItem.Name = "ListadosResultadosBrutosToolStripMenuItem"
        Me.ListadosResultadosBrutosToolStripMenuItem.Text = "Informe de resultados"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'ListadosDDJJIVAF2002ToolStripMenuItem
        '
        Me.ListadosDDJJIVAF2002ToolStripMenuItem.Name = "ListadosDDJJIVAF2002ToolStripMenuItem"
        Me.ListadosDDJJIVAF2002ToolStripMenuItem.Text = "DDJJ - IVA F2002"
        '
        'ListadosDDJJCITIToolStripMenuItem
        '
        Me.ListadosDDJJCITIToolStripMenuItem.Name = "ListadosDDJJCITIToolStripMenuItem"
        Me.ListadosDDJJCITIToolStripMenuItem.Text = "DDJJ - CITI compras y ventas (RG 3685)"
        '
        'ListadosRetencionesPracticadasIVAToolStripMenuItem
        '
        Me.ListadosRetencionesPracticadasIVAToolStripMenuItem.Name = "ListadosRetencionesPracticadasIVAToolStripMenuItem"
        Me.ListadosRetencionesPracticadasIVAToolStripMenuItem.Text = "Retenciones practicadas de IVA"
        '
        'ListadosDDJJIngresosBrutosToolStripMenuItem
        '
        Me.ListadosDDJJIngresosBrutosToolStripMenuItem.Name = "ListadosDDJJIngresosBrutosToolStripMenuItem"
        Me.ListadosDDJJIngresosBrutosToolStripMenuItem.Text = "DDJJ - Ingresos brutos"
        '
        'ListadosDDJJAgentesIngresosBrutosToolStripMenuItem
        '
        Me.ListadosDDJJAgentesIngresosBrutosToolStripMenuItem.Name = "ListadosDDJJAgentesIngresosBrutosToolStripMenuItem"
        Me.ListadosDDJJAgentesIngresosBrutosToolStripMenuItem.Text = "DDJJ - Agentes ingresos brutos"
        '
        'ListadosDDJJSIFEREToolStripMenuItem
        '
        Me.ListadosDDJJSIFEREToolStripMenuItem.Name = "ListadosDDJJSIFEREToolStripMenuItem"
        Me.ListadosDDJJSIFEREToolStripMenuItem.Text = "DDJJ - SIFERE"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'ListadosNumeracionHojasComprasToolStripMenuItem
        '
        Me.ListadosNumeracionHojasComprasToolStripMenuItem.Name = "ListadosNumeracionHojasComprasToolStripMenuItem"
        Me.ListadosNumeracionHojasComprasToolStripMenuItem.Text = "Numeración de hojas - Libro IVA compras"
        '
        'ListadosNumeracionHojasVentasToolStripMenuItem
        '
        Me.ListadosNumeracionHojasVentasToolStripMenuItem.Name = "ListadosNumeracionHojasVentasToolStripMenuItem"
        Me.ListadosNumeracionHojasVentasToolStripMenuItem.Text = "Numeración de hojas - Libro IVA ventas"
        '
        'ListadosNumeracionHojasLisasToolStripMenuItem
        '
        Me.ListadosNumeracionHojasLisasToolStripMenuItem.Name = "ListadosNumeracionHojasLisasToolStripMenuItem"
        Me.ListadosNumeracionHojasLisasToolStripMenuItem.Text = "Numeración de hojas lisas"
        '
        'SeguridadToolStripMenuItem
        '
        Me.SeguridadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeguridadAdministracionDeUsuariosToolStripMenuItem, Me.SeguridadLoginToolStripMenuItem})
        Me.SeguridadToolStripMenuItem.Name = "SeguridadToolStripMenuItem"
        Me.SeguridadToolStripMenuItem.Text = "&Seguridad"
        '
        'SeguridadAdministracionDeUsuariosToolStripMenuItem
        '
        Me.SeguridadAdministracionDeUsuariosToolStripMenuItem.Name = "SeguridadAdministracionDeUsuariosToolStripMenuItem"
        Me.SeguridadAdministracionDeUsuariosToolStripMenuItem.Text = "&Administración de usuarios"
        '
        'SeguridadLoginToolStripMenuItem
        '
        Me.SeguridadLoginToolStripMenuItem.Name = "SeguridadLoginToolStripMenuItem"
        Me.SeguridadLoginToolStripMenuItem.Text = "&Login"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PeriodosToolStripButton, Me.ComprasToolStripButton, Me.VentasToolStripButton, Me.SalirToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1084, 25)
        Me.ToolStrip1.TabIndex = 1
        '
        'PeriodosToolStripButton
        '
        Me.PeriodosToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PeriodosToolStripButton.Name = "PeriodosToolStripButton"
        Me.PeriodosToolStripButton.Text = "Períodos"
        '
        'ComprasToolStripButton
        '
        Me.ComprasToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ComprasToolStripButton.Name = "ComprasToolStripButton"
        Me.ComprasToolStripButton.Text = "Compras"
        '
        'VentasToolStripButton
        '
        Me.VentasToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.VentasToolStripButton.Name = "VentasToolStripButton"
        Me.VentasToolStripButton.Text = "Ventas"
        '
        'SalirToolStripButton1
        '
        Me.SalirToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SalirToolStripButton1.Name = "SalirToolStripButton1"
        Me.SalirToolStripButton1.Text = "Salir"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VERIFICAR_HARDKeyToolStripStatusLabel2, Me.NombreBaseDatosToolStripStatusLabel2, Me.EmpresaToolStripStatusLabel, Me.UsuarioToolStripStatusLabel, Me.PeriodoToolStripStatusLabel, Me.ActualizacionToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 537)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1084, 25)
        Me.StatusStrip1.TabIndex = 2
        '
        'VERIFICAR_HARDKeyToolStripStatusLabel2
        '
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2.Name = "VERIFICAR_HARDKeyToolStripStatusLabel2"
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2.Text = "HARDKEY"
        '
        'NombreBaseDatosToolStripStatusLabel2
        '
        Me.NombreBaseDatosToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.NombreBaseDatosToolStripStatusLabel2.Name = "NombreBaseDatosToolStripStatusLabel2"
        Me.NombreBaseDatosToolStripStatusLabel2.Text = "BASE DE DATOS"
        '
        'EmpresaToolStripStatusLabel
        '
        Me.EmpresaToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.EmpresaToolStripStatusLabel.Name = "EmpresaToolStripStatusLabel"
        Me.EmpresaToolStripStatusLabel.Spring = True
        Me.EmpresaToolStripStatusLabel.Text = "EMPRESA"
        '
        'UsuarioToolStripStatusLabel
        '
        Me.UsuarioToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.UsuarioToolStripStatusLabel.Name = "UsuarioToolStripStatusLabel"
        Me.UsuarioToolStripStatusLabel.Text = "USUARIO"
        '
        'PeriodoToolStripStatusLabel
        '
        Me.PeriodoToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.PeriodoToolStripStatusLabel.Name = "PeriodoToolStripStatusLabel"
        Me.PeriodoToolStripStatusLabel.Text = "PERIODO"
        '
        'ActualizacionToolStripStatusLabel2
        '
        Me.ActualizacionToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ActualizacionToolStripStatusLabel2.Name = "ActualizacionToolStripStatusLabel2"
        Me.ActualizacionToolStripStatusLabel2.Text = "Actualización disponible"
        '
        'frmLI_Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmLI_Menu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Liquidación de IVA & IIBB"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivosContribuyentesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivosConceptosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivosActividadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivosJurisdiccionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivosImputacionesContablesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ArchivosParametrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ArchivosSalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosPeriodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MovimientosFacturasCompraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosFacturasVentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MovimientosRetencionesSufridasIVAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosRetencionesSufridasIIBBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MovimientosRetencionesPracticadasIVAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosRetencionesPracticadasIIBBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasComprasImportarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HerramientasConsultasWebServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosLibroIVAComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosLibroIVAVentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadosFacturasCompraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosFacturasCompraPorConceptoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosFacturasVentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosFacturasVentaPorConceptoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadosPersonasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosConceptosVentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosResultadosBrutosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadosDDJJIVAF2002ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosDDJJCITIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosRetencionesPracticadasIVAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosDDJJIngresosBrutosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosDDJJAgentesIngresosBrutosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosDDJJSIFEREToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadosNumeracionHojasComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosNumeracionHojasVentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosNumeracionHojasLisasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguridadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguridadAdministracionDeUsuariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguridadLoginToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PeriodosToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ComprasToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents VentasToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SalirToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents VERIFICAR_HARDKeyToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NombreBaseDatosToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents EmpresaToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents UsuarioToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PeriodoToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ActualizacionToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel

End Class
