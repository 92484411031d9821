Partial Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Legajos_conceptos_fijos_por_concepto))
        Me.tb = New System.Windows.Forms.TabControl()
        Me.TabPageVigencia = New System.Windows.Forms.TabPage()
        Me.dgVigencia = New System.Windows.Forms.DataGridView()
        Me.dgcVigenciaLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaDesde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaHasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaMensaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaVigencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionVigencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaVigencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_vigencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_vigencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_vigencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.TabPageImporte = New System.Windows.Forms.TabPage()
        Me.dgImporte = New System.Windows.Forms.DataGridView()
        Me.dgcImporteLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePorcentaje = New System.Windows.Forms.TabPage()
        Me.dgPorcentaje = New System.Windows.Forms.DataGridView()
        Me.dgcPorcentajeLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajePorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePrecio = New System.Windows.Forms.TabPage()
        Me.dgPrecio = New System.Windows.Forms.DataGridView()
        Me.dgcPrecioLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageCantidad = New System.Windows.Forms.TabPage()
        Me.dgCantidad = New System.Windows.Forms.DataGridView()
        Me.dgcCantidadLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageMonto = New System.Windows.Forms.TabPage()
        Me.dgMonto = New System.Windows.Forms.DataGridView()
        Me.dgcMontoLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_monto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_monto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_monto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageIncluir = New System.Windows.Forms.TabPage()
        Me.dgIncluir = New System.Windows.Forms.DataGridView()
        Me.dgcIncluirLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcIncluirComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaIncluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionIncluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaIncluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_incluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_incluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_incluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageValido = New System.Windows.Forms.TabPage()
        Me.dgValido = New System.Windows.Forms.DataGridView()
        Me.dgcValidoLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoValido = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcValidoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaValido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionValido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaValido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_valido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_valido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_valido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.OpenDlg = New System.Windows.Forms.OpenFileDialog()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.ToolStripActivo = New System.Windows.Forms.ToolStrip()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarActivoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GrupoToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportarExcelToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarExcelToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.cmdBuscarConcepto = New System.Windows.Forms.Button()
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtTotalImporte = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip3 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtTotalPorcentaje = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip4 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtTotalPrecio = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip5 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtTotalCantidad = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip6 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtTotalMonto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tb.SuspendLayout()
        Me.TabPageVigencia.SuspendLayout()
        CType(Me.dgVigencia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageImporte.SuspendLayout()
        CType(Me.dgImporte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePorcentaje.SuspendLayout()
        CType(Me.dgPorcentaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePrecio.SuspendLayout()
        CType(Me.dgPrecio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageCantidad.SuspendLayout()
        CType(Me.dgCantidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageMonto.SuspendLayout()
        CType(Me.dgMonto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageIncluir.SuspendLayout()
        CType(Me.dgIncluir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageValido.SuspendLayout()
        CType(Me.dgValido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStripActivo.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.StatusStrip3.SuspendLayout()
        Me.StatusStrip4.SuspendLayout()
        Me.StatusStrip5.SuspendLayout()
        Me.StatusStrip6.SuspendLayout()
        Me.SuspendLayout()
        '
        'tb
        '
        Me.tb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tb.Controls.Add(Me.TabPageVigencia)
        Me.tb.Controls.Add(Me.TabPageImporte)
        Me.tb.Controls.Add(Me.TabPagePorcentaje)
        Me.tb.Controls.Add(Me.TabPagePrecio)
        Me.tb.Controls.Add(Me.TabPageCantidad)
        Me.tb.Controls.Add(Me.TabPageMonto)
        Me.tb.Controls.Add(Me.TabPageIncluir)
        Me.tb.Controls.Add(Me.TabPageValido)
        Me.tb.Location = New System.Drawing.Point(3, 124)
        Me.tb.Name = "tb"
        Me.tb.SelectedIndex = 0
        Me.tb.Size = New System.Drawing.Size(981, 411)
        Me.tb.TabIndex = 2
        Me.tb.TabStop = False
        '
        'TabPageVigencia
        '
        Me.TabPageVigencia.Controls.Add(Me.dgVigencia)
        Me.TabPageVigencia.Controls.Add(Me.cmdSalir)
        Me.TabPageVigencia.Location = New System.Drawing.Point(4, 22)
        Me.TabPageVigencia.Name = "TabPageVigencia"
        Me.TabPageVigencia.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageVigencia.Size = New System.Drawing.Size(973, 385)
        Me.TabPageVigencia.TabIndex = 0
        Me.TabPageVigencia.Text = "Vigencia"
        Me.TabPageVigencia.UseVisualStyleBackColor = True
        '
        'dgVigencia
        '
        Me.dgVigencia.AllowUserToAddRows = False
        Me.dgVigencia.AllowUserToDeleteRows = False
        Me.dgVigencia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgVigencia.BackgroundColor = System.Drawing.Color.White
        Me.dgVigencia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgVigencia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVigencia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcVigenciaLegajo, Me.dgcVigenciaNombre, Me.dgcVigenciaDesde, Me.dgcVigenciaHasta, Me.dgcVigenciaMensaje, Me.dgcVigenciaComentarios, Me.dgcCategoriaVigencia, Me.dgcSituacionVigencia, Me.dgcAreaVigencia, Me.dgcf_alta_vigencia, Me.dgcf_modi_vigencia, Me.dgcUsuario_vigencia})
        Me.dgVigencia.Location = New System.Drawing.Point(0, 0)
        Me.dgVigencia.Name = "dgVigencia"
        Me.dgVigencia.ReadOnly = True
        Me.dgVigencia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgVigencia.Size = New System.Drawing.Size(970, 385)
        Me.dgVigencia.TabIndex = 3
        '
        'dgcVigenciaLegajo
        '
        Me.dgcVigenciaLegajo.DataPropertyName = "LEGAJO"
        Me.dgcVigenciaLegajo.HeaderText = "LEGAJO"
        Me.dgcVigenciaLegajo.Name = "dgcVigenciaLegajo"
        Me.dgcVigenciaLegajo.ReadOnly = True
        '
        'dgcVigenciaNombre
        '
        Me.dgcVigenciaNombre.DataPropertyName = "NOMBRE"
        Me.dgcVigenciaNombre.HeaderText = "NOMBRE"
        Me.dgcVigenciaNombre.Name = "dgcVigenciaNombre"
        Me.dgcVigenciaNombre.ReadOnly = True
        Me.dgcVigenciaNombre.Width = 250
        '
        'dgcVigenciaDesde
        '
        Me.dgcVigenciaDesde.DataPropertyName = "VIGENCIA_DESDE"
        Me.dgcVigenciaDesde.HeaderText = "DESDE"
        Me.dgcVigenciaDesde.Name = "dgcVigenciaDesde"
        Me.dgcVigenciaDesde.ReadOnly = True
        '
        'dgcVigenciaHasta
        '
        Me.dgcVigenciaHasta.DataPropertyName = "VIGENCIA_HASTA"
        Me.dgcVigenciaHasta.HeaderText = "HASTA"
        Me.dgcVigenciaHasta.Name = "dgcVigenciaHasta"
        Me.dgcVigenciaHasta.ReadOnly = True
        '
        'dgcVigenciaMensaje
        '
        Me.dgcVigenciaMensaje.DataPropertyName = "MENSAJE"
        Me.dgcVigenciaMensaje.HeaderText = "MENSAJE"
        Me.dgcVigenciaMensaje.Name = "dgcVigenciaMensaje"
        Me.dgcVigenciaMensaje.ReadOnly = True
        Me.dgcVigenciaMensaje.Width = 300
        '
        'dgcVigenciaComentarios
        '
        Me.dgcVigenciaComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcVigenciaComentarios.HeaderText = "COMENTARIOS"
        Me.dgcVigenciaComentarios.Name = "dgcVigenciaComentarios"
        Me.dgcVigenciaComentarios.ReadOnly = True
        Me.dgcVigenciaComentarios.Width = 350
        '
        'dgcCategoriaVigencia
        '
        Me.dgcCategoriaVigencia.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaVigencia.HeaderText = "CATEGORIA"
        Me.dgcCategoriaVigencia.Name = "dgcCategoriaVigencia"
        Me.dgcCategoriaVigencia.ReadOnly = True
        Me.dgcCategoriaVigencia.Width = 150
        '
        'dgcSituacionVigencia
        '
        Me.dgcSituacionVigencia.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionVigencia.HeaderText = "SITUACION"
        Me.dgcSituacionVigencia.Name = "dgcSituacionVigencia"
        Me.dgcSituacionVigencia.ReadOnly = True
        Me.dgcSituacionVigencia.Width = 150
        '
        'dgcAreaVigencia
        '
        Me.dgcAreaVigencia.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaVigencia.HeaderText = "AREA"
        Me.dgcAreaVigencia.Name = "dgcAreaVigencia"
        Me.dgcAreaVigencia.ReadOnly = True
        Me.dgcAreaVigencia.Width = 150
        '
        'dgcf_alta_vigencia
        '
        Me.dgcf_alta_vigencia.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle1.Format = "d"
        Me.dgcf_alta_vigencia.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcf_alta_vigencia.HeaderText = "F. ALTA"
        Me.dgcf_alta_vigencia.Name = "dgcf_alta_vigencia"
        Me.dgcf_alta_vigencia.ReadOnly = True
        '
        'dgcf_modi_vigencia
        '
        Me.dgcf_modi_vigencia.DataPropertyName = "F_MODI"
        DataGridViewCellStyle2.Format = "d"
        Me.dgcf_modi_vigencia.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcf_modi_vigencia.HeaderText = "F.MODIF."
        Me.dgcf_modi_vigencia.Name = "dgcf_modi_vigencia"
        Me.dgcf_modi_vigencia.ReadOnly = True
        '
        'dgcUsuario_vigencia
        '
        Me.dgcUsuario_vigencia.DataPropertyName = "USUARIO"
        Me.dgcUsuario_vigencia.HeaderText = "USUARIO"
        Me.dgcUsuario_vigencia.Name = "dgcUsuario_vigencia"
        Me.dgcUsuario_vigencia.ReadOnly = True
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(344, 93)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(75, 23)
        Me.cmdSalir.TabIndex = 4
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'TabPageImporte
        '
        Me.TabPageImporte.Controls.Add(Me.StatusStrip2)
        Me.TabPageImporte.Controls.Add(Me.dgImporte)
        Me.TabPageImporte.Location = New System.Drawing.Point(4, 22)
        Me.TabPageImporte.Name = "TabPageImporte"
        Me.TabPageImporte.Size = New System.Drawing.Size(973, 385)
        Me.TabPageImporte.TabIndex = 2
        Me.TabPageImporte.Text = "Importe"
        Me.TabPageImporte.UseVisualStyleBackColor = True
        '
        'dgImporte
        '
        Me.dgImporte.AllowUserToAddRows = False
        Me.dgImporte.AllowUserToDeleteRows = False
        Me.dgImporte.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgImporte.BackgroundColor = System.Drawing.Color.White
        Me.dgImporte.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgImporte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgImporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcImporteLegajo, Me.dgcImporteNombre, Me.dgcImporteImporte, Me.dgcImporteComentarios, Me.dgcCategoriaImporte, Me.dgcSituacionImporte, Me.dgcAreaImporte, Me.dgcf_alta_importe, Me.dgcf_modi_importe, Me.dgcUsuario_importe})
        Me.dgImporte.Location = New System.Drawing.Point(0, 0)
        Me.dgImporte.Name = "dgImporte"
        Me.dgImporte.ReadOnly = True
        Me.dgImporte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgImporte.Size = New System.Drawing.Size(970, 358)
        Me.dgImporte.TabIndex = 3
        '
        'dgcImporteLegajo
        '
        Me.dgcImporteLegajo.DataPropertyName = "LEGAJO"
        Me.dgcImporteLegajo.HeaderText = "LEGAJO"
        Me.dgcImporteLegajo.Name = "dgcImporteLegajo"
        Me.dgcImporteLegajo.ReadOnly = True
        '
        'dgcImporteNombre
        '
        Me.dgcImporteNombre.DataPropertyName = "NOMBRE"
        Me.dgcImporteNombre.HeaderText = "NOMBRE"
        Me.dgcImporteNombre.Name = "dgcImporteNombre"
        Me.dgcImporteNombre.ReadOnly = True
        Me.dgcImporteNombre.Width = 250
        '
        'dgcImporteImporte
        '
        Me.dgcImporteImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "#,##0.00########"
        Me.dgcImporteImporte.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcImporteImporte.HeaderText = "IMPORTE"
        Me.dgcImporteImporte.Name = "dgcImporteImporte"
        Me.dgcImporteImporte.ReadOnly = True
        '
        'dgcImporteComentarios
        '
        Me.dgcImporteComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcImporteComentarios.HeaderText = "COMENTARIOS"
        Me.dgcImporteComentarios.Name = "dgcImporteComentarios"
        Me.dgcImporteComentarios.ReadOnly = True
        Me.dgcImporteComentarios.Width = 350
        '
        'dgcCategoriaImporte
        '
        Me.dgcCategoriaImporte.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaImporte.HeaderText = "CATEGORIA"
        Me.dgcCategoriaImporte.Name = "dgcCategoriaImporte"
        Me.dgcCategoriaImporte.ReadOnly = True
        Me.dgcCategoriaImporte.Width = 150
        '
        'dgcSituacionImporte
        '
        Me.dgcSituacionImporte.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionImporte.HeaderText = "SITUACION"
        Me.dgcSituacionImporte.Name = "dgcSituacionImporte"
        Me.dgcSituacionImporte.ReadOnly = True
        Me.dgcSituacionImporte.Width = 150
        '
        'dgcAreaImporte
        '
        Me.dgcAreaImporte.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaImporte.HeaderText = "AREA"
        Me.dgcAreaImporte.Name = "dgcAreaImporte"
        Me.dgcAreaImporte.ReadOnly = True
        Me.dgcAreaImporte.Width = 150
        '
        'dgcf_alta_importe
        '
        Me.dgcf_alta_importe.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle4.Format = "d"
        Me.dgcf_alta_importe.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcf_alta_importe.HeaderText = "F.ALTA"
        Me.dgcf_alta_importe.Name = "dgcf_alta_importe"
        Me.dgcf_alta_importe.ReadOnly = True
        '
        'dgcf_modi_importe
        '
        Me.dgcf_modi_importe.DataPropertyName = "F_MODI"
        DataGridViewCellStyle5.Format = "d"
        Me.dgcf_modi_importe.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcf_modi_importe.HeaderText = "F.MODIF."
        Me.dgcf_modi_importe.Name = "dgcf_modi_importe"
        Me.dgcf_modi_importe.ReadOnly = True
        '
        'dgcUsuario_importe
        '
        Me.dgcUsuario_importe.DataPropertyName = "USUARIO"
        Me.dgcUsuario_importe.HeaderText = "USUARIO"
        Me.dgcUsuario_importe.Name = "dgcUsuario_importe"
        Me.dgcUsuario_importe.ReadOnly = True
        '
        'TabPagePorcentaje
        '
        Me.TabPagePorcentaje.Controls.Add(Me.StatusStrip3)
        Me.TabPagePorcentaje.Controls.Add(Me.dgPorcentaje)
        Me.TabPagePorcentaje.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePorcentaje.Name = "TabPagePorcentaje"
        Me.TabPagePorcentaje.Size = New System.Drawing.Size(973, 385)
        Me.TabPagePorcentaje.TabIndex = 3
        Me.TabPagePorcentaje.Text = "Porcentaje"
        Me.TabPagePorcentaje.UseVisualStyleBackColor = True
        '
        'dgPorcentaje
        '
        Me.dgPorcentaje.AllowUserToAddRows = False
        Me.dgPorcentaje.AllowUserToDeleteRows = False
        Me.dgPorcentaje.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPorcentaje.BackgroundColor = System.Drawing.Color.White
        Me.dgPorcentaje.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgPorcentaje.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPorcentaje.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPorcentajeLegajo, Me.dgcPorcentajeNombre, Me.dgcPorcentajePorcentaje, Me.dgcPorcentajeComentarios, Me.dgcCategoriaPorcentaje, Me.dgcSituacionPorcentaje, Me.dgcAreaPorcentaje, Me.dgcf_alta_porcentaje, Me.dgcf_modi_porcentaje, Me.dgcUsuario_porcentaje})
        Me.dgPorcentaje.Location = New System.Drawing.Point(0, 0)
        Me.dgPorcentaje.Name = "dgPorcentaje"
        Me.dgPorcentaje.ReadOnly = True
        Me.dgPorcentaje.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPorcentaje.Size = New System.Drawing.Size(970, 358)
        Me.dgPorcentaje.TabIndex = 0
        '
        'dgcPorcentajeLegajo
        '
        Me.dgcPorcentajeLegajo.DataPropertyName = "LEGAJO"
        Me.dgcPorcentajeLegajo.HeaderText = "LEGAJO"
        Me.dgcPorcentajeLegajo.Name = "dgcPorcentajeLegajo"
        Me.dgcPorcentajeLegajo.ReadOnly = True
        '
        'dgcPorcentajeNombre
        '
        Me.dgcPorcentajeNombre.DataPropertyName = "NOMBRE"
        Me.dgcPorcentajeNombre.HeaderText = "NOMBRE"
        Me.dgcPorcentajeNombre.Name = "dgcPorcentajeNombre"
        Me.dgcPorcentajeNombre.ReadOnly = True
        Me.dgcPorcentajeNombre.Width = 250
        '
        'dgcPorcentajePorcentaje
        '
        Me.dgcPorcentajePorcentaje.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "#,##0.00########"
        Me.dgcPorcentajePorcentaje.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcPorcentajePorcentaje.HeaderText = "PORCENTAJE"
        Me.dgcPorcentajePorcentaje.Name = "dgcPorcentajePorcentaje"
        Me.dgcPorcentajePorcentaje.ReadOnly = True
        '
        'dgcPorcentajeComentarios
        '
        Me.dgcPorcentajeComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcPorcentajeComentarios.HeaderText = "COMENTARIOS"
        Me.dgcPorcentajeComentarios.Name = "dgcPorcentajeComentarios"
        Me.dgcPorcentajeComentarios.ReadOnly = True
        Me.dgcPorcentajeComentarios.Width = 350
        '
        'dgcCategoriaPorcentaje
        '
        Me.dgcCategoriaPorcentaje.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaPorcentaje.HeaderText = "CATEGORIA"
        Me.dgcCategoriaPorcentaje.Name = "dgcCategoriaPorcentaje"
        Me.dgcCategoriaPorcentaje.ReadOnly = True
        Me.dgcCategoriaPorcentaje.Width = 150
        '
        'dgcSituacionPorcentaje
        '
        Me.dgcSituacionPorcentaje.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionPorcentaje.HeaderText = "SITUACION"
        Me.dgcSituacionPorcentaje.Name = "dgcSituacionPorcentaje"
        Me.dgcSituacionPorcentaje.ReadOnly = True
        Me.dgcSituacionPorcentaje.Width = 150
        '
        'dgcAreaPorcentaje
        '
        Me.dgcAreaPorcentaje.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaPorcentaje.HeaderText = "AREA"
        Me.dgcAreaPorcentaje.Name = "dgcAreaPorcentaje"
        Me.dgcAreaPorcentaje.ReadOnly = True
        Me.dgcAreaPorcentaje.Width = 150
        '
        'dgcf_alta_porcentaje
        '
        Me.dgcf_alta_porcentaje.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle7.Format = "d"
        Me.dgcf_alta_porcentaje.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcf_alta_porcentaje.HeaderText = "F.ALTA"
        Me.dgcf_alta_porcentaje.Name = "dgcf_alta_porcentaje"
        Me.dgcf_alta_porcentaje.ReadOnly = True
        '
        'dgcf_modi_porcentaje
        '
        Me.dgcf_modi_porcentaje.DataPropertyName = "F_MODI"
        DataGridViewCellStyle8.Format = "d"
        Me.dgcf_modi_porcentaje.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcf_modi_porcentaje.HeaderText = "F.MODIF"
        Me.dgcf_modi_porcentaje.Name = "dgcf_modi_porcentaje"
        Me.dgcf_modi_porcentaje.ReadOnly = True
        '
        'dgcUsuario_porcentaje
        '
        Me.dgcUsuario_porcentaje.DataPropertyName = "USUARIO"
        Me.dgcUsuario_porcentaje.HeaderText = "USUARIO"
        Me.dgcUsuario_porcentaje.Name = "dgcUsuario_porcentaje"
        Me.dgcUsuario_porcentaje.ReadOnly = True
        '
        'TabPagePrecio
        '
        Me.TabPagePrecio.Controls.Add(Me.StatusStrip4)
        Me.TabPagePrecio.Controls.Add(Me.dgPrecio)
        Me.TabPagePrecio.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePrecio.Name = "TabPagePrecio"
        Me.TabPagePrecio.Size = New System.Drawing.Size(973, 385)
        Me.TabPagePrecio.TabIndex = 4
        Me.TabPagePrecio.Text = "Precio"
        Me.TabPagePrecio.UseVisualStyleBackColor = True
        '
        'dgPrecio
        '
        Me.dgPrecio.AllowUserToAddRows = False
        Me.dgPrecio.AllowUserToDeleteRows = False
        Me.dgPrecio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPrecio.BackgroundColor = System.Drawing.Color.White
        Me.dgPrecio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgPrecio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPrecio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPrecioLegajo, Me.dgcPrecioNombre, Me.dgcPrecioPrecio, Me.dgcPrecioComentarios, Me.dgcCategoriaPrecio, Me.dgcSituacionPrecio, Me.dgcAreaPrecio, Me.dgcf_alta_precio, Me.dgcf_modi_precio, Me.dgcUsuario_precio})
        Me.dgPrecio.Location = New System.Drawing.Point(0, 0)
        Me.dgPrecio.Name = "dgPrecio"
        Me.dgPrecio.ReadOnly = True
        Me.dgPrecio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPrecio.Size = New System.Drawing.Size(965, 358)
        Me.dgPrecio.TabIndex = 0
        '
        'dgcPrecioLegajo
        '
        Me.dgcPrecioLegajo.DataPropertyName = "LEGAJO"
        Me.dgcPrecioLegajo.HeaderText = "LEGAJO"
        Me.dgcPrecioLegajo.Name = "dgcPrecioLegajo"
        Me.dgcPrecioLegajo.ReadOnly = True
        '
        'dgcPrecioNombre
        '
        Me.dgcPrecioNombre.DataPropertyName = "NOMBRE"
        Me.dgcPrecioNombre.HeaderText = "NOMBRE"
        Me.dgcPrecioNombre.Name = "dgcPrecioNombre"
        Me.dgcPrecioNombre.ReadOnly = True
        Me.dgcPrecioNombre.Width = 250
        '
        'dgcPrecioPrecio
        '
        Me.dgcPrecioPrecio.DataPropertyName = "PRECIO"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "#,##0.00########"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dgcPrecioPrecio.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcPrecioPrecio.HeaderText = "PRECIO"
        Me.dgcPrecioPrecio.Name = "dgcPrecioPrecio"
        Me.dgcPrecioPrecio.ReadOnly = True
        '
        'dgcPrecioComentarios
        '
        Me.dgcPrecioComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcPrecioComentarios.HeaderText = "COMENTARIOS"
        Me.dgcPrecioComentarios.Name = "dgcPrecioComentarios"
        Me.dgcPrecioComentarios.ReadOnly = True
        Me.dgcPrecioComentarios.Width = 350
        '
        'dgcCategoriaPrecio
        '
        Me.dgcCategoriaPrecio.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaPrecio.HeaderText = "CATEGORIA"
        Me.dgcCategoriaPrecio.Name = "dgcCategoriaPrecio"
        Me.dgcCategoriaPrecio.ReadOnly = True
        Me.dgcCategoriaPrecio.Width = 150
        '
        'dgcSituacionPrecio
        '
        Me.dgcSituacionPrecio.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionPrecio.HeaderText = "SITUACION"
        Me.dgcSituacionPrecio.Name = "dgcSituacionPrecio"
        Me.dgcSituacionPrecio.ReadOnly = True
        Me.dgcSituacionPrecio.Width = 150
        '
        'dgcAreaPrecio
        '
        Me.dgcAreaPrecio.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaPrecio.HeaderText = "AREA"
        Me.dgcAreaPrecio.Name = "dgcAreaPrecio"
        Me.dgcAreaPrecio.ReadOnly = True
        Me.dgcAreaPrecio.Width = 150
        '
        'dgcf_alta_precio
        '
        Me.dgcf_alta_precio.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle10.Format = "d"
        Me.dgcf_alta_precio.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcf_alta_precio.HeaderText = "F.ALTA"
        Me.dgcf_alta_precio.Name = "dgcf_alta_precio"
        Me.dgcf_alta_precio.ReadOnly = True
        '
        'dgcf_modi_precio
        '
        Me.dgcf_modi_precio.DataPropertyName = "F_MODI"
        DataGridViewCellStyle11.Format = "d"
        Me.dgcf_modi_precio.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgcf_modi_precio.HeaderText = "F.MODIF"
        Me.dgcf_modi_precio.Name = "dgcf_modi_precio"
        Me.dgcf_modi_precio.ReadOnly = True
        '
        'dgcUsuario_precio
        '
        Me.dgcUsuario_precio.DataPropertyName = "USUARIO"
        Me.dgcUsuario_precio.HeaderText = "USUARIO"
        Me.dgcUsuario_precio.Name = "dgcUsuario_precio"
        Me.dgcUsuario_precio.ReadOnly = True
        '
        'TabPageCantidad
        '
        Me.TabPageCantidad.Controls.Add(Me.StatusStrip5)
        Me.TabPageCantidad.Controls.Add(Me.dgCantidad)
        Me.TabPageCantidad.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCantidad.Name = "TabPageCantidad"
        Me.TabPageCantidad.Size = New System.Drawing.Size(973, 385)
        Me.TabPageCantidad.TabIndex = 5
        Me.TabPageCantidad.Text = "Cantidad"
        Me.TabPageCantidad.UseVisualStyleBackColor = True
        '
        'dgCantidad
        '
        Me.dgCantidad.AllowUserToAddRows = False
        Me.dgCantidad.AllowUserToDeleteRows = False
        Me.dgCantidad.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgCantidad.BackgroundColor = System.Drawing.Color.White
        Me.dgCantidad.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgCantidad.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCantidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCantidadLegajo, Me.dgcCantidadNombre, Me.dgcCantidadCantidad, Me.dgcCantidadComentarios, Me.dgcCategoriaCantidad, Me.dgcSituacionCantidad, Me.dgcAreaCantidad, Me.dgcf_alta_cantidad, Me.dgcf_modi_cantidad, Me.dgcUsuario_cantidad})
        Me.dgCantidad.Location = New System.Drawing.Point(0, 0)
        Me.dgCantidad.Name = "dgCantidad"
        Me.dgCantidad.ReadOnly = True
        Me.dgCantidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCantidad.Size = New System.Drawing.Size(970, 358)
        Me.dgCantidad.TabIndex = 0
        '
        'dgcCantidadLegajo
        '
        Me.dgcCantidadLegajo.DataPropertyName = "LEGAJO"
        Me.dgcCantidadLegajo.HeaderText = "LEGAJO"
        Me.dgcCantidadLegajo.Name = "dgcCantidadLegajo"
        Me.dgcCantidadLegajo.ReadOnly = True
        '
        'dgcCantidadNombre
        '
        Me.dgcCantidadNombre.DataPropertyName = "NOMBRE"
        Me.dgcCantidadNombre.HeaderText = "NOMBRE"
        Me.dgcCantidadNombre.Name = "dgcCantidadNombre"
        Me.dgcCantidadNombre.ReadOnly = True
        Me.dgcCantidadNombre.Width = 250
        '
        'dgcCantidadCantidad
        '
        Me.dgcCantidadCantidad.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "#,##0.00########"
        Me.dgcCantidadCantidad.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcCantidadCantidad.HeaderText = "CANTIDAD"
        Me.dgcCantidadCantidad.Name = "dgcCantidadCantidad"
        Me.dgcCantidadCantidad.ReadOnly = True
        '
        'dgcCantidadComentarios
        '
        Me.dgcCantidadComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcCantidadComentarios.HeaderText = "COMENTARIOS"
        Me.dgcCantidadComentarios.Name = "dgcCantidadComentarios"
        Me.dgcCantidadComentarios.ReadOnly = True
        Me.dgcCantidadComentarios.Width = 350
        '
        'dgcCategoriaCantidad
        '
        Me.dgcCategoriaCantidad.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaCantidad.HeaderText = "CATEGORIA"
        Me.dgcCategoriaCantidad.Name = "dgcCategoriaCantidad"
        Me.dgcCategoriaCantidad.ReadOnly = True
        Me.dgcCategoriaCantidad.Width = 150
        '
        'dgcSituacionCantidad
        '
        Me.dgcSituacionCantidad.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionCantidad.HeaderText = "SITUACION"
        Me.dgcSituacionCantidad.Name = "dgcSituacionCantidad"
        Me.dgcSituacionCantidad.ReadOnly = True
        Me.dgcSituacionCantidad.Width = 150
        '
        'dgcAreaCantidad
        '
        Me.dgcAreaCantidad.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaCantidad.HeaderText = "AREA"
        Me.dgcAreaCantidad.Name = "dgcAreaCantidad"
        Me.dgcAreaCantidad.ReadOnly = True
        Me.dgcAreaCantidad.Width = 150
        '
        'dgcf_alta_cantidad
        '
        Me.dgcf_alta_cantidad.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle13.Format = "d"
        Me.dgcf_alta_cantidad.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcf_alta_cantidad.HeaderText = "F.ALTA"
        Me.dgcf_alta_cantidad.Name = "dgcf_alta_cantidad"
        Me.dgcf_alta_cantidad.ReadOnly = True
        '
        'dgcf_modi_cantidad
        '
        Me.dgcf_modi_cantidad.DataPropertyName = "F_MODI"
        DataGridViewCellStyle14.Format = "d"
        Me.dgcf_modi_cantidad.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcf_modi_cantidad.HeaderText = "F.MODIF."
        Me.dgcf_modi_cantidad.Name = "dgcf_modi_cantidad"
        Me.dgcf_modi_cantidad.ReadOnly = True
        '
        'dgcUsuario_cantidad
        '
        Me.dgcUsuario_cantidad.DataPropertyName = "USUARIO"
        Me.dgcUsuario_cantidad.HeaderText = "USUARIO"
        Me.dgcUsuario_cantidad.Name = "dgcUsuario_cantidad"
        Me.dgcUsuario_cantidad.ReadOnly = True
        '
        'TabPageMonto
        '
        Me.TabPageMonto.Controls.Add(Me.StatusStrip6)
        Me.TabPageMonto.Controls.Add(Me.dgMonto)
        Me.TabPageMonto.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMonto.Name = "TabPageMonto"
        Me.TabPageMonto.Size = New System.Drawing.Size(973, 385)
        Me.TabPageMonto.TabIndex = 6
        Me.TabPageMonto.Text = "Monto"
        Me.TabPageMonto.UseVisualStyleBackColor = True
        '
        'dgMonto
        '
        Me.dgMonto.AllowUserToAddRows = False
        Me.dgMonto.AllowUserToDeleteRows = False
        Me.dgMonto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgMonto.BackgroundColor = System.Drawing.Color.White
        Me.dgMonto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgMonto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMonto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcMontoLegajo, Me.dgcMontoNombre, Me.dgcMontoMonto, Me.dgcMontoComentarios, Me.dgcCategoriaMonto, Me.dgcSituacionMonto, Me.dgcAreaMonto, Me.dgcf_alta_monto, Me.dgcf_modi_monto, Me.dgcUsuario_monto})
        Me.dgMonto.Location = New System.Drawing.Point(0, 0)
        Me.dgMonto.Name = "dgMonto"
        Me.dgMonto.ReadOnly = True
        Me.dgMonto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMonto.Size = New System.Drawing.Size(970, 358)
        Me.dgMonto.TabIndex = 0
        '
        'dgcMontoLegajo
        '
        Me.dgcMontoLegajo.DataPropertyName = "LEGAJO"
        Me.dgcMontoLegajo.HeaderText = "LEGAJO"
        Me.dgcMontoLegajo.Name = "dgcMontoLegajo"
        Me.dgcMontoLegajo.ReadOnly = True
        '
        'dgcMontoNombre
        '
        Me.dgcMontoNombre.DataPropertyName = "NOMBRE"
        Me.dgcMontoNombre.HeaderText = "NOMBRE"
        Me.dgcMontoNombre.Name = "dgcMontoNombre"
        Me.dgcMontoNombre.ReadOnly = True
        Me.dgcMontoNombre.Width = 250
        '
        'dgcMontoMonto
        '
        Me.dgcMontoMonto.DataPropertyName = "MONTO"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "#,##0.00########"
        Me.dgcMontoMonto.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgcMontoMonto.HeaderText = "MONTO"
        Me.dgcMontoMonto.Name = "dgcMontoMonto"
        Me.dgcMontoMonto.ReadOnly = True
        '
        'dgcMontoComentarios
        '
        Me.dgcMontoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcMontoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcMontoComentarios.Name = "dgcMontoComentarios"
        Me.dgcMontoComentarios.ReadOnly = True
        Me.dgcMontoComentarios.Width = 350
        '
        'dgcCategoriaMonto
        '
        Me.dgcCategoriaMonto.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaMonto.HeaderText = "CATEGORIA"
        Me.dgcCategoriaMonto.Name = "dgcCategoriaMonto"
        Me.dgcCategoriaMonto.ReadOnly = True
        Me.dgcCategoriaMonto.Width = 150
        '
        'dgcSituacionMonto
        '
        Me.dgcSituacionMonto.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionMonto.HeaderText = "SITUACION"
        Me.dgcSituacionMonto.Name = "dgcSituacionMonto"
        Me.dgcSituacionMonto.ReadOnly = True
        Me.dgcSituacionMonto.Width = 150
        '
        'dgcAreaMonto
        '
        Me.dgcAreaMonto.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaMonto.HeaderText = "AREA"
        Me.dgcAreaMonto.Name = "dgcAreaMonto"
        Me.dgcAreaMonto.ReadOnly = True
        Me.dgcAreaMonto.Width = 150
        '
        'dgcf_alta_monto
        '
        Me.dgcf_alta_monto.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle16.Format = "d"
        Me.dgcf_alta_monto.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgcf_alta_monto.HeaderText = "F.ALTA"
        Me.dgcf_alta_monto.Name = "dgcf_alta_monto"
        Me.dgcf_alta_monto.ReadOnly = True
        '
        'dgcf_modi_monto
        '
        Me.dgcf_modi_monto.DataPropertyName = "F_MODI"
        DataGridViewCellStyle17.Format = "d"
        Me.dgcf_modi_monto.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgcf_modi_monto.HeaderText = "F.MODIF"
        Me.dgcf_modi_monto.Name = "dgcf_modi_monto"
        Me.dgcf_modi_monto.ReadOnly = True
        '
        'dgcUsuario_monto
        '
        Me.dgcUsuario_monto.DataPropertyName = "USUARIO"
        Me.dgcUsuario_monto.HeaderText = "USUARIO"
        Me.dgcUsuario_monto.Name = "dgcUsuario_monto"
        Me.dgcUsuario_monto.ReadOnly = True
        '
        'TabPageIncluir
        '
        Me.TabPageIncluir.Controls.Add(Me.dgIncluir)
        Me.TabPageIncluir.Location = New System.Drawing.Point(4, 22)
        Me.TabPageIncluir.Name = "TabPageIncluir"
        Me.TabPageIncluir.Size = New System.Drawing.Size(973, 385)
        Me.TabPageIncluir.TabIndex = 9
        Me.TabPageIncluir.Text = "Incluir"
        Me.TabPageIncluir.UseVisualStyleBackColor = True
        '
        'dgIncluir
        '
        Me.dgIncluir.AllowUserToAddRows = False
        Me.dgIncluir.AllowUserToDeleteRows = False
        Me.dgIncluir.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgIncluir.BackgroundColor = System.Drawing.Color.White
        Me.dgIncluir.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgIncluir.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgIncluir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcIncluirLegajo, Me.dgcIncluirNombre, Me.dgcIncluirIncluir, Me.dgcIncluirComentarios, Me.dgcCategoriaIncluir, Me.dgcSituacionIncluir, Me.dgcAreaIncluir, Me.dgcf_alta_incluir, Me.dgcf_modi_incluir, Me.dgcUsuario_incluir})
        Me.dgIncluir.Location = New System.Drawing.Point(0, 0)
        Me.dgIncluir.Name = "dgIncluir"
        Me.dgIncluir.ReadOnly = True
        Me.dgIncluir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgIncluir.Size = New System.Drawing.Size(965, 382)
        Me.dgIncluir.TabIndex = 15
        '
        'dgcIncluirLegajo
        '
        Me.dgcIncluirLegajo.DataPropertyName = "LEGAJO"
        Me.dgcIncluirLegajo.HeaderText = "LEGAJO"
        Me.dgcIncluirLegajo.Name = "dgcIncluirLegajo"
        Me.dgcIncluirLegajo.ReadOnly = True
        '
        'dgcIncluirNombre
        '
        Me.dgcIncluirNombre.DataPropertyName = "NOMBRE"
        Me.dgcIncluirNombre.HeaderText = "NOMBRE"
        Me.dgcIncluirNombre.Name = "dgcIncluirNombre"
        Me.dgcIncluirNombre.ReadOnly = True
        Me.dgcIncluirNombre.Width = 250
        '
        'dgcIncluirIncluir
        '
        Me.dgcIncluirIncluir.DataPropertyName = "INCLUIR"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "0.00########"
        DataGridViewCellStyle18.NullValue = False
        Me.dgcIncluirIncluir.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgcIncluirIncluir.HeaderText = "INCLUIR"
        Me.dgcIncluirIncluir.Name = "dgcIncluirIncluir"
        Me.dgcIncluirIncluir.ReadOnly = True
        Me.dgcIncluirIncluir.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcIncluirIncluir.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgcIncluirComentarios
        '
        Me.dgcIncluirComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcIncluirComentarios.HeaderText = "COMENTARIOS"
        Me.dgcIncluirComentarios.Name = "dgcIncluirComentarios"
        Me.dgcIncluirComentarios.ReadOnly = True
        Me.dgcIncluirComentarios.Width = 350
        '
        'dgcCategoriaIncluir
        '
        Me.dgcCategoriaIncluir.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaIncluir.HeaderText = "CATEGORIA"
        Me.dgcCategoriaIncluir.Name = "dgcCategoriaIncluir"
        Me.dgcCategoriaIncluir.ReadOnly = True
        Me.dgcCategoriaIncluir.Width = 150
        '
        'dgcSituacionIncluir
        '
        Me.dgcSituacionIncluir.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionIncluir.HeaderText = "SITUACION"
        Me.dgcSituacionIncluir.Name = "dgcSituacionIncluir"
        Me.dgcSituacionIncluir.ReadOnly = True
        Me.dgcSituacionIncluir.Width = 150
        '
        'dgcAreaIncluir
        '
        Me.dgcAreaIncluir.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaIncluir.HeaderText = "AREA"
        Me.dgcAreaIncluir.Name = "dgcAreaIncluir"
        Me.dgcAreaIncluir.ReadOnly = True
        Me.dgcAreaIncluir.Width = 150
        '
        'dgcf_alta_incluir
        '
        Me.dgcf_alta_incluir.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle19.Format = "d"
        Me.dgcf_alta_incluir.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgcf_alta_incluir.HeaderText = "F.ALTA"
        Me.dgcf_alta_incluir.Name = "dgcf_alta_incluir"
        Me.dgcf_alta_incluir.ReadOnly = True
        '
        'dgcf_modi_incluir
        '
        Me.dgcf_modi_incluir.DataPropertyName = "F_MODI"
        DataGridViewCellStyle20.Format = "d"
        Me.dgcf_modi_incluir.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgcf_modi_incluir.HeaderText = "F.MODIF"
        Me.dgcf_modi_incluir.Name = "dgcf_modi_incluir"
        Me.dgcf_modi_incluir.ReadOnly = True
        '
        'dgcUsuario_incluir
        '
        Me.dgcUsuario_incluir.DataPropertyName = "USUARIO"
        Me.dgcUsuario_incluir.HeaderText = "USUARIO"
        Me.dgcUsuario_incluir.Name = "dgcUsuario_incluir"
        Me.dgcUsuario_incluir.ReadOnly = True
        '
        'TabPageValido
        '
        Me.TabPageValido.Controls.Add(Me.dgValido)
        Me.TabPageValido.Location = New System.Drawing.Point(4, 22)
        Me.TabPageValido.Name = "TabPageValido"
        Me.TabPageValido.Size = New System.Drawing.Size(973, 385)
        Me.TabPageValido.TabIndex = 8
        Me.TabPageValido.Text = "Valido"
        Me.TabPageValido.UseVisualStyleBackColor = True
        '
        'dgValido
        '
        Me.dgValido.AllowUserToAddRows = False
        Me.dgValido.AllowUserToDeleteRows = False
        Me.dgValido.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgValido.BackgroundColor = System.Drawing.Color.White
        Me.dgValido.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgValido.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgValido.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcValidoLegajo, Me.dgcValidoNombre, Me.dgcValidoValido, Me.dgcValidoComentarios, Me.dgcCategoriaValido, Me.dgcSituacionValido, Me.dgcAreaValido, Me.dgcf_alta_valido, Me.dgcf_modi_valido, Me.dgcUsuario_valido})
        Me.dgValido.Location = New System.Drawing.Point(0, 0)
        Me.dgValido.Name = "dgValido"
        Me.dgValido.ReadOnly = True
        Me.dgValido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgValido.Size = New System.Drawing.Size(965, 382)
        Me.dgValido.TabIndex = 3
        '
        'dgcValidoLegajo
        '
        Me.dgcValidoLegajo.DataPropertyName = "LEGAJO"
        Me.dgcValidoLegajo.HeaderText = "LEGAJO"
        Me.dgcValidoLegajo.Name = "dgcValidoLegajo"
        Me.dgcValidoLegajo.ReadOnly = True
        '
        'dgcValidoNombre
        '
        Me.dgcValidoNombre.DataPropertyName = "NOMBRE"
        Me.dgcValidoNombre.HeaderText = "NOMBRE"
        Me.dgcValidoNombre.Name = "dgcValidoNombre"
        Me.dgcValidoNombre.ReadOnly = True
        Me.dgcValidoNombre.Width = 250
        '
        'dgcValidoValido
        '
        Me.dgcValidoValido.DataPropertyName = "VALIDO"
        Me.dgcValidoValido.HeaderText = "VALIDO"
        Me.dgcValidoValido.Name = "dgcValidoValido"
        Me.dgcValidoValido.ReadOnly = True
        Me.dgcValidoValido.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcValidoValido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgcValidoComentarios
        '
        Me.dgcValidoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcValidoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcValidoComentarios.Name = "dgcValidoComentarios"
        Me.dgcValidoComentarios.ReadOnly = True
        Me.dgcValidoComentarios.Width = 350
        '
        'dgcCategoriaValido
        '
        Me.dgcCategoriaValido.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaValido.HeaderText = "CATEGORIA"
        Me.dgcCategoriaValido.Name = "dgcCategoriaValido"
        Me.dgcCategoriaValido.ReadOnly = True
        Me.dgcCategoriaValido.Width = 150
        '
        'dgcSituacionValido
        '
        Me.dgcSituacionValido.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionValido.HeaderText = "SITUACION"
        Me.dgcSituacionValido.Name = "dgcSituacionValido"
        Me.dgcSituacionValido.ReadOnly = True
        Me.dgcSituacionValido.Width = 150
        '
        'dgcAreaValido
        '
        Me.dgcAreaValido.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaValido.HeaderText = "AREA"
        Me.dgcAreaValido.Name = "dgcAreaValido"
        Me.dgcAreaValido.ReadOnly = True
        Me.dgcAreaValido.Width = 150
        '
        'dgcf_alta_valido
        '
        Me.dgcf_alta_valido.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle21.Format = "d"
        Me.dgcf_alta_valido.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgcf_alta_valido.HeaderText = "F.ALTA"
        Me.dgcf_alta_valido.Name = "dgcf_alta_valido"
        Me.dgcf_alta_valido.ReadOnly = True
        '
        'dgcf_modi_valido
        '
        Me.dgcf_modi_valido.DataPropertyName = "F_MODI"
        DataGridViewCellStyle22.Format = "d"
        Me.dgcf_modi_valido.DefaultCellStyle = DataGridViewCellStyle22
        Me.dgcf_modi_valido.HeaderText = "F.MODIF"
        Me.dgcf_modi_valido.Name = "dgcf_modi_valido"
        Me.dgcf_modi_valido.ReadOnly = True
        '
        'dgcUsuario_valido
        '
        Me.dgcUsuario_valido.DataPropertyName = "USUARIO"
        Me.dgcUsuario_valido.HeaderText = "USUARIO"
        Me.dgcUsuario_valido.Name = "dgcUsuario_valido"
        Me.dgcUsuario_valido.ReadOnly = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'ToolStripProgressBar
        '
        Me.ToolStripProgressBar.Name = "ToolStripProgressBar"
        Me.ToolStripProgressBar.Size = New System.Drawing.Size(500, 18)
        Me.ToolStripProgressBar.Visible = False
        '
        'txtTitulo
        '
        Me.txtTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.ForeColor = System.Drawing.Color.White
        Me.txtTitulo.Location = New System.Drawing.Point(0, 0)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(984, 28)
        Me.txtTitulo.TabIndex = 59
        Me.txtTitulo.Text = "CONCEPTOS FIJOS"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStripActivo
        '
        Me.ToolStripActivo.AutoSize = False
        Me.ToolStripActivo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton, Me.ToolStripSeparator1, Me.ModificarActivoToolStripButton, Me.ToolStripSeparator4, Me.BorrarToolStripButton, Me.ToolStripSeparator2, Me.GrupoToolStripButton2, Me.ToolStripSeparator5, Me.ImportarExcelToolStripButton1, Me.ToolStripSeparator6, Me.ExportarExcelToolStripButton2, Me.ToolStripSeparator7, Me.ImprimirToolStripButton1, Me.ToolStripSeparator3, Me.SalirToolStripButton1})
        Me.ToolStripActivo.Location = New System.Drawing.Point(0, 28)
        Me.ToolStripActivo.Name = "ToolStripActivo"
        Me.ToolStripActivo.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripActivo.Size = New System.Drawing.Size(984, 25)
        Me.ToolStripActivo.TabIndex = 91
        Me.ToolStripActivo.Text = "ToolStrip2"
        '
        'NuevoToolStripButton
        '
        Me.NuevoToolStripButton.Image = CType(resources.GetObject("NuevoToolStripButton.Image"), System.Drawing.Image)
        Me.NuevoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton.Name = "NuevoToolStripButton"
        Me.NuevoToolStripButton.Size = New System.Drawing.Size(62, 22)
        Me.NuevoToolStripButton.Text = "&Nuevo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarActivoToolStripButton
        '
        Me.ModificarActivoToolStripButton.Image = My.Resources.Resources.document_edit
        Me.ModificarActivoToolStripButton.Name = "ModificarActivoToolStripButton"
        Me.ModificarActivoToolStripButton.Size = New System.Drawing.Size(78, 22)
        Me.ModificarActivoToolStripButton.Text = "&Modificar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarToolStripButton
        '
        Me.BorrarToolStripButton.Image = My.Resources.Resources.delete
        Me.BorrarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton.Name = "BorrarToolStripButton"
        Me.BorrarToolStripButton.Size = New System.Drawing.Size(59, 22)
        Me.BorrarToolStripButton.Text = "&Borrar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'GrupoToolStripButton2
        '
        Me.GrupoToolStripButton2.Image = My.Resources.Resources.table_sql_create
        Me.GrupoToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrupoToolStripButton2.Name = "GrupoToolStripButton2"
        Me.GrupoToolStripButton2.Size = New System.Drawing.Size(104, 22)
        Me.GrupoToolStripButton2.Text = "Agregar grupo"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ImportarExcelToolStripButton1
        '
        Me.ImportarExcelToolStripButton1.Image = My.Resources.Resources.Excel
        Me.ImportarExcelToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportarExcelToolStripButton1.Name = "ImportarExcelToolStripButton1"
        Me.ImportarExcelToolStripButton1.Size = New System.Drawing.Size(103, 22)
        Me.ImportarExcelToolStripButton1.Text = "&Importar excel"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ExportarExcelToolStripButton2
        '
        Me.ExportarExcelToolStripButton2.Image = My.Resources.Resources.EXPORTAR_XLSX
        Me.ExportarExcelToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportarExcelToolStripButton2.Name = "ExportarExcelToolStripButton2"
        Me.ExportarExcelToolStripButton2.Size = New System.Drawing.Size(101, 22)
        Me.ExportarExcelToolStripButton2.Text = "&Exportar excel"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ImprimirToolStripButton1
        '
        Me.ImprimirToolStripButton1.Image = My.Resources.Resources.Print
        Me.ImprimirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImprimirToolStripButton1.Name = "ImprimirToolStripButton1"
        Me.ImprimirToolStripButton1.Size = New System.Drawing.Size(73, 22)
        Me.ImprimirToolStripButton1.Text = "&Imprimir"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton1
        '
        Me.SalirToolStripButton1.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton1.Name = "SalirToolStripButton1"
        Me.SalirToolStripButton1.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton1.Text = "&Salir"
        '
        'cmdBuscarConcepto
        '
        Me.cmdBuscarConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarConcepto.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarConcepto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarConcepto.FlatAppearance.BorderSize = 0
        Me.cmdBuscarConcepto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarConcepto.ImageKey = "CP 09.ico"
        Me.cmdBuscarConcepto.Location = New System.Drawing.Point(189, 63)
        Me.cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        Me.cmdBuscarConcepto.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarConcepto.TabIndex = 95
        Me.cmdBuscarConcepto.TabStop = False
        Me.cmdBuscarConcepto.UseVisualStyleBackColor = False
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(220, 63)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(332, 20)
        Me.txtDescripcion.TabIndex = 94
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(113, 63)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(12, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 93
        Me.Label1.Text = "CODIGO"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(0, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(984, 23)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "LEGAJOS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel4, Me.txtTotalImporte})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 361)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(973, 24)
        Me.StatusStrip2.TabIndex = 7
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(39, 19)
        Me.ToolStripStatusLabel4.Text = "TOTAL"
        '
        'txtTotalImporte
        '
        Me.txtTotalImporte.AutoSize = False
        Me.txtTotalImporte.BackColor = System.Drawing.Color.White
        Me.txtTotalImporte.Name = "txtTotalImporte"
        Me.txtTotalImporte.Size = New System.Drawing.Size(100, 19)
        Me.txtTotalImporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip3
        '
        Me.StatusStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.txtTotalPorcentaje})
        Me.StatusStrip3.Location = New System.Drawing.Point(0, 361)
        Me.StatusStrip3.Name = "StatusStrip3"
        Me.StatusStrip3.Size = New System.Drawing.Size(973, 24)
        Me.StatusStrip3.TabIndex = 8
        Me.StatusStrip3.Text = "StatusStrip3"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(39, 19)
        Me.ToolStripStatusLabel3.Text = "TOTAL"
        '
        'txtTotalPorcentaje
        '
        Me.txtTotalPorcentaje.AutoSize = False
        Me.txtTotalPorcentaje.BackColor = System.Drawing.Color.White
        Me.txtTotalPorcentaje.Name = "txtTotalPorcentaje"
        Me.txtTotalPorcentaje.Size = New System.Drawing.Size(100, 19)
        Me.txtTotalPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip4
        '
        Me.StatusStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel5, Me.txtTotalPrecio})
        Me.StatusStrip4.Location = New System.Drawing.Point(0, 361)
        Me.StatusStrip4.Name = "StatusStrip4"
        Me.StatusStrip4.Size = New System.Drawing.Size(973, 24)
        Me.StatusStrip4.TabIndex = 9
        Me.StatusStrip4.Text = "StatusStrip4"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(39, 19)
        Me.ToolStripStatusLabel5.Text = "TOTAL"
        '
        'txtTotalPrecio
        '
        Me.txtTotalPrecio.AutoSize = False
        Me.txtTotalPrecio.BackColor = System.Drawing.Color.White
        Me.txtTotalPrecio.Name = "txtTotalPrecio"
        Me.txtTotalPrecio.Size = New System.Drawing.Size(100, 19)
        Me.txtTotalPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip5
        '
        Me.StatusStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel6, Me.txtTotalCantidad})
        Me.StatusStrip5.Location = New System.Drawing.Point(0, 361)
        Me.StatusStrip5.Name = "StatusStrip5"
        Me.StatusStrip5.Size = New System.Drawing.Size(973, 24)
        Me.StatusStrip5.TabIndex = 10
        Me.StatusStrip5.Text = "StatusStrip5"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(39, 19)
        Me.ToolStripStatusLabel6.Text = "TOTAL"
        '
        'txtTotalCantidad
        '
        Me.txtTotalCantidad.AutoSize = False
        Me.txtTotalCantidad.BackColor = System.Drawing.Color.White
        Me.txtTotalCantidad.Name = "txtTotalCantidad"
        Me.txtTotalCantidad.Size = New System.Drawing.Size(100, 19)
        Me.txtTotalCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip6
        '
        Me.StatusStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel7, Me.txtTotalMonto})
        Me.StatusStrip6.Location = New System.Drawing.Point(0, 361)
        Me.StatusStrip6.Name = "StatusStrip6"
        Me.StatusStrip6.Size = New System.Drawing.Size(973, 24)
        Me.StatusStrip6.TabIndex = 11
        Me.StatusStrip6.Text = "StatusStrip6"
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(39, 19)
        Me.ToolStripStatusLabel7.Text = "TOTAL"
        '
        'txtTotalMonto
        '
        Me.txtTotalMonto.AutoSize = False
        Me.txtTotalMonto.BackColor = System.Drawing.Color.White
        Me.txtTotalMonto.Name = "txtTotalMonto"
        Me.txtTotalMonto.Size = New System.Drawing.Size(100, 19)
        Me.txtTotalMonto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmSJ_Legajos_conceptos_fijos_por_concepto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdBuscarConcepto)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStripActivo)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tb)
        Me.KeyPreview = True
        Me.Name = "frmSJ_Legajos_conceptos_fijos_por_concepto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Conceptos fijos"
        Me.tb.ResumeLayout(False)
        Me.TabPageVigencia.ResumeLayout(False)
        CType(Me.dgVigencia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageImporte.ResumeLayout(False)
        Me.TabPageImporte.PerformLayout()
        CType(Me.dgImporte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePorcentaje.ResumeLayout(False)
        Me.TabPagePorcentaje.PerformLayout()
        CType(Me.dgPorcentaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePrecio.ResumeLayout(False)
        Me.TabPagePrecio.PerformLayout()
        CType(Me.dgPrecio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageCantidad.ResumeLayout(False)
        Me.TabPageCantidad.PerformLayout()
        CType(Me.dgCantidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageMonto.ResumeLayout(False)
        Me.TabPageMonto.PerformLayout()
        CType(Me.dgMonto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageIncluir.ResumeLayout(False)
        CType(Me.dgIncluir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageValido.ResumeLayout(False)
        CType(Me.dgValido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStripActivo.ResumeLayout(False)
        Me.ToolStripActivo.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.StatusStrip3.ResumeLayout(False)
        Me.StatusStrip3.PerformLayout()
        Me.StatusStrip4.ResumeLayout(False)
        Me.StatusStrip4.PerformLayout()
        Me.StatusStrip5.ResumeLayout(False)
        Me.StatusStrip5.PerformLayout()
        Me.StatusStrip6.ResumeLayout(False)
        Me.StatusStrip6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
