<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCG_Menu
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosCuentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.PlantillasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivosActualizarTalbaDeIndicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivosImputacionesContablesIVAToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ParámetrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosAsientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AsientosAutomaticosComprasVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsientosAutomáticosDeSueldosYJornalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportacionAsientosXMLToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosRegistrosDePlantillaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosAjustePorInflaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosAsientosCierreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.AsientoDeAperturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.RenumerarAsienosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CuentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosMovimientosDiarioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MayoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosBalanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.NumeraciónDeHojasLisasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadAdministracionDeUsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadLoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarActualizaciónDisponibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.PlanCuentasToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AsientosToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegistrosPlantillaToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.NombreBaseDatosToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.EmpresaToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UsuarioToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.EjercicioToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ActualizacionToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivosToolStripMenuItem, Me.MovimientosToolStripMenuItem, Me.ListadosToolStripMenuItem, Me.ToolStripMenuItem5, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1084, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivosToolStripMenuItem
        '
        Me.ArchivosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivosCuentasToolStripMenuItem, Me.ToolStripSeparator8, Me.PlantillasToolStripMenuItem1, Me.ToolStripSeparator2, Me.ArchivosActualizarTalbaDeIndicesToolStripMenuItem, Me.ToolStripSeparator11, Me.ArchivosImputacionesContablesIVAToolStripMenuItem1, Me.ToolStripSeparator18, Me.ParámetrosToolStripMenuItem, Me.ToolStripSeparator12, Me.SalirToolStripMenuItem1})
        Me.ArchivosToolStripMenuItem.Name = "ArchivosToolStripMenuItem"
        Me.ArchivosToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ArchivosToolStripMenuItem.Text = "&Archivos"
        '
        'ArchivosCuentasToolStripMenuItem
        '
        Me.ArchivosCuentasToolStripMenuItem.Name = "ArchivosCuentasToolStripMenuItem"
        Me.ArchivosCuentasToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ArchivosCuentasToolStripMenuItem.Text = "&Cuentas"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(217, 6)
        '
        'PlantillasToolStripMenuItem1
        '
        Me.PlantillasToolStripMenuItem1.Name = "PlantillasToolStripMenuItem1"
        Me.PlantillasToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        Me.PlantillasToolStripMenuItem1.Text = "&Plantillas"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(217, 6)
        '
        'ArchivosActualizarTalbaDeIndicesToolStripMenuItem
        '
        Me.ArchivosActualizarTalbaDeIndicesToolStripMenuItem.Name = "ArchivosActualizarTalbaDeIndicesToolStripMenuItem"
        Me.ArchivosActualizarTalbaDeIndicesToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ArchivosActualizarTalbaDeIndicesToolStripMenuItem.Text = "&Actualizar talba de Indices"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(217, 6)
        '
        'ArchivosImputacionesContablesIVAToolStripMenuItem1
        '
        Me.ArchivosImputacionesContablesIVAToolStripMenuItem1.Name = "ArchivosImputacionesContablesIVAToolStripMenuItem1"
        Me.ArchivosImputacionesContablesIVAToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        Me.ArchivosImputacionesContablesIVAToolStripMenuItem1.Text = "&Imputaciones contables IVA"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(217, 6)
        '
        'ParámetrosToolStripMenuItem
        '
        Me.ParámetrosToolStripMenuItem.Name = "ParámetrosToolStripMenuItem"
        Me.ParámetrosToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ParámetrosToolStripMenuItem.Text = "&Parámetros"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(217, 6)
        '
        'SalirToolStripMenuItem1
        '
        Me.SalirToolStripMenuItem1.Image = My.Resources.Resources.shell32_28
        Me.SalirToolStripMenuItem1.Name = "SalirToolStripMenuItem1"
        Me.SalirToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        Me.SalirToolStripMenuItem1.Text = "&Salir"
        '
        'MovimientosToolStripMenuItem
        '
        Me.MovimientosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MovimientosAsientosToolStripMenuItem, Me.ToolStripSeparator6, Me.AsientosAutomaticosComprasVentasToolStripMenuItem, Me.AsientosAutomáticosDeSueldosYJornalesToolStripMenuItem, Me.ToolStripSeparator1, Me.ImportacionAsientosXMLToolStripMenuItem1, Me.ToolStripSeparator10, Me.MovimientosRegistrosDePlantillaToolStripMenuItem, Me.ToolStripSeparator13, Me.MovimientosAjustePorInflaciónToolStripMenuItem, Me.ToolStripSeparator15, Me.MovimientosAsientosCierreToolStripMenuItem, Me.ToolStripSeparator16, Me.AsientoDeAperturaToolStripMenuItem, Me.ToolStripSeparator17, Me.RenumerarAsienosToolStripMenuItem})
        Me.MovimientosToolStripMenuItem.Name = "MovimientosToolStripMenuItem"
        Me.MovimientosToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.MovimientosToolStripMenuItem.Text = "&Movimientos"
        '
        'MovimientosAsientosToolStripMenuItem
        '
        Me.MovimientosAsientosToolStripMenuItem.Name = "MovimientosAsientosToolStripMenuItem"
        Me.MovimientosAsientosToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.MovimientosAsientosToolStripMenuItem.Text = "&Asientos"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(297, 6)
        '
        'AsientosAutomaticosComprasVentasToolStripMenuItem
        '
        Me.AsientosAutomaticosComprasVentasToolStripMenuItem.Name = "AsientosAutomaticosComprasVentasToolStripMenuItem"
        Me.AsientosAutomaticosComprasVentasToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AsientosAutomaticosComprasVentasToolStripMenuItem.Text = "&Asientos automáticos de compras y ventas"
        '
        'AsientosAutomáticosDeSueldosYJornalesToolStripMenuItem
        '
        Me.AsientosAutomáticosDeSueldosYJornalesToolStripMenuItem.Name = "AsientosAutomáticosDeSueldosYJornalesToolStripMenuItem"
        Me.AsientosAutomáticosDeSueldosYJornalesToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AsientosAutomáticosDeSueldosYJornalesToolStripMenuItem.Text = "&Asientos automáticos de sueldos y jornales"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(297, 6)
        '
        'ImportacionAsientosXMLToolStripMenuItem1
        '
        Me.ImportacionAsientosXMLToolStripMenuItem1.Name = "ImportacionAsientosXMLToolStripMenuItem1"
        Me.ImportacionAsientosXMLToolStripMenuItem1.Size = New System.Drawing.Size(300, 22)
        Me.ImportacionAsientosXMLToolStripMenuItem1.Text = "Importación de asientos desde XML"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(297, 6)
        '
        'MovimientosRegistrosDePlantillaToolStripMenuItem
        '
        Me.MovimientosRegistrosDePlantillaToolStripMenuItem.Name = "MovimientosRegistrosDePlantillaToolStripMenuItem"
        Me.MovimientosRegistrosDePlantillaToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.MovimientosRegistrosDePlantillaToolStripMenuItem.Text = "&Registros de plantilla"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(297, 6)
        '
        'MovimientosAjustePorInflaciónToolStripMenuItem
        '
        Me.MovimientosAjustePorInflaciónToolStripMenuItem.Name = "MovimientosAjustePorInflaciónToolStripMenuItem"
        Me.MovimientosAjustePorInflaciónToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.MovimientosAjustePorInflaciónToolStripMenuItem.Text = "Ajuste por inflación"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(297, 6)
        '
        'MovimientosAsientosCierreToolStripMenuItem
        '
        Me.MovimientosAsientosCierreToolStripMenuItem.Name = "MovimientosAsientosCierreToolStripMenuItem"
        Me.MovimientosAsientosCierreToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.MovimientosAsientosCierreToolStripMenuItem.Text = "&Asientos de cierre"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(297, 6)
        '
        'AsientoDeAperturaToolStripMenuItem
        '
        Me.AsientoDeAperturaToolStripMenuItem.Name = "AsientoDeAperturaToolStripMenuItem"
        Me.AsientoDeAperturaToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AsientoDeAperturaToolStripMenuItem.Text = "&Asiento de apertura"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(297, 6)
        '
        'RenumerarAsienosToolStripMenuItem
        '
        Me.RenumerarAsienosToolStripMenuItem.Name = "RenumerarAsienosToolStripMenuItem"
        Me.RenumerarAsienosToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.RenumerarAsienosToolStripMenuItem.Text = "&Renumerar asientos"
        '
        'ListadosToolStripMenuItem
        '
        Me.ListadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CuentasToolStripMenuItem, Me.ToolStripSeparator5, Me.ListadosMovimientosDiarioToolStripMenuItem1, Me.ToolStripSeparator9, Me.MayoresToolStripMenuItem, Me.ListadosMovimientosBalanceToolStripMenuItem, Me.ToolStripSeparator14, Me.NumeraciónDeHojasLisasToolStripMenuItem})
        Me.ListadosToolStripMenuItem.Name = "ListadosToolStripMenuItem"
        Me.ListadosToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.ListadosToolStripMenuItem.Text = "&Listados"
        '
        'CuentasToolStripMenuItem
        '
        Me.CuentasToolStripMenuItem.Name = "CuentasToolStripMenuItem"
        Me.CuentasToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.CuentasToolStripMenuItem.Text = "&Cuentas"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(210, 6)
        '
        'ListadosMovimientosDiarioToolStripMenuItem1
        '
        Me.ListadosMovimientosDiarioToolStripMenuItem1.Name = "ListadosMovimientosDiarioToolStripMenuItem1"
        Me.ListadosMovimientosDiarioToolStripMenuItem1.Size = New System.Drawing.Size(213, 22)
        Me.ListadosMovimientosDiarioToolStripMenuItem1.Text = "&Diario"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(210, 6)
        '
        'MayoresToolStripMenuItem
        '
        Me.MayoresToolStripMenuItem.Name = "MayoresToolStripMenuItem"
        Me.MayoresToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.MayoresToolStripMenuItem.Text = "Mayores"
        '
        'ListadosMovimientosBalanceToolStripMenuItem
        '
        Me.ListadosMovimientosBalanceToolStripMenuItem.Name = "ListadosMovimientosBalanceToolStripMenuItem"
        Me.ListadosMovimientosBalanceToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ListadosMovimientosBalanceToolStripMenuItem.Text = "&Balance de sumas y saldos"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(210, 6)
        '
        'NumeraciónDeHojasLisasToolStripMenuItem
        '
        Me.NumeraciónDeHojasLisasToolStripMenuItem.Name = "NumeraciónDeHojasLisasToolStripMenuItem"
        Me.NumeraciónDeHojasLisasToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.NumeraciónDeHojasLisasToolStripMenuItem.Text = "&Numeración de hojas lisas"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeguridadAdministracionDeUsuariosToolStripMenuItem, Me.SeguridadLoginToolStripMenuItem})
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(72, 20)
        Me.ToolStripMenuItem5.Text = "&Seguridad"
        '
        'SeguridadAdministracionDeUsuariosToolStripMenuItem
        '
        Me.SeguridadAdministracionDeUsuariosToolStripMenuItem.Name = "SeguridadAdministracionDeUsuariosToolStripMenuItem"
        Me.SeguridadAdministracionDeUsuariosToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.SeguridadAdministracionDeUsuariosToolStripMenuItem.Text = "&Administración de Usuarios"
        '
        'SeguridadLoginToolStripMenuItem
        '
        Me.SeguridadLoginToolStripMenuItem.Name = "SeguridadLoginToolStripMenuItem"
        Me.SeguridadLoginToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.SeguridadLoginToolStripMenuItem.Text = "&Login"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LicenciaToolStripMenuItem, Me.MostrarActualizaciónDisponibleToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.AyudaToolStripMenuItem.Text = "&Ayuda"
        '
        'LicenciaToolStripMenuItem
        '
        Me.LicenciaToolStripMenuItem.Name = "LicenciaToolStripMenuItem"
        Me.LicenciaToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.LicenciaToolStripMenuItem.Text = "&Licencia"
        '
        'MostrarActualizaciónDisponibleToolStripMenuItem
        '
        Me.MostrarActualizaciónDisponibleToolStripMenuItem.Name = "MostrarActualizaciónDisponibleToolStripMenuItem"
        Me.MostrarActualizaciónDisponibleToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.MostrarActualizaciónDisponibleToolStripMenuItem.Text = "Mostrar actualización disponible"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlanCuentasToolStripButton1, Me.ToolStripSeparator7, Me.AsientosToolStripButton1, Me.ToolStripSeparator3, Me.RegistrosPlantillaToolStripButton1, Me.ToolStripSeparator4, Me.SalirToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1084, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'PlanCuentasToolStripButton1
        '
        Me.PlanCuentasToolStripButton1.Image = My.Resources.Resources.index
        Me.PlanCuentasToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PlanCuentasToolStripButton1.Name = "PlanCuentasToolStripButton1"
        Me.PlanCuentasToolStripButton1.Size = New System.Drawing.Size(110, 22)
        Me.PlanCuentasToolStripButton1.Text = "&Plan de cuentas"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'AsientosToolStripButton1
        '
        Me.AsientosToolStripButton1.Image = My.Resources.Resources.book_blue
        Me.AsientosToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AsientosToolStripButton1.Name = "AsientosToolStripButton1"
        Me.AsientosToolStripButton1.Size = New System.Drawing.Size(72, 22)
        Me.AsientosToolStripButton1.Text = "&Asientos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'RegistrosPlantillaToolStripButton1
        '
        Me.RegistrosPlantillaToolStripButton1.Image = My.Resources.Resources.Asistente2
        Me.RegistrosPlantillaToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RegistrosPlantillaToolStripButton1.Name = "RegistrosPlantillaToolStripButton1"
        Me.RegistrosPlantillaToolStripButton1.Size = New System.Drawing.Size(136, 22)
        Me.RegistrosPlantillaToolStripButton1.Text = "&Registros de plantilla"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton1
        '
        Me.SalirToolStripButton1.Image = My.Resources.Resources.shell32_28
        Me.SalirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton1.Name = "SalirToolStripButton1"
        Me.SalirToolStripButton1.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton1.Text = "&Salir"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VERIFICAR_HARDKeyToolStripStatusLabel2, Me.NombreBaseDatosToolStripStatusLabel2, Me.EmpresaToolStripStatusLabel, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel2, Me.UsuarioToolStripStatusLabel, Me.EjercicioToolStripStatusLabel, Me.ToolStripStatusLabel1, Me.ActualizacionToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 537)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1084, 25)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'VERIFICAR_HARDKeyToolStripStatusLabel2
        '
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2.Image = My.Resources.Resources.lock2
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2.Name = "VERIFICAR_HARDKeyToolStripStatusLabel2"
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2.Size = New System.Drawing.Size(20, 20)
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
        'EmpresaToolStripStatusLabel
        '
        Me.EmpresaToolStripStatusLabel.AutoSize = False
        Me.EmpresaToolStripStatusLabel.BackColor = System.Drawing.Color.White
        Me.EmpresaToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.EmpresaToolStripStatusLabel.Name = "EmpresaToolStripStatusLabel"
        Me.EmpresaToolStripStatusLabel.Size = New System.Drawing.Size(220, 20)
        Me.EmpresaToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(120, 20)
        Me.ToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(98, 20)
        Me.ToolStripStatusLabel2.Text = "EJERICICIO: 0000"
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
        'EjercicioToolStripStatusLabel
        '
        Me.EjercicioToolStripStatusLabel.BackColor = System.Drawing.Color.White
        Me.EjercicioToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.EjercicioToolStripStatusLabel.Name = "EjercicioToolStripStatusLabel"
        Me.EjercicioToolStripStatusLabel.Size = New System.Drawing.Size(98, 20)
        Me.EjercicioToolStripStatusLabel.Text = "EJERICICIO: 0000"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(89, 20)
        Me.ToolStripStatusLabel1.Text = "Melrilia Software"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'frmCG_Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmCG_Menu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmCG_Menu"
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
    Friend WithEvents ArchivosCuentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PlanCuentasToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguridadAdministracionDeUsuariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguridadLoginToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents EjercicioToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AsientosToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosAsientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CuentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MayoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosMovimientosBalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AsientosAutomaticosComprasVentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlantillasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosRegistrosDePlantillaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RegistrosPlantillaToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadosMovimientosDiarioToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AsientosAutomáticosDeSueldosYJornalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EmpresaToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents UsuarioToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ArchivosActualizarTalbaDeIndicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ParámetrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MovimientosAsientosCierreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosAjustePorInflaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NumeraciónDeHojasLisasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AsientoDeAperturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenumerarAsienosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NombreBaseDatosToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ArchivosImputacionesContablesIVAToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VERIFICAR_HARDKeyToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ActualizacionToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MostrarActualizaciónDisponibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportacionAsientosXMLToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
