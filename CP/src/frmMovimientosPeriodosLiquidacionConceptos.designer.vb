Partial Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMovimientosPeriodosLiquidacionConceptos))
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageActivo = New System.Windows.Forms.TabPage()
        Me.ToolStripActivo = New System.Windows.Forms.ToolStrip()
        Me.NuevoActivoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarActivoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarActivoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip3 = New System.Windows.Forms.StatusStrip()
        Me.CantidadActivoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgActivo = New System.Windows.Forms.DataGridView()
        Me.dgcCodigoActivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcionActivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcComentariosActivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_activo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_activo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_activo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageImporte = New System.Windows.Forms.TabPage()
        Me.ImporteToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoImporteToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarImporteToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarImporteToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip4 = New System.Windows.Forms.StatusStrip()
        Me.CantidadImporteToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalImporteToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgImporte = New System.Windows.Forms.DataGridView()
        Me.dgcImporteCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePorcentaje = New System.Windows.Forms.TabPage()
        Me.PorcentajeToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoPorcentajeToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarPorcentajeToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarPorcentajeToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip5 = New System.Windows.Forms.StatusStrip()
        Me.CantidadPorcentajeToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalPorcentajeToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgPorcentaje = New System.Windows.Forms.DataGridView()
        Me.dgcPorcentajeCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajePorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUuario_porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePrecio = New System.Windows.Forms.TabPage()
        Me.PrecioToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoPrecioToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarPrecioToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarPrecioToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip6 = New System.Windows.Forms.StatusStrip()
        Me.CantidadPrecioToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalPrecioToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgPrecio = New System.Windows.Forms.DataGridView()
        Me.dgcPrecioCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageCantidad = New System.Windows.Forms.TabPage()
        Me.CantidadToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoCantidadToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarCantidadToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarCantidadToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip7 = New System.Windows.Forms.StatusStrip()
        Me.CantidadCantidadToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalCantidadToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgCantidad = New System.Windows.Forms.DataGridView()
        Me.dgcCantidadCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageMonto = New System.Windows.Forms.TabPage()
        Me.MontoToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoMontoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarMontoToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarMontoToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.CantidadMontoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalMontoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgMonto = New System.Windows.Forms.DataGridView()
        Me.dgcMontoCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_monto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_monto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_monto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageIncluir = New System.Windows.Forms.TabPage()
        Me.IncluirToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoIncluirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarIncluirToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarIncluirToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip8 = New System.Windows.Forms.StatusStrip()
        Me.CantidadIncluirToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgIncluir = New System.Windows.Forms.DataGridView()
        Me.dgcIncluirCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcIncluirComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_incluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_inlcuir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_inlcuir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageValido = New System.Windows.Forms.TabPage()
        Me.ValidoToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoValidoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarValidoToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarValidoToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip9 = New System.Windows.Forms.StatusStrip()
        Me.CantidadValidoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgValido = New System.Windows.Forms.DataGridView()
        Me.dgcValidoCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_valido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_valido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_valido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.cmdBuscarPeriodo = New System.Windows.Forms.Button()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.txtDescripcion_periodo = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPageActivo.SuspendLayout()
        Me.ToolStripActivo.SuspendLayout()
        Me.StatusStrip3.SuspendLayout()
        CType(Me.dgActivo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageImporte.SuspendLayout()
        Me.ImporteToolStrip1.SuspendLayout()
        Me.StatusStrip4.SuspendLayout()
        CType(Me.dgImporte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePorcentaje.SuspendLayout()
        Me.PorcentajeToolStrip1.SuspendLayout()
        Me.StatusStrip5.SuspendLayout()
        CType(Me.dgPorcentaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePrecio.SuspendLayout()
        Me.PrecioToolStrip1.SuspendLayout()
        Me.StatusStrip6.SuspendLayout()
        CType(Me.dgPrecio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageCantidad.SuspendLayout()
        Me.CantidadToolStrip1.SuspendLayout()
        Me.StatusStrip7.SuspendLayout()
        CType(Me.dgCantidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageMonto.SuspendLayout()
        Me.MontoToolStrip1.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        CType(Me.dgMonto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageIncluir.SuspendLayout()
        Me.IncluirToolStrip1.SuspendLayout()
        Me.StatusStrip8.SuspendLayout()
        CType(Me.dgIncluir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageValido.SuspendLayout()
        Me.ValidoToolStrip1.SuspendLayout()
        Me.StatusStrip9.SuspendLayout()
        CType(Me.dgValido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageActivo)
        Me.TabControl1.Controls.Add(Me.TabPageImporte)
        Me.TabControl1.Controls.Add(Me.TabPagePorcentaje)
        Me.TabControl1.Controls.Add(Me.TabPagePrecio)
        Me.TabControl1.Controls.Add(Me.TabPageCantidad)
        Me.TabControl1.Controls.Add(Me.TabPageMonto)
        Me.TabControl1.Controls.Add(Me.TabPageIncluir)
        Me.TabControl1.Controls.Add(Me.TabPageValido)
        Me.TabControl1.Location = New System.Drawing.Point(12, 116)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(960, 421)
        Me.TabControl1.TabIndex = 1
        '
        'TabPageActivo
        '
        Me.TabPageActivo.Controls.Add(Me.ToolStripActivo)
        Me.TabPageActivo.Controls.Add(Me.StatusStrip3)
        Me.TabPageActivo.Controls.Add(Me.dgActivo)
        Me.TabPageActivo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageActivo.Name = "TabPageActivo"
        Me.TabPageActivo.Size = New System.Drawing.Size(952, 395)
        Me.TabPageActivo.TabIndex = 9
        Me.TabPageActivo.Text = "Activo"
        Me.TabPageActivo.UseVisualStyleBackColor = True
        '
        'ToolStripActivo
        '
        Me.ToolStripActivo.AutoSize = False
        Me.ToolStripActivo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoActivoToolStripButton, Me.ToolStripSeparator1, Me.ModificarActivoToolStripButton, Me.ToolStripSeparator4, Me.BorrarActivoToolStripButton})
        Me.ToolStripActivo.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripActivo.Name = "ToolStripActivo"
        Me.ToolStripActivo.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripActivo.Size = New System.Drawing.Size(952, 25)
        Me.ToolStripActivo.TabIndex = 89
        Me.ToolStripActivo.Text = "ToolStrip2"
        '
        'NuevoActivoToolStripButton
        '
        Me.NuevoActivoToolStripButton.Image = CType(resources.GetObject("NuevoActivoToolStripButton.Image"), System.Drawing.Image)
        Me.NuevoActivoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoActivoToolStripButton.Name = "NuevoActivoToolStripButton"
        Me.NuevoActivoToolStripButton.Size = New System.Drawing.Size(62, 22)
        Me.NuevoActivoToolStripButton.Text = "&Nuevo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarActivoToolStripButton
        '
        Me.ModificarActivoToolStripButton.Image = My.Resources.Resources.pencil
        Me.ModificarActivoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarActivoToolStripButton.Name = "ModificarActivoToolStripButton"
        Me.ModificarActivoToolStripButton.Size = New System.Drawing.Size(78, 22)
        Me.ModificarActivoToolStripButton.Text = "&Modificar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarActivoToolStripButton
        '
        Me.BorrarActivoToolStripButton.Image = My.Resources.Resources.delete
        Me.BorrarActivoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarActivoToolStripButton.Name = "BorrarActivoToolStripButton"
        Me.BorrarActivoToolStripButton.Size = New System.Drawing.Size(59, 22)
        Me.BorrarActivoToolStripButton.Text = "&Borrar"
        '
        'StatusStrip3
        '
        Me.StatusStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadActivoToolStripStatusLabel})
        Me.StatusStrip3.Location = New System.Drawing.Point(0, 371)
        Me.StatusStrip3.Name = "StatusStrip3"
        Me.StatusStrip3.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip3.TabIndex = 88
        Me.StatusStrip3.Text = "StatusStrip3"
        '
        'CantidadActivoToolStripStatusLabel
        '
        Me.CantidadActivoToolStripStatusLabel.AutoSize = False
        Me.CantidadActivoToolStripStatusLabel.Name = "CantidadActivoToolStripStatusLabel"
        Me.CantidadActivoToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadActivoToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadActivoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgActivo
        '
        Me.dgActivo.AllowUserToAddRows = False
        Me.dgActivo.AllowUserToDeleteRows = False
        Me.dgActivo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgActivo.BackgroundColor = System.Drawing.Color.White
        Me.dgActivo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgActivo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgActivo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCodigoActivo, Me.dgcDescripcionActivo, Me.dgcComentariosActivo, Me.dgcf_alta_activo, Me.dgcf_modi_activo, Me.dgcUsuario_activo, Me.Column18})
        Me.dgActivo.Location = New System.Drawing.Point(6, 28)
        Me.dgActivo.MultiSelect = False
        Me.dgActivo.Name = "dgActivo"
        Me.dgActivo.ReadOnly = True
        Me.dgActivo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgActivo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgActivo.Size = New System.Drawing.Size(943, 340)
        Me.dgActivo.TabIndex = 4
        '
        'dgcCodigoActivo
        '
        Me.dgcCodigoActivo.DataPropertyName = "CODIGO"
        Me.dgcCodigoActivo.HeaderText = "CODIGO"
        Me.dgcCodigoActivo.Name = "dgcCodigoActivo"
        Me.dgcCodigoActivo.ReadOnly = True
        '
        'dgcDescripcionActivo
        '
        Me.dgcDescripcionActivo.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcionActivo.HeaderText = "DESCRIPCION"
        Me.dgcDescripcionActivo.Name = "dgcDescripcionActivo"
        Me.dgcDescripcionActivo.ReadOnly = True
        Me.dgcDescripcionActivo.Width = 250
        '
        'dgcComentariosActivo
        '
        Me.dgcComentariosActivo.DataPropertyName = "COMENTARIOS"
        Me.dgcComentariosActivo.HeaderText = "COMENTARIOS"
        Me.dgcComentariosActivo.Name = "dgcComentariosActivo"
        Me.dgcComentariosActivo.ReadOnly = True
        Me.dgcComentariosActivo.Width = 250
        '
        'dgcf_alta_activo
        '
        Me.dgcf_alta_activo.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle1.Format = "d"
        Me.dgcf_alta_activo.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcf_alta_activo.HeaderText = "F.ALTA"
        Me.dgcf_alta_activo.Name = "dgcf_alta_activo"
        Me.dgcf_alta_activo.ReadOnly = True
        '
        'dgcf_modi_activo
        '
        Me.dgcf_modi_activo.DataPropertyName = "F_MODI"
        DataGridViewCellStyle2.Format = "d"
        Me.dgcf_modi_activo.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcf_modi_activo.HeaderText = "F.MODI"
        Me.dgcf_modi_activo.Name = "dgcf_modi_activo"
        Me.dgcf_modi_activo.ReadOnly = True
        '
        'dgcUsuario_activo
        '
        Me.dgcUsuario_activo.DataPropertyName = "USUARIO"
        Me.dgcUsuario_activo.HeaderText = "USUARIO"
        Me.dgcUsuario_activo.Name = "dgcUsuario_activo"
        Me.dgcUsuario_activo.ReadOnly = True
        '
        'Column18
        '
        Me.Column18.HeaderText = ""
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Width = 3000
        '
        'TabPageImporte
        '
        Me.TabPageImporte.Controls.Add(Me.ImporteToolStrip1)
        Me.TabPageImporte.Controls.Add(Me.StatusStrip4)
        Me.TabPageImporte.Controls.Add(Me.dgImporte)
        Me.TabPageImporte.Location = New System.Drawing.Point(4, 22)
        Me.TabPageImporte.Name = "TabPageImporte"
        Me.TabPageImporte.Size = New System.Drawing.Size(952, 395)
        Me.TabPageImporte.TabIndex = 2
        Me.TabPageImporte.Text = "Importe"
        Me.TabPageImporte.UseVisualStyleBackColor = True
        '
        'ImporteToolStrip1
        '
        Me.ImporteToolStrip1.AutoSize = False
        Me.ImporteToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoImporteToolStripButton1, Me.ToolStripSeparator7, Me.ModificarImporteToolStripButton4, Me.ToolStripSeparator8, Me.BorrarImporteToolStripButton4})
        Me.ImporteToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ImporteToolStrip1.Name = "ImporteToolStrip1"
        Me.ImporteToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ImporteToolStrip1.Size = New System.Drawing.Size(952, 25)
        Me.ImporteToolStrip1.TabIndex = 88
        Me.ImporteToolStrip1.Text = "ToolStrip2"
        '
        'NuevoImporteToolStripButton1
        '
        Me.NuevoImporteToolStripButton1.Image = CType(resources.GetObject("NuevoImporteToolStripButton1.Image"), System.Drawing.Image)
        Me.NuevoImporteToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoImporteToolStripButton1.Name = "NuevoImporteToolStripButton1"
        Me.NuevoImporteToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.NuevoImporteToolStripButton1.Text = "&Nuevo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarImporteToolStripButton4
        '
        Me.ModificarImporteToolStripButton4.Image = CType(resources.GetObject("ModificarImporteToolStripButton4.Image"), System.Drawing.Image)
        Me.ModificarImporteToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarImporteToolStripButton4.Name = "ModificarImporteToolStripButton4"
        Me.ModificarImporteToolStripButton4.Size = New System.Drawing.Size(78, 22)
        Me.ModificarImporteToolStripButton4.Text = "&Modificar"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarImporteToolStripButton4
        '
        Me.BorrarImporteToolStripButton4.Image = My.Resources.Resources.delete
        Me.BorrarImporteToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarImporteToolStripButton4.Name = "BorrarImporteToolStripButton4"
        Me.BorrarImporteToolStripButton4.Size = New System.Drawing.Size(59, 22)
        Me.BorrarImporteToolStripButton4.Text = "&Borrar"
        '
        'StatusStrip4
        '
        Me.StatusStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadImporteToolStripStatusLabel, Me.TotalImporteToolStripStatusLabel})
        Me.StatusStrip4.Location = New System.Drawing.Point(0, 371)
        Me.StatusStrip4.Name = "StatusStrip4"
        Me.StatusStrip4.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip4.TabIndex = 87
        Me.StatusStrip4.Text = "StatusStrip4"
        '
        'CantidadImporteToolStripStatusLabel
        '
        Me.CantidadImporteToolStripStatusLabel.AutoSize = False
        Me.CantidadImporteToolStripStatusLabel.Name = "CantidadImporteToolStripStatusLabel"
        Me.CantidadImporteToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadImporteToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadImporteToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalImporteToolStripStatusLabel
        '
        Me.TotalImporteToolStripStatusLabel.AutoSize = False
        Me.TotalImporteToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.TotalImporteToolStripStatusLabel.Name = "TotalImporteToolStripStatusLabel"
        Me.TotalImporteToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.TotalImporteToolStripStatusLabel.Text = "TOTAL:"
        Me.TotalImporteToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dgImporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcImporteCodigo, Me.dgcImporteDescripcion, Me.dgcImporteImporte, Me.dgcImporteComentarios, Me.dgcf_alta_importe, Me.dgcf_modi_importe, Me.dgcUsuario_importe})
        Me.dgImporte.Location = New System.Drawing.Point(6, 28)
        Me.dgImporte.MultiSelect = False
        Me.dgImporte.Name = "dgImporte"
        Me.dgImporte.ReadOnly = True
        Me.dgImporte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgImporte.Size = New System.Drawing.Size(943, 340)
        Me.dgImporte.TabIndex = 3
        '
        'dgcImporteCodigo
        '
        Me.dgcImporteCodigo.DataPropertyName = "CODIGO"
        Me.dgcImporteCodigo.HeaderText = "CODIGO"
        Me.dgcImporteCodigo.Name = "dgcImporteCodigo"
        Me.dgcImporteCodigo.ReadOnly = True
        '
        'dgcImporteDescripcion
        '
        Me.dgcImporteDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcImporteDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcImporteDescripcion.Name = "dgcImporteDescripcion"
        Me.dgcImporteDescripcion.ReadOnly = True
        Me.dgcImporteDescripcion.Width = 250
        '
        'dgcImporteImporte
        '
        Me.dgcImporteImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "0.00########"
        DataGridViewCellStyle3.NullValue = Nothing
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
        Me.dgcImporteComentarios.Width = 250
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
        Me.dgcf_modi_importe.HeaderText = "F.MODI"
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
        Me.TabPagePorcentaje.Controls.Add(Me.PorcentajeToolStrip1)
        Me.TabPagePorcentaje.Controls.Add(Me.StatusStrip5)
        Me.TabPagePorcentaje.Controls.Add(Me.dgPorcentaje)
        Me.TabPagePorcentaje.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePorcentaje.Name = "TabPagePorcentaje"
        Me.TabPagePorcentaje.Size = New System.Drawing.Size(952, 395)
        Me.TabPagePorcentaje.TabIndex = 3
        Me.TabPagePorcentaje.Text = "Porcentaje"
        Me.TabPagePorcentaje.UseVisualStyleBackColor = True
        '
        'PorcentajeToolStrip1
        '
        Me.PorcentajeToolStrip1.AutoSize = False
        Me.PorcentajeToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoPorcentajeToolStripButton1, Me.ToolStripSeparator13, Me.ModificarPorcentajeToolStripButton4, Me.ToolStripSeparator14, Me.BorrarPorcentajeToolStripButton5})
        Me.PorcentajeToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.PorcentajeToolStrip1.Name = "PorcentajeToolStrip1"
        Me.PorcentajeToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.PorcentajeToolStrip1.Size = New System.Drawing.Size(952, 25)
        Me.PorcentajeToolStrip1.TabIndex = 89
        Me.PorcentajeToolStrip1.Text = "ToolStrip2"
        '
        'NuevoPorcentajeToolStripButton1
        '
        Me.NuevoPorcentajeToolStripButton1.Image = CType(resources.GetObject("NuevoPorcentajeToolStripButton1.Image"), System.Drawing.Image)
        Me.NuevoPorcentajeToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoPorcentajeToolStripButton1.Name = "NuevoPorcentajeToolStripButton1"
        Me.NuevoPorcentajeToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.NuevoPorcentajeToolStripButton1.Text = "&Nuevo"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarPorcentajeToolStripButton4
        '
        Me.ModificarPorcentajeToolStripButton4.Image = CType(resources.GetObject("ModificarPorcentajeToolStripButton4.Image"), System.Drawing.Image)
        Me.ModificarPorcentajeToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarPorcentajeToolStripButton4.Name = "ModificarPorcentajeToolStripButton4"
        Me.ModificarPorcentajeToolStripButton4.Size = New System.Drawing.Size(78, 22)
        Me.ModificarPorcentajeToolStripButton4.Text = "&Modificar"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarPorcentajeToolStripButton5
        '
        Me.BorrarPorcentajeToolStripButton5.Image = My.Resources.Resources.delete
        Me.BorrarPorcentajeToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarPorcentajeToolStripButton5.Name = "BorrarPorcentajeToolStripButton5"
        Me.BorrarPorcentajeToolStripButton5.Size = New System.Drawing.Size(59, 22)
        Me.BorrarPorcentajeToolStripButton5.Text = "&Borrar"
        '
        'StatusStrip5
        '
        Me.StatusStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadPorcentajeToolStripStatusLabel, Me.TotalPorcentajeToolStripStatusLabel})
        Me.StatusStrip5.Location = New System.Drawing.Point(0, 371)
        Me.StatusStrip5.Name = "StatusStrip5"
        Me.StatusStrip5.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip5.TabIndex = 88
        Me.StatusStrip5.Text = "StatusStrip5"
        '
        'CantidadPorcentajeToolStripStatusLabel
        '
        Me.CantidadPorcentajeToolStripStatusLabel.AutoSize = False
        Me.CantidadPorcentajeToolStripStatusLabel.Name = "CantidadPorcentajeToolStripStatusLabel"
        Me.CantidadPorcentajeToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadPorcentajeToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadPorcentajeToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalPorcentajeToolStripStatusLabel
        '
        Me.TotalPorcentajeToolStripStatusLabel.AutoSize = False
        Me.TotalPorcentajeToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.TotalPorcentajeToolStripStatusLabel.Name = "TotalPorcentajeToolStripStatusLabel"
        Me.TotalPorcentajeToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.TotalPorcentajeToolStripStatusLabel.Text = "TOTAL:"
        Me.TotalPorcentajeToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dgPorcentaje.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPorcentajeCodigo, Me.dgcPorcentajeDescripcion, Me.dgcPorcentajePorcentaje, Me.dgcPorcentajeComentarios, Me.dgcf_alta_porcentaje, Me.dgcf_modi_porcentaje, Me.dgcUuario_porcentaje})
        Me.dgPorcentaje.Location = New System.Drawing.Point(6, 28)
        Me.dgPorcentaje.MultiSelect = False
        Me.dgPorcentaje.Name = "dgPorcentaje"
        Me.dgPorcentaje.ReadOnly = True
        Me.dgPorcentaje.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPorcentaje.Size = New System.Drawing.Size(943, 340)
        Me.dgPorcentaje.TabIndex = 0
        '
        'dgcPorcentajeCodigo
        '
        Me.dgcPorcentajeCodigo.DataPropertyName = "CODIGO"
        Me.dgcPorcentajeCodigo.HeaderText = "CODIGO"
        Me.dgcPorcentajeCodigo.Name = "dgcPorcentajeCodigo"
        Me.dgcPorcentajeCodigo.ReadOnly = True
        '
        'dgcPorcentajeDescripcion
        '
        Me.dgcPorcentajeDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcPorcentajeDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcPorcentajeDescripcion.Name = "dgcPorcentajeDescripcion"
        Me.dgcPorcentajeDescripcion.ReadOnly = True
        Me.dgcPorcentajeDescripcion.Width = 250
        '
        'dgcPorcentajePorcentaje
        '
        Me.dgcPorcentajePorcentaje.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.00######"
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
        Me.dgcPorcentajeComentarios.Width = 250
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
        Me.dgcf_modi_porcentaje.HeaderText = "F.MODI"
        Me.dgcf_modi_porcentaje.Name = "dgcf_modi_porcentaje"
        Me.dgcf_modi_porcentaje.ReadOnly = True
        '
        'dgcUuario_porcentaje
        '
        Me.dgcUuario_porcentaje.DataPropertyName = "USUARIO"
        Me.dgcUuario_porcentaje.HeaderText = "USUARIO"
        Me.dgcUuario_porcentaje.Name = "dgcUuario_porcentaje"
        Me.dgcUuario_porcentaje.ReadOnly = True
        '
        'TabPagePrecio
        '
        Me.TabPagePrecio.Controls.Add(Me.PrecioToolStrip1)
        Me.TabPagePrecio.Controls.Add(Me.StatusStrip6)
        Me.TabPagePrecio.Controls.Add(Me.dgPrecio)
        Me.TabPagePrecio.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePrecio.Name = "TabPagePrecio"
        Me.TabPagePrecio.Size = New System.Drawing.Size(952, 395)
        Me.TabPagePrecio.TabIndex = 4
        Me.TabPagePrecio.Text = "Precio"
        Me.TabPagePrecio.UseVisualStyleBackColor = True
        '
        'PrecioToolStrip1
        '
        Me.PrecioToolStrip1.AutoSize = False
        Me.PrecioToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoPrecioToolStripButton1, Me.ToolStripSeparator19, Me.ModificarPrecioToolStripButton4, Me.ToolStripSeparator20, Me.BorrarPrecioToolStripButton5})
        Me.PrecioToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.PrecioToolStrip1.Name = "PrecioToolStrip1"
        Me.PrecioToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.PrecioToolStrip1.Size = New System.Drawing.Size(952, 25)
        Me.PrecioToolStrip1.TabIndex = 88
        Me.PrecioToolStrip1.Text = "ToolStrip2"
        '
        'NuevoPrecioToolStripButton1
        '
        Me.NuevoPrecioToolStripButton1.Image = CType(resources.GetObject("NuevoPrecioToolStripButton1.Image"), System.Drawing.Image)
        Me.NuevoPrecioToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoPrecioToolStripButton1.Name = "NuevoPrecioToolStripButton1"
        Me.NuevoPrecioToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.NuevoPrecioToolStripButton1.Text = "&Nuevo"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarPrecioToolStripButton4
        '
        Me.ModificarPrecioToolStripButton4.Image = CType(resources.GetObject("ModificarPrecioToolStripButton4.Image"), System.Drawing.Image)
        Me.ModificarPrecioToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarPrecioToolStripButton4.Name = "ModificarPrecioToolStripButton4"
        Me.ModificarPrecioToolStripButton4.Size = New System.Drawing.Size(78, 22)
        Me.ModificarPrecioToolStripButton4.Text = "&Modificar"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarPrecioToolStripButton5
        '
        Me.BorrarPrecioToolStripButton5.Image = My.Resources.Resources.delete
        Me.BorrarPrecioToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarPrecioToolStripButton5.Name = "BorrarPrecioToolStripButton5"
        Me.BorrarPrecioToolStripButton5.Size = New System.Drawing.Size(59, 22)
        Me.BorrarPrecioToolStripButton5.Text = "&Borrar"
        '
        'StatusStrip6
        '
        Me.StatusStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadPrecioToolStripStatusLabel, Me.TotalPrecioToolStripStatusLabel})
        Me.StatusStrip6.Location = New System.Drawing.Point(0, 371)
        Me.StatusStrip6.Name = "StatusStrip6"
        Me.StatusStrip6.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip6.TabIndex = 87
        Me.StatusStrip6.Text = "StatusStrip6"
        '
        'CantidadPrecioToolStripStatusLabel
        '
        Me.CantidadPrecioToolStripStatusLabel.AutoSize = False
        Me.CantidadPrecioToolStripStatusLabel.Name = "CantidadPrecioToolStripStatusLabel"
        Me.CantidadPrecioToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadPrecioToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadPrecioToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalPrecioToolStripStatusLabel
        '
        Me.TotalPrecioToolStripStatusLabel.AutoSize = False
        Me.TotalPrecioToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.TotalPrecioToolStripStatusLabel.Name = "TotalPrecioToolStripStatusLabel"
        Me.TotalPrecioToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.TotalPrecioToolStripStatusLabel.Text = "TOTAL:"
        Me.TotalPrecioToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dgPrecio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPrecioCodigo, Me.dgcPrecioDescripcion, Me.dgcPrecioPrecio, Me.dgcPrecioComentarios, Me.dgcf_alta_precio, Me.dgcf_modi_precio, Me.dgcUsuario_precio})
        Me.dgPrecio.Location = New System.Drawing.Point(6, 28)
        Me.dgPrecio.MultiSelect = False
        Me.dgPrecio.Name = "dgPrecio"
        Me.dgPrecio.ReadOnly = True
        Me.dgPrecio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPrecio.Size = New System.Drawing.Size(943, 340)
        Me.dgPrecio.TabIndex = 0
        '
        'dgcPrecioCodigo
        '
        Me.dgcPrecioCodigo.DataPropertyName = "CODIGO"
        Me.dgcPrecioCodigo.HeaderText = "CODIGO"
        Me.dgcPrecioCodigo.Name = "dgcPrecioCodigo"
        Me.dgcPrecioCodigo.ReadOnly = True
        '
        'dgcPrecioDescripcion
        '
        Me.dgcPrecioDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcPrecioDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcPrecioDescripcion.Name = "dgcPrecioDescripcion"
        Me.dgcPrecioDescripcion.ReadOnly = True
        Me.dgcPrecioDescripcion.Width = 250
        '
        'dgcPrecioPrecio
        '
        Me.dgcPrecioPrecio.DataPropertyName = "PRECIO"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "0.00########"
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
        Me.dgcPrecioComentarios.Width = 250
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
        Me.dgcf_modi_precio.HeaderText = "F.MODI"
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
        Me.TabPageCantidad.Controls.Add(Me.CantidadToolStrip1)
        Me.TabPageCantidad.Controls.Add(Me.StatusStrip7)
        Me.TabPageCantidad.Controls.Add(Me.dgCantidad)
        Me.TabPageCantidad.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCantidad.Name = "TabPageCantidad"
        Me.TabPageCantidad.Size = New System.Drawing.Size(952, 395)
        Me.TabPageCantidad.TabIndex = 5
        Me.TabPageCantidad.Text = "Cantidad"
        Me.TabPageCantidad.UseVisualStyleBackColor = True
        '
        'CantidadToolStrip1
        '
        Me.CantidadToolStrip1.AutoSize = False
        Me.CantidadToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoCantidadToolStripButton1, Me.ToolStripSeparator25, Me.ModificarCantidadToolStripButton4, Me.ToolStripSeparator26, Me.BorrarCantidadToolStripButton5})
        Me.CantidadToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.CantidadToolStrip1.Name = "CantidadToolStrip1"
        Me.CantidadToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.CantidadToolStrip1.Size = New System.Drawing.Size(952, 25)
        Me.CantidadToolStrip1.TabIndex = 99
        Me.CantidadToolStrip1.Text = "ToolStrip2"
        '
        'NuevoCantidadToolStripButton1
        '
        Me.NuevoCantidadToolStripButton1.Image = CType(resources.GetObject("NuevoCantidadToolStripButton1.Image"), System.Drawing.Image)
        Me.NuevoCantidadToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoCantidadToolStripButton1.Name = "NuevoCantidadToolStripButton1"
        Me.NuevoCantidadToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.NuevoCantidadToolStripButton1.Text = "&Nuevo"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarCantidadToolStripButton4
        '
        Me.ModificarCantidadToolStripButton4.Image = CType(resources.GetObject("ModificarCantidadToolStripButton4.Image"), System.Drawing.Image)
        Me.ModificarCantidadToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarCantidadToolStripButton4.Name = "ModificarCantidadToolStripButton4"
        Me.ModificarCantidadToolStripButton4.Size = New System.Drawing.Size(78, 22)
        Me.ModificarCantidadToolStripButton4.Text = "&Modificar"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarCantidadToolStripButton5
        '
        Me.BorrarCantidadToolStripButton5.Image = My.Resources.Resources.delete
        Me.BorrarCantidadToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarCantidadToolStripButton5.Name = "BorrarCantidadToolStripButton5"
        Me.BorrarCantidadToolStripButton5.Size = New System.Drawing.Size(59, 22)
        Me.BorrarCantidadToolStripButton5.Text = "&Borrar"
        '
        'StatusStrip7
        '
        Me.StatusStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadCantidadToolStripStatusLabel, Me.TotalCantidadToolStripStatusLabel3})
        Me.StatusStrip7.Location = New System.Drawing.Point(0, 371)
        Me.StatusStrip7.Name = "StatusStrip7"
        Me.StatusStrip7.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip7.TabIndex = 98
        Me.StatusStrip7.Text = "StatusStrip7"
        '
        'CantidadCantidadToolStripStatusLabel
        '
        Me.CantidadCantidadToolStripStatusLabel.AutoSize = False
        Me.CantidadCantidadToolStripStatusLabel.Name = "CantidadCantidadToolStripStatusLabel"
        Me.CantidadCantidadToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadCantidadToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadCantidadToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalCantidadToolStripStatusLabel3
        '
        Me.TotalCantidadToolStripStatusLabel3.AutoSize = False
        Me.TotalCantidadToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.TotalCantidadToolStripStatusLabel3.Name = "TotalCantidadToolStripStatusLabel3"
        Me.TotalCantidadToolStripStatusLabel3.Size = New System.Drawing.Size(200, 19)
        Me.TotalCantidadToolStripStatusLabel3.Text = "TOTAL:"
        Me.TotalCantidadToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dgCantidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCantidadCodigo, Me.dgcCantidadDescripcion, Me.dgcCantidadCantidad, Me.dgcCantidadComentarios, Me.dgcf_alta_cantidad, Me.dgcf_modi_cantidad, Me.dgcUsuario_cantidad})
        Me.dgCantidad.Location = New System.Drawing.Point(6, 28)
        Me.dgCantidad.MultiSelect = False
        Me.dgCantidad.Name = "dgCantidad"
        Me.dgCantidad.ReadOnly = True
        Me.dgCantidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCantidad.Size = New System.Drawing.Size(943, 340)
        Me.dgCantidad.TabIndex = 0
        '
        'dgcCantidadCodigo
        '
        Me.dgcCantidadCodigo.DataPropertyName = "CODIGO"
        Me.dgcCantidadCodigo.HeaderText = "CODIGO"
        Me.dgcCantidadCodigo.Name = "dgcCantidadCodigo"
        Me.dgcCantidadCodigo.ReadOnly = True
        '
        'dgcCantidadDescripcion
        '
        Me.dgcCantidadDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcCantidadDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcCantidadDescripcion.Name = "dgcCantidadDescripcion"
        Me.dgcCantidadDescripcion.ReadOnly = True
        Me.dgcCantidadDescripcion.Width = 250
        '
        'dgcCantidadCantidad
        '
        Me.dgcCantidadCantidad.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "0.00########"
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
        Me.dgcCantidadComentarios.Width = 250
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
        Me.dgcf_modi_cantidad.HeaderText = "F.MODI"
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
        Me.TabPageMonto.Controls.Add(Me.MontoToolStrip1)
        Me.TabPageMonto.Controls.Add(Me.StatusStrip2)
        Me.TabPageMonto.Controls.Add(Me.dgMonto)
        Me.TabPageMonto.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMonto.Name = "TabPageMonto"
        Me.TabPageMonto.Size = New System.Drawing.Size(952, 395)
        Me.TabPageMonto.TabIndex = 6
        Me.TabPageMonto.Text = "Monto"
        Me.TabPageMonto.UseVisualStyleBackColor = True
        '
        'MontoToolStrip1
        '
        Me.MontoToolStrip1.AutoSize = False
        Me.MontoToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoMontoToolStripButton1, Me.ToolStripSeparator31, Me.ModificarMontoToolStripButton4, Me.ToolStripSeparator32, Me.BorrarMontoToolStripButton5})
        Me.MontoToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MontoToolStrip1.Name = "MontoToolStrip1"
        Me.MontoToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MontoToolStrip1.Size = New System.Drawing.Size(952, 25)
        Me.MontoToolStrip1.TabIndex = 99
        Me.MontoToolStrip1.Text = "ToolStrip2"
        '
        'NuevoMontoToolStripButton1
        '
        Me.NuevoMontoToolStripButton1.Image = CType(resources.GetObject("NuevoMontoToolStripButton1.Image"), System.Drawing.Image)
        Me.NuevoMontoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoMontoToolStripButton1.Name = "NuevoMontoToolStripButton1"
        Me.NuevoMontoToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.NuevoMontoToolStripButton1.Text = "&Nuevo"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarMontoToolStripButton4
        '
        Me.ModificarMontoToolStripButton4.Image = CType(resources.GetObject("ModificarMontoToolStripButton4.Image"), System.Drawing.Image)
        Me.ModificarMontoToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarMontoToolStripButton4.Name = "ModificarMontoToolStripButton4"
        Me.ModificarMontoToolStripButton4.Size = New System.Drawing.Size(78, 22)
        Me.ModificarMontoToolStripButton4.Text = "&Modificar"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarMontoToolStripButton5
        '
        Me.BorrarMontoToolStripButton5.Image = My.Resources.Resources.delete
        Me.BorrarMontoToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarMontoToolStripButton5.Name = "BorrarMontoToolStripButton5"
        Me.BorrarMontoToolStripButton5.Size = New System.Drawing.Size(59, 22)
        Me.BorrarMontoToolStripButton5.Text = "&Borrar"
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadMontoToolStripStatusLabel, Me.TotalMontoToolStripStatusLabel})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 371)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip2.TabIndex = 98
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'CantidadMontoToolStripStatusLabel
        '
        Me.CantidadMontoToolStripStatusLabel.AutoSize = False
        Me.CantidadMontoToolStripStatusLabel.Name = "CantidadMontoToolStripStatusLabel"
        Me.CantidadMontoToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadMontoToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadMontoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalMontoToolStripStatusLabel
        '
        Me.TotalMontoToolStripStatusLabel.AutoSize = False
        Me.TotalMontoToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.TotalMontoToolStripStatusLabel.Name = "TotalMontoToolStripStatusLabel"
        Me.TotalMontoToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.TotalMontoToolStripStatusLabel.Text = "TOTAL:"
        Me.TotalMontoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dgMonto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcMontoCodigo, Me.dgcMontoDescripcion, Me.dgcMontoMonto, Me.dgcMontoComentarios, Me.dgcf_alta_monto, Me.dgcf_modi_monto, Me.dgcUsuario_monto})
        Me.dgMonto.Location = New System.Drawing.Point(6, 28)
        Me.dgMonto.MultiSelect = False
        Me.dgMonto.Name = "dgMonto"
        Me.dgMonto.ReadOnly = True
        Me.dgMonto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMonto.Size = New System.Drawing.Size(943, 340)
        Me.dgMonto.TabIndex = 0
        '
        'dgcMontoCodigo
        '
        Me.dgcMontoCodigo.DataPropertyName = "CODIGO"
        Me.dgcMontoCodigo.HeaderText = "CODIGO"
        Me.dgcMontoCodigo.Name = "dgcMontoCodigo"
        Me.dgcMontoCodigo.ReadOnly = True
        '
        'dgcMontoDescripcion
        '
        Me.dgcMontoDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcMontoDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcMontoDescripcion.Name = "dgcMontoDescripcion"
        Me.dgcMontoDescripcion.ReadOnly = True
        Me.dgcMontoDescripcion.Width = 250
        '
        'dgcMontoMonto
        '
        Me.dgcMontoMonto.DataPropertyName = "MONTO"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "0.00########"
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
        Me.dgcMontoComentarios.Width = 250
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
        Me.dgcf_modi_monto.HeaderText = "F.MODI"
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
        Me.TabPageIncluir.Controls.Add(Me.IncluirToolStrip1)
        Me.TabPageIncluir.Controls.Add(Me.StatusStrip8)
        Me.TabPageIncluir.Controls.Add(Me.dgIncluir)
        Me.TabPageIncluir.Location = New System.Drawing.Point(4, 22)
        Me.TabPageIncluir.Name = "TabPageIncluir"
        Me.TabPageIncluir.Size = New System.Drawing.Size(952, 395)
        Me.TabPageIncluir.TabIndex = 7
        Me.TabPageIncluir.Text = "Incluir"
        Me.TabPageIncluir.UseVisualStyleBackColor = True
        '
        'IncluirToolStrip1
        '
        Me.IncluirToolStrip1.AutoSize = False
        Me.IncluirToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoIncluirToolStripButton1, Me.ToolStripSeparator37, Me.ModificarIncluirToolStripButton4, Me.ToolStripSeparator38, Me.BorrarIncluirToolStripButton5})
        Me.IncluirToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.IncluirToolStrip1.Name = "IncluirToolStrip1"
        Me.IncluirToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.IncluirToolStrip1.Size = New System.Drawing.Size(952, 25)
        Me.IncluirToolStrip1.TabIndex = 99
        Me.IncluirToolStrip1.Text = "ToolStrip2"
        '
        'NuevoIncluirToolStripButton1
        '
        Me.NuevoIncluirToolStripButton1.Image = CType(resources.GetObject("NuevoIncluirToolStripButton1.Image"), System.Drawing.Image)
        Me.NuevoIncluirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoIncluirToolStripButton1.Name = "NuevoIncluirToolStripButton1"
        Me.NuevoIncluirToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.NuevoIncluirToolStripButton1.Text = "&Nuevo"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarIncluirToolStripButton4
        '
        Me.ModificarIncluirToolStripButton4.Image = CType(resources.GetObject("ModificarIncluirToolStripButton4.Image"), System.Drawing.Image)
        Me.ModificarIncluirToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarIncluirToolStripButton4.Name = "ModificarIncluirToolStripButton4"
        Me.ModificarIncluirToolStripButton4.Size = New System.Drawing.Size(78, 22)
        Me.ModificarIncluirToolStripButton4.Text = "&Modificar"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarIncluirToolStripButton5
        '
        Me.BorrarIncluirToolStripButton5.Image = My.Resources.Resources.delete
        Me.BorrarIncluirToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarIncluirToolStripButton5.Name = "BorrarIncluirToolStripButton5"
        Me.BorrarIncluirToolStripButton5.Size = New System.Drawing.Size(59, 22)
        Me.BorrarIncluirToolStripButton5.Text = "&Borrar"
        '
        'StatusStrip8
        '
        Me.StatusStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadIncluirToolStripStatusLabel})
        Me.StatusStrip8.Location = New System.Drawing.Point(0, 371)
        Me.StatusStrip8.Name = "StatusStrip8"
        Me.StatusStrip8.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip8.TabIndex = 98
        Me.StatusStrip8.Text = "StatusStrip8"
        '
        'CantidadIncluirToolStripStatusLabel
        '
        Me.CantidadIncluirToolStripStatusLabel.AutoSize = False
        Me.CantidadIncluirToolStripStatusLabel.Name = "CantidadIncluirToolStripStatusLabel"
        Me.CantidadIncluirToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadIncluirToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadIncluirToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dgIncluir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcIncluirCodigo, Me.dgcIncluirDescripcion, Me.dgcIncluirIncluir, Me.dgcIncluirComentarios, Me.dgcf_alta_incluir, Me.dgcf_modi_inlcuir, Me.dgcUsuario_inlcuir})
        Me.dgIncluir.Location = New System.Drawing.Point(4, 28)
        Me.dgIncluir.MultiSelect = False
        Me.dgIncluir.Name = "dgIncluir"
        Me.dgIncluir.ReadOnly = True
        Me.dgIncluir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgIncluir.Size = New System.Drawing.Size(945, 340)
        Me.dgIncluir.TabIndex = 0
        '
        'dgcIncluirCodigo
        '
        Me.dgcIncluirCodigo.DataPropertyName = "CODIGO"
        Me.dgcIncluirCodigo.HeaderText = "CODIGO"
        Me.dgcIncluirCodigo.Name = "dgcIncluirCodigo"
        Me.dgcIncluirCodigo.ReadOnly = True
        '
        'dgcIncluirDescripcion
        '
        Me.dgcIncluirDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcIncluirDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcIncluirDescripcion.Name = "dgcIncluirDescripcion"
        Me.dgcIncluirDescripcion.ReadOnly = True
        Me.dgcIncluirDescripcion.Width = 250
        '
        'dgcIncluirIncluir
        '
        Me.dgcIncluirIncluir.DataPropertyName = "INCLUIR"
        Me.dgcIncluirIncluir.HeaderText = "INCLUIR"
        Me.dgcIncluirIncluir.Name = "dgcIncluirIncluir"
        Me.dgcIncluirIncluir.ReadOnly = True
        Me.dgcIncluirIncluir.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcIncluirIncluir.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcIncluirIncluir.Width = 70
        '
        'dgcIncluirComentarios
        '
        Me.dgcIncluirComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcIncluirComentarios.HeaderText = "COMENTARIOS"
        Me.dgcIncluirComentarios.Name = "dgcIncluirComentarios"
        Me.dgcIncluirComentarios.ReadOnly = True
        Me.dgcIncluirComentarios.Width = 250
        '
        'dgcf_alta_incluir
        '
        Me.dgcf_alta_incluir.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle18.Format = "d"
        Me.dgcf_alta_incluir.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgcf_alta_incluir.HeaderText = "F.ALTA"
        Me.dgcf_alta_incluir.Name = "dgcf_alta_incluir"
        Me.dgcf_alta_incluir.ReadOnly = True
        '
        'dgcf_modi_inlcuir
        '
        Me.dgcf_modi_inlcuir.DataPropertyName = "F_MODI"
        DataGridViewCellStyle19.Format = "d"
        Me.dgcf_modi_inlcuir.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgcf_modi_inlcuir.HeaderText = "F.MODI"
        Me.dgcf_modi_inlcuir.Name = "dgcf_modi_inlcuir"
        Me.dgcf_modi_inlcuir.ReadOnly = True
        '
        'dgcUsuario_inlcuir
        '
        Me.dgcUsuario_inlcuir.DataPropertyName = "USUARIO"
        Me.dgcUsuario_inlcuir.HeaderText = "USUARIO"
        Me.dgcUsuario_inlcuir.Name = "dgcUsuario_inlcuir"
        Me.dgcUsuario_inlcuir.ReadOnly = True
        '
        'TabPageValido
        '
        Me.TabPageValido.Controls.Add(Me.ValidoToolStrip1)
        Me.TabPageValido.Controls.Add(Me.StatusStrip9)
        Me.TabPageValido.Controls.Add(Me.dgValido)
        Me.TabPageValido.Location = New System.Drawing.Point(4, 22)
        Me.TabPageValido.Name = "TabPageValido"
        Me.TabPageValido.Size = New System.Drawing.Size(952, 395)
        Me.TabPageValido.TabIndex = 8
        Me.TabPageValido.Text = "Válido"
        Me.TabPageValido.UseVisualStyleBackColor = True
        '
        'ValidoToolStrip1
        '
        Me.ValidoToolStrip1.AutoSize = False
        Me.ValidoToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoValidoToolStripButton1, Me.ToolStripSeparator43, Me.ModificarValidoToolStripButton4, Me.ToolStripSeparator44, Me.BorrarValidoToolStripButton5})
        Me.ValidoToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ValidoToolStrip1.Name = "ValidoToolStrip1"
        Me.ValidoToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ValidoToolStrip1.Size = New System.Drawing.Size(952, 25)
        Me.ValidoToolStrip1.TabIndex = 99
        Me.ValidoToolStrip1.Text = "ToolStrip2"
        '
        'NuevoValidoToolStripButton1
        '
        Me.NuevoValidoToolStripButton1.Image = CType(resources.GetObject("NuevoValidoToolStripButton1.Image"), System.Drawing.Image)
        Me.NuevoValidoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoValidoToolStripButton1.Name = "NuevoValidoToolStripButton1"
        Me.NuevoValidoToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.NuevoValidoToolStripButton1.Text = "&Nuevo"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarValidoToolStripButton4
        '
        Me.ModificarValidoToolStripButton4.Image = CType(resources.GetObject("ModificarValidoToolStripButton4.Image"), System.Drawing.Image)
        Me.ModificarValidoToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarValidoToolStripButton4.Name = "ModificarValidoToolStripButton4"
        Me.ModificarValidoToolStripButton4.Size = New System.Drawing.Size(78, 22)
        Me.ModificarValidoToolStripButton4.Text = "&Modificar"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        Me.ToolStripSeparator44.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarValidoToolStripButton5
        '
        Me.BorrarValidoToolStripButton5.Image = My.Resources.Resources.delete
        Me.BorrarValidoToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarValidoToolStripButton5.Name = "BorrarValidoToolStripButton5"
        Me.BorrarValidoToolStripButton5.Size = New System.Drawing.Size(59, 22)
        Me.BorrarValidoToolStripButton5.Text = "&Borrar"
        '
        'StatusStrip9
        '
        Me.StatusStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadValidoToolStripStatusLabel})
        Me.StatusStrip9.Location = New System.Drawing.Point(0, 371)
        Me.StatusStrip9.Name = "StatusStrip9"
        Me.StatusStrip9.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip9.TabIndex = 98
        Me.StatusStrip9.Text = "StatusStrip9"
        '
        'CantidadValidoToolStripStatusLabel
        '
        Me.CantidadValidoToolStripStatusLabel.AutoSize = False
        Me.CantidadValidoToolStripStatusLabel.Name = "CantidadValidoToolStripStatusLabel"
        Me.CantidadValidoToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadValidoToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadValidoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dgValido.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcValidoCodigo, Me.dgcValidoDescripcion, Me.dgcValidoComentarios, Me.dgcf_alta_valido, Me.dgcf_modi_valido, Me.dgcUsuario_valido})
        Me.dgValido.Location = New System.Drawing.Point(5, 28)
        Me.dgValido.MultiSelect = False
        Me.dgValido.Name = "dgValido"
        Me.dgValido.ReadOnly = True
        Me.dgValido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgValido.Size = New System.Drawing.Size(944, 340)
        Me.dgValido.TabIndex = 10
        '
        'dgcValidoCodigo
        '
        Me.dgcValidoCodigo.DataPropertyName = "CODIGO"
        Me.dgcValidoCodigo.HeaderText = "CODIGO"
        Me.dgcValidoCodigo.Name = "dgcValidoCodigo"
        Me.dgcValidoCodigo.ReadOnly = True
        '
        'dgcValidoDescripcion
        '
        Me.dgcValidoDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcValidoDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcValidoDescripcion.Name = "dgcValidoDescripcion"
        Me.dgcValidoDescripcion.ReadOnly = True
        Me.dgcValidoDescripcion.Width = 250
        '
        'dgcValidoComentarios
        '
        Me.dgcValidoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcValidoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcValidoComentarios.Name = "dgcValidoComentarios"
        Me.dgcValidoComentarios.ReadOnly = True
        Me.dgcValidoComentarios.Width = 250
        '
        'dgcf_alta_valido
        '
        Me.dgcf_alta_valido.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle20.Format = "d"
        Me.dgcf_alta_valido.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgcf_alta_valido.HeaderText = "F.ALTA"
        Me.dgcf_alta_valido.Name = "dgcf_alta_valido"
        Me.dgcf_alta_valido.ReadOnly = True
        '
        'dgcf_modi_valido
        '
        Me.dgcf_modi_valido.DataPropertyName = "F_MODI"
        DataGridViewCellStyle21.Format = "d"
        Me.dgcf_modi_valido.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgcf_modi_valido.HeaderText = "F.MODI"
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
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(863, 7)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(109, 28)
        Me.cmdSalir.TabIndex = 3
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'cmdBuscarPeriodo
        '
        Me.cmdBuscarPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarPeriodo.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarPeriodo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarPeriodo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarPeriodo.ImageKey = "CP 09.ico"
        Me.cmdBuscarPeriodo.Location = New System.Drawing.Point(205, 74)
        Me.cmdBuscarPeriodo.Name = "cmdBuscarPeriodo"
        Me.cmdBuscarPeriodo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarPeriodo.TabIndex = 14
        Me.cmdBuscarPeriodo.TabStop = False
        Me.cmdBuscarPeriodo.UseVisualStyleBackColor = False
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(118, 77)
        Me.txtPeriodo.Mask = "00/0000-00"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(70, 20)
        Me.txtPeriodo.TabIndex = 0
        '
        'txtDescripcion_periodo
        '
        Me.txtDescripcion_periodo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripcion_periodo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtDescripcion_periodo.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtDescripcion_periodo.Location = New System.Drawing.Point(251, 74)
        Me.txtDescripcion_periodo.Name = "txtDescripcion_periodo"
        Me.txtDescripcion_periodo.Size = New System.Drawing.Size(721, 20)
        Me.txtDescripcion_periodo.TabIndex = 3
        Me.txtDescripcion_periodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTitulo
        '
        Me.txtTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.ForeColor = System.Drawing.Color.White
        Me.txtTitulo.Location = New System.Drawing.Point(0, 0)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(984, 37)
        Me.txtTitulo.TabIndex = 9
        Me.txtTitulo.Text = "CONCEPTOS VARIABLES DEL PERIODO"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 37)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'SalirToolStripButton1
        '
        Me.SalirToolStripButton1.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton1.Name = "SalirToolStripButton1"
        Me.SalirToolStripButton1.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton1.Text = "&Salir"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(9, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "LIQUIDACION"
        '
        'frmMovimientosPeriodosLiquidacionConceptos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.txtDescripcion_periodo)
        Me.Controls.Add(Me.cmdBuscarPeriodo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdSalir)
        Me.KeyPreview = True
        Me.Name = "frmMovimientosPeriodosLiquidacionConceptos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Conceptos variables del período"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageActivo.ResumeLayout(False)
        Me.TabPageActivo.PerformLayout()
        Me.ToolStripActivo.ResumeLayout(False)
        Me.ToolStripActivo.PerformLayout()
        Me.StatusStrip3.ResumeLayout(False)
        Me.StatusStrip3.PerformLayout()
        CType(Me.dgActivo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageImporte.ResumeLayout(False)
        Me.TabPageImporte.PerformLayout()
        Me.ImporteToolStrip1.ResumeLayout(False)
        Me.ImporteToolStrip1.PerformLayout()
        Me.StatusStrip4.ResumeLayout(False)
        Me.StatusStrip4.PerformLayout()
        CType(Me.dgImporte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePorcentaje.ResumeLayout(False)
        Me.TabPagePorcentaje.PerformLayout()
        Me.PorcentajeToolStrip1.ResumeLayout(False)
        Me.PorcentajeToolStrip1.PerformLayout()
        Me.StatusStrip5.ResumeLayout(False)
        Me.StatusStrip5.PerformLayout()
        CType(Me.dgPorcentaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePrecio.ResumeLayout(False)
        Me.TabPagePrecio.PerformLayout()
        Me.PrecioToolStrip1.ResumeLayout(False)
        Me.PrecioToolStrip1.PerformLayout()
        Me.StatusStrip6.ResumeLayout(False)
        Me.StatusStrip6.PerformLayout()
        CType(Me.dgPrecio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageCantidad.ResumeLayout(False)
        Me.TabPageCantidad.PerformLayout()
        Me.CantidadToolStrip1.ResumeLayout(False)
        Me.CantidadToolStrip1.PerformLayout()
        Me.StatusStrip7.ResumeLayout(False)
        Me.StatusStrip7.PerformLayout()
        CType(Me.dgCantidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageMonto.ResumeLayout(False)
        Me.TabPageMonto.PerformLayout()
        Me.MontoToolStrip1.ResumeLayout(False)
        Me.MontoToolStrip1.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        CType(Me.dgMonto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageIncluir.ResumeLayout(False)
        Me.TabPageIncluir.PerformLayout()
        Me.IncluirToolStrip1.ResumeLayout(False)
        Me.IncluirToolStrip1.PerformLayout()
        Me.StatusStrip8.ResumeLayout(False)
        Me.StatusStrip8.PerformLayout()
        CType(Me.dgIncluir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageValido.ResumeLayout(False)
        Me.TabPageValido.PerformLayout()
        Me.ValidoToolStrip1.ResumeLayout(False)
        Me.ValidoToolStrip1.PerformLayout()
        Me.StatusStrip9.ResumeLayout(False)
        Me.StatusStrip9.PerformLayout()
        CType(Me.dgValido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
