<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIniciar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIniciar))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ArchivosToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TablaCUITSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ParametrosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExtenderLicenciaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeguridadToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.IniciarLIToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.IniciarSueldosToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.IniciarContabilidadToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.HerramientasToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackupDeBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarLaBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasAlterIndexAllRebuildToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasAlerTableIndexAllReorganizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasSETCOMPATIBILITYLEVEL100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstablecerRelacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerarPedidocsrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertirAlFormatoPkcs12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.AyudaToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.LicenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaExtenderLicenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ControlDeVersiónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescargaActualizaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.NovedadesDeLaVersiónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.VERIFICAR_HARDKeyToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.NombreBaseDatosToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.VersionBaseDatosToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UsuarioToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ActualizacionToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdBuscarCliente = New System.Windows.Forms.Button()
        Me.SalirToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivosToolStripDropDownButton1, Me.ToolStripSeparator4, Me.IniciarLIToolStripButton1, Me.ToolStripSeparator2, Me.IniciarSueldosToolStripButton1, Me.ToolStripSeparator1, Me.IniciarContabilidadToolStripButton2, Me.ToolStripSeparator3, Me.HerramientasToolStripButton1, Me.ToolStripSeparator9, Me.AyudaToolStripButton1, Me.ToolStripSeparator10, Me.ToolStripButton2, Me.ToolStripSeparator7})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 48)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 68)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.TabStop = True
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ArchivosToolStripDropDownButton1
        '
        Me.ArchivosToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TablaCUITSToolStripMenuItem, Me.ToolStripSeparator8, Me.ParametrosToolStripMenuItem1, Me.ToolStripSeparator5, Me.ExtenderLicenciaToolStripMenuItem1, Me.ToolStripSeparator6, Me.SeguridadToolStripMenuItem1, Me.ToolStripSeparator11, Me.SalirToolStripMenuItem})
        Me.ArchivosToolStripDropDownButton1.Image = My.Resources.Resources.data
        Me.ArchivosToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ArchivosToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ArchivosToolStripDropDownButton1.Name = "ArchivosToolStripDropDownButton1"
        Me.ArchivosToolStripDropDownButton1.Size = New System.Drawing.Size(66, 65)
        Me.ArchivosToolStripDropDownButton1.Text = "&Archivos"
        Me.ArchivosToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TablaCUITSToolStripMenuItem
        '
        Me.TablaCUITSToolStripMenuItem.Image = My.Resources.Resources.pencil
        Me.TablaCUITSToolStripMenuItem.Name = "TablaCUITSToolStripMenuItem"
        Me.TablaCUITSToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.TablaCUITSToolStripMenuItem.Text = "&Tabla de CUITs"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(154, 6)
        '
        'ParametrosToolStripMenuItem1
        '
        Me.ParametrosToolStripMenuItem1.Image = My.Resources.Resources.gear
        Me.ParametrosToolStripMenuItem1.Name = "ParametrosToolStripMenuItem1"
        Me.ParametrosToolStripMenuItem1.Size = New System.Drawing.Size(157, 22)
        Me.ParametrosToolStripMenuItem1.Text = "Parámetros"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(154, 6)
        '
        'ExtenderLicenciaToolStripMenuItem1
        '
        Me.ExtenderLicenciaToolStripMenuItem1.Name = "ExtenderLicenciaToolStripMenuItem1"
        Me.ExtenderLicenciaToolStripMenuItem1.Size = New System.Drawing.Size(157, 22)
        Me.ExtenderLicenciaToolStripMenuItem1.Text = "&Extender liencia"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(154, 6)
        '
        'SeguridadToolStripMenuItem1
        '
        Me.SeguridadToolStripMenuItem1.Name = "SeguridadToolStripMenuItem1"
        Me.SeguridadToolStripMenuItem1.Size = New System.Drawing.Size(157, 22)
        Me.SeguridadToolStripMenuItem1.Text = "&Seguridad"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(154, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 68)
        '
        'IniciarLIToolStripButton1
        '
        Me.IniciarLIToolStripButton1.Image = CType(resources.GetObject("IniciarLIToolStripButton1.Image"), System.Drawing.Image)
        Me.IniciarLIToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.IniciarLIToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.IniciarLIToolStripButton1.Name = "IniciarLIToolStripButton1"
        Me.IniciarLIToolStripButton1.Size = New System.Drawing.Size(145, 65)
        Me.IniciarLIToolStripButton1.Text = "&Liquidación de IVA && IIBB"
        Me.IniciarLIToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 68)
        '
        'IniciarSueldosToolStripButton1
        '
        Me.IniciarSueldosToolStripButton1.Image = My.Resources.Resources.SJ1
        Me.IniciarSueldosToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.IniciarSueldosToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.IniciarSueldosToolStripButton1.Name = "IniciarSueldosToolStripButton1"
        Me.IniciarSueldosToolStripButton1.Size = New System.Drawing.Size(106, 65)
        Me.IniciarSueldosToolStripButton1.Text = "&Sueldos y Jornales"
        Me.IniciarSueldosToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 68)
        '
        'IniciarContabilidadToolStripButton2
        '
        Me.IniciarContabilidadToolStripButton2.Image = My.Resources.Resources.CG
        Me.IniciarContabilidadToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.IniciarContabilidadToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.IniciarContabilidadToolStripButton2.Name = "IniciarContabilidadToolStripButton2"
        Me.IniciarContabilidadToolStripButton2.Size = New System.Drawing.Size(122, 65)
        Me.IniciarContabilidadToolStripButton2.Text = "&Contabilidad General"
        Me.IniciarContabilidadToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 68)
        '
        'HerramientasToolStripButton1
        '
        Me.HerramientasToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator14, Me.BackupDeBaseDeDatosToolStripMenuItem, Me.CambiarLaBaseDeDatosToolStripMenuItem, Me.ToolStripSeparator16, Me.ToolStripMenuItem2, Me.ToolStripSeparator15, Me.ToolStripMenuItem1})
        Me.HerramientasToolStripButton1.Image = My.Resources.Resources.wrench
        Me.HerramientasToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HerramientasToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HerramientasToolStripButton1.Name = "HerramientasToolStripButton1"
        Me.HerramientasToolStripButton1.Size = New System.Drawing.Size(91, 65)
        Me.HerramientasToolStripButton1.Text = "Herramientas"
        Me.HerramientasToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(238, 6)
        '
        'BackupDeBaseDeDatosToolStripMenuItem
        '
        Me.BackupDeBaseDeDatosToolStripMenuItem.Name = "BackupDeBaseDeDatosToolStripMenuItem"
        Me.BackupDeBaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.BackupDeBaseDeDatosToolStripMenuItem.Text = "&Backup de base de datos"
        '
        'CambiarLaBaseDeDatosToolStripMenuItem
        '
        Me.CambiarLaBaseDeDatosToolStripMenuItem.Name = "CambiarLaBaseDeDatosToolStripMenuItem"
        Me.CambiarLaBaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.CambiarLaBaseDeDatosToolStripMenuItem.Text = "&Cambiar la base de datos"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(238, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HerramientasAlterIndexAllRebuildToolStripMenuItem, Me.HerramientasAlerTableIndexAllReorganizeToolStripMenuItem, Me.HerramientasSETCOMPATIBILITYLEVEL100ToolStripMenuItem, Me.ToolStripSeparator17, Me.EstablecerRelacionesToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(241, 22)
        Me.ToolStripMenuItem2.Text = "Tools para Base de datos"
        '
        'HerramientasAlterIndexAllRebuildToolStripMenuItem
        '
        Me.HerramientasAlterIndexAllRebuildToolStripMenuItem.Name = "HerramientasAlterIndexAllRebuildToolStripMenuItem"
        Me.HerramientasAlterIndexAllRebuildToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.HerramientasAlterIndexAllRebuildToolStripMenuItem.Text = "ALTER INDEX ALL REBUILD"
        '
        'HerramientasAlerTableIndexAllReorganizeToolStripMenuItem
        '
        Me.HerramientasAlerTableIndexAllReorganizeToolStripMenuItem.Name = "HerramientasAlerTableIndexAllReorganizeToolStripMenuItem"
        Me.HerramientasAlerTableIndexAllReorganizeToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.HerramientasAlerTableIndexAllReorganizeToolStripMenuItem.Text = "ALTER INDEX ALL REORGANIZE"
        '
        'HerramientasSETCOMPATIBILITYLEVEL100ToolStripMenuItem
        '
        Me.HerramientasSETCOMPATIBILITYLEVEL100ToolStripMenuItem.Name = "HerramientasSETCOMPATIBILITYLEVEL100ToolStripMenuItem"
        Me.HerramientasSETCOMPATIBILITYLEVEL100ToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.HerramientasSETCOMPATIBILITYLEVEL100ToolStripMenuItem.Text = "SET COMPATIBILITY_LEVEL = 100"
        '
        'EstablecerRelacionesToolStripMenuItem
        '
        Me.EstablecerRelacionesToolStripMenuItem.Name = "EstablecerRelacionesToolStripMenuItem"
        Me.EstablecerRelacionesToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.EstablecerRelacionesToolStripMenuItem.Text = "Establecer relaciones"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(238, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenerarPedidocsrToolStripMenuItem, Me.ConvertirAlFormatoPkcs12ToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(241, 22)
        Me.ToolStripMenuItem1.Text = "Generar certificado digital X.509"
        '
        'GenerarPedidocsrToolStripMenuItem
        '
        Me.GenerarPedidocsrToolStripMenuItem.Name = "GenerarPedidocsrToolStripMenuItem"
        Me.GenerarPedidocsrToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.GenerarPedidocsrToolStripMenuItem.Text = "Generar pedido.csr"
        '
        'ConvertirAlFormatoPkcs12ToolStripMenuItem
        '
        Me.ConvertirAlFormatoPkcs12ToolStripMenuItem.Name = "ConvertirAlFormatoPkcs12ToolStripMenuItem"
        Me.ConvertirAlFormatoPkcs12ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ConvertirAlFormatoPkcs12ToolStripMenuItem.Text = "Convertir al formato pkcs12"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 68)
        '
        'AyudaToolStripButton1
        '
        Me.AyudaToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LicenciaToolStripMenuItem, Me.AyudaExtenderLicenciaToolStripMenuItem, Me.ToolStripSeparator13, Me.ControlDeVersiónToolStripMenuItem, Me.DescargaActualizaciónToolStripMenuItem, Me.ToolStripSeparator12, Me.NovedadesDeLaVersiónToolStripMenuItem})
        Me.AyudaToolStripButton1.Image = My.Resources.Resources.shell32_281
        Me.AyudaToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AyudaToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AyudaToolStripButton1.Name = "AyudaToolStripButton1"
        Me.AyudaToolStripButton1.Size = New System.Drawing.Size(87, 65)
        Me.AyudaToolStripButton1.Text = "     &Ayuda      "
        Me.AyudaToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LicenciaToolStripMenuItem
        '
        Me.LicenciaToolStripMenuItem.Name = "LicenciaToolStripMenuItem"
        Me.LicenciaToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.LicenciaToolStripMenuItem.Text = "&Licencia"
        '
        'AyudaExtenderLicenciaToolStripMenuItem
        '
        Me.AyudaExtenderLicenciaToolStripMenuItem.Name = "AyudaExtenderLicenciaToolStripMenuItem"
        Me.AyudaExtenderLicenciaToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.AyudaExtenderLicenciaToolStripMenuItem.Text = "&Extender licencia"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(243, 6)
        '
        'ControlDeVersiónToolStripMenuItem
        '
        Me.ControlDeVersiónToolStripMenuItem.Name = "ControlDeVersiónToolStripMenuItem"
        Me.ControlDeVersiónToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ControlDeVersiónToolStripMenuItem.Text = "Control de versión"
        '
        'DescargaActualizaciónToolStripMenuItem
        '
        Me.DescargaActualizaciónToolStripMenuItem.Name = "DescargaActualizaciónToolStripMenuItem"
        Me.DescargaActualizaciónToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.DescargaActualizaciónToolStripMenuItem.Text = "&Descarga de actualización"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(243, 6)
        '
        'NovedadesDeLaVersiónToolStripMenuItem
        '
        Me.NovedadesDeLaVersiónToolStripMenuItem.Name = "NovedadesDeLaVersiónToolStripMenuItem"
        Me.NovedadesDeLaVersiónToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.NovedadesDeLaVersiónToolStripMenuItem.Text = "&Novedades en línea de la versión"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 68)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.shell32_28
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(102, 65)
        Me.ToolStripButton2.Text = "           &Salir            "
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 68)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VERIFICAR_HARDKeyToolStripStatusLabel2, Me.ToolStripStatusLabel1, Me.NombreBaseDatosToolStripStatusLabel2, Me.VersionBaseDatosToolStripStatusLabel3, Me.UsuarioToolStripStatusLabel, Me.ActualizacionToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 514)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 25)
        Me.StatusStrip1.TabIndex = 10100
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
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripStatusLabel1.Text = "DB"
        '
        'NombreBaseDatosToolStripStatusLabel2
        '
        Me.NombreBaseDatosToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.NombreBaseDatosToolStripStatusLabel2.Name = "NombreBaseDatosToolStripStatusLabel2"
        Me.NombreBaseDatosToolStripStatusLabel2.Size = New System.Drawing.Size(25, 20)
        Me.NombreBaseDatosToolStripStatusLabel2.Text = "GT"
        Me.NombreBaseDatosToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VersionBaseDatosToolStripStatusLabel3
        '
        Me.VersionBaseDatosToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.VersionBaseDatosToolStripStatusLabel3.Name = "VersionBaseDatosToolStripStatusLabel3"
        Me.VersionBaseDatosToolStripStatusLabel3.Size = New System.Drawing.Size(52, 20)
        Me.VersionBaseDatosToolStripStatusLabel3.Text = "VER: 1.0"
        Me.VersionBaseDatosToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'ActualizacionToolStripStatusLabel2
        '
        Me.ActualizacionToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ActualizacionToolStripStatusLabel2.Image = My.Resources.Resources.Alert33
        Me.ActualizacionToolStripStatusLabel2.Name = "ActualizacionToolStripStatusLabel2"
        Me.ActualizacionToolStripStatusLabel2.Size = New System.Drawing.Size(156, 20)
        Me.ActualizacionToolStripStatusLabel2.Text = "Actualización disponible"
        Me.ActualizacionToolStripStatusLabel2.Visible = False
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg.ColumnHeadersHeight = 34
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.dgcRegistro, Me.Column2, Me.Column1, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column3})
        Me.dg.Location = New System.Drawing.Point(0, 150)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.RowTemplate.Height = 34
        Me.dg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(984, 364)
        Me.dg.TabIndex = 1
        '
        'Column8
        '
        Me.Column8.DataPropertyName = "REGISTRO"
        Me.Column8.HeaderText = "ID"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 5
        '
        'dgcRegistro
        '
        Me.dgcRegistro.DataPropertyName = "REGISTRO"
        Me.dgcRegistro.HeaderText = "REGISTRO"
        Me.dgcRegistro.Name = "dgcRegistro"
        Me.dgcRegistro.ReadOnly = True
        Me.dgcRegistro.Visible = False
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "CUIT"
        Me.Column2.HeaderText = "CUIT"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "NOMBRE"
        Me.Column1.HeaderText = "NOMBRE"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 300
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "ACTIVIDAD"
        Me.Column4.HeaderText = "ACTIVIDAD"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 300
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "DESCRIPCION_TIPO_CONDICION_IVA"
        Me.Column5.HeaderText = "CONDICION"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 200
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "DESCRIPCION_TIPO_PERSONA"
        Me.Column6.HeaderText = "PERSONA"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 150
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "NOMBRE_PROVINCIA"
        Me.Column7.HeaderText = "PROVINCIA"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 150
        '
        'Column3
        '
        Me.Column3.HeaderText = ""
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 3000
        '
        'txtBuscar
        '
        Me.txtBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscar.Location = New System.Drawing.Point(71, 120)
        Me.txtBuscar.Multiline = True
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(907, 24)
        Me.txtBuscar.TabIndex = 0
        '
        'txtTitulo
        '
        Me.txtTitulo.BackColor = System.Drawing.Color.SteelBlue
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.ForeColor = System.Drawing.Color.White
        Me.txtTitulo.Location = New System.Drawing.Point(0, 0)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(984, 48)
        Me.txtTitulo.TabIndex = 0
        Me.txtTitulo.Text = "Melrilia Contadores Públicos (CP)"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(6, 121)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 20)
        Me.Label1.TabIndex = 10106
        Me.Label1.Text = "Buscar"
        '
        'cmdBuscarCliente
        '
        Me.cmdBuscarCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBuscarCliente.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCliente.BackgroundImage = CType(resources.GetObject("cmdBuscarCliente.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscarCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCliente.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCliente.ImageKey = "(ninguno)"
        Me.cmdBuscarCliente.Location = New System.Drawing.Point(956, 121)
        Me.cmdBuscarCliente.Name = "cmdBuscarCliente"
        Me.cmdBuscarCliente.Size = New System.Drawing.Size(22, 22)
        Me.cmdBuscarCliente.TabIndex = 10105
        Me.cmdBuscarCliente.TabStop = False
        Me.cmdBuscarCliente.UseVisualStyleBackColor = False
        '
        'SalirToolStripButton3
        '
        Me.SalirToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SalirToolStripButton3.Image = CType(resources.GetObject("SalirToolStripButton3.Image"), System.Drawing.Image)
        Me.SalirToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton3.Name = "SalirToolStripButton3"
        Me.SalirToolStripButton3.Size = New System.Drawing.Size(33, 22)
        Me.SalirToolStripButton3.Text = "&Salir"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(242, 6)
        '
        'frmIniciar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(984, 539)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdBuscarCliente)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtBuscar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmIniciar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Melrilia Contadores Públicos (CP)"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SalirToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ArchivosToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TablaCUITSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IniciarSueldosToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IniciarContabilidadToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents IniciarLIToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ParametrosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HerramientasToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BackupDeBaseDeDatosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NombreBaseDatosToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents VersionBaseDatosToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents UsuarioToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExtenderLicenciaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AyudaToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents LicenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlDeVersiónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescargaActualizaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguridadToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CambiarLaBaseDeDatosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NovedadesDeLaVersiónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VERIFICAR_HARDKeyToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents dgcRegistro As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents AyudaExtenderLicenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ActualizacionToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenerarPedidocsrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertirAlFormatoPkcs12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasAlterIndexAllRebuildToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasAlerTableIndexAllReorganizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasSETCOMPATIBILITYLEVEL100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstablecerRelacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
End Class
