Partial Class frmLegajos_conceptos_mensuales_por_legajo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegajos_conceptos_mensuales_por_legajo))
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tc = New System.Windows.Forms.TabControl()
        Me.TabPageActivo = New System.Windows.Forms.TabPage()
        Me.dgActivo = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodoActivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcionActivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActivoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_activo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_activo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_activo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageImporte = New System.Windows.Forms.TabPage()
        Me.dgImporte = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodoImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcusuario_importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePorcentaje = New System.Windows.Forms.TabPage()
        Me.dgPorcentaje = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodoPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajePorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcusuario_porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePrecio = New System.Windows.Forms.TabPage()
        Me.dgPrecio = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodoPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageCantidad = New System.Windows.Forms.TabPage()
        Me.dgCantidad = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodoCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageMonto = New System.Windows.Forms.TabPage()
        Me.dgMonto = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodoMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_monto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_monto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_monto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageIncluir = New System.Windows.Forms.TabPage()
        Me.dgIncluir = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodoIncluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcIncluirComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_incluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_inlcuir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_incluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageValido = New System.Windows.Forms.TabPage()
        Me.dgValido = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodoValido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoValido = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcValidoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta_validez = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi_validez = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario_validez = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.ToolStripActivo = New System.Windows.Forms.ToolStrip()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarActivoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.cmdBuscarConcepto = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tc.SuspendLayout()
        Me.TabPageActivo.SuspendLayout()
        CType(Me.dgActivo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolStripActivo.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripcion.BackColor = System.Drawing.SystemColors.Control
        Me.txtDescripcion.Location = New System.Drawing.Point(189, 63)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(779, 20)
        Me.txtDescripcion.TabIndex = 2
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(82, 63)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(17, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CODIGO"
        '
        'tc
        '
        Me.tc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tc.Controls.Add(Me.TabPageActivo)
        Me.tc.Controls.Add(Me.TabPageImporte)
        Me.tc.Controls.Add(Me.TabPagePorcentaje)
        Me.tc.Controls.Add(Me.TabPagePrecio)
        Me.tc.Controls.Add(Me.TabPageCantidad)
        Me.tc.Controls.Add(Me.TabPageMonto)
        Me.tc.Controls.Add(Me.TabPageIncluir)
        Me.tc.Controls.Add(Me.TabPageValido)
        Me.tc.Location = New System.Drawing.Point(12, 99)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(960, 432)
        Me.tc.TabIndex = 1
        Me.tc.TabStop = False
        '
        'TabPageActivo
        '
        Me.TabPageActivo.Controls.Add(Me.dgActivo)
        Me.TabPageActivo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageActivo.Name = "TabPageActivo"
        Me.TabPageActivo.Size = New System.Drawing.Size(952, 406)
        Me.TabPageActivo.TabIndex = 9
        Me.TabPageActivo.Text = "Activo"
        Me.TabPageActivo.UseVisualStyleBackColor = True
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
        Me.dgActivo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodoActivo, Me.dgcDescripcionActivo, Me.dgcActivoComentarios, Me.dgcf_alta_activo, Me.dgcf_modi_activo, Me.dgcUsuario_activo, Me.Column1})
        Me.dgActivo.Location = New System.Drawing.Point(0, 0)
        Me.dgActivo.Name = "dgActivo"
        Me.dgActivo.ReadOnly = True
        Me.dgActivo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgActivo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgActivo.Size = New System.Drawing.Size(949, 403)
        Me.dgActivo.TabIndex = 4
        '
        'dgcPeriodoActivo
        '
        Me.dgcPeriodoActivo.DataPropertyName = "PERIODO"
        Me.dgcPeriodoActivo.HeaderText = "PERIODO"
        Me.dgcPeriodoActivo.Name = "dgcPeriodoActivo"
        Me.dgcPeriodoActivo.ReadOnly = True
        Me.dgcPeriodoActivo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgcDescripcionActivo
        '
        Me.dgcDescripcionActivo.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcionActivo.HeaderText = "DESCRIPCION"
        Me.dgcDescripcionActivo.Name = "dgcDescripcionActivo"
        Me.dgcDescripcionActivo.ReadOnly = True
        Me.dgcDescripcionActivo.Width = 200
        '
        'dgcActivoComentarios
        '
        Me.dgcActivoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcActivoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcActivoComentarios.Name = "dgcActivoComentarios"
        Me.dgcActivoComentarios.ReadOnly = True
        Me.dgcActivoComentarios.Width = 250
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
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 500
        '
        'TabPageImporte
        '
        Me.TabPageImporte.Controls.Add(Me.dgImporte)
        Me.TabPageImporte.Location = New System.Drawing.Point(4, 22)
        Me.TabPageImporte.Name = "TabPageImporte"
        Me.TabPageImporte.Size = New System.Drawing.Size(952, 406)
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
        Me.dgImporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodoImporte, Me.dgcImporteDescripcion, Me.dgcImporteImporte, Me.dgcImporteComentarios, Me.dgcf_alta_importe, Me.dgcf_modi_importe, Me.dgcusuario_importe})
        Me.dgImporte.Location = New System.Drawing.Point(0, 0)
        Me.dgImporte.Name = "dgImporte"
        Me.dgImporte.ReadOnly = True
        Me.dgImporte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgImporte.Size = New System.Drawing.Size(949, 403)
        Me.dgImporte.TabIndex = 3
        '
        'dgcPeriodoImporte
        '
        Me.dgcPeriodoImporte.DataPropertyName = "PERIODO"
        Me.dgcPeriodoImporte.HeaderText = "PERIODO"
        Me.dgcPeriodoImporte.Name = "dgcPeriodoImporte"
        Me.dgcPeriodoImporte.ReadOnly = True
        '
        'dgcImporteDescripcion
        '
        Me.dgcImporteDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcImporteDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcImporteDescripcion.Name = "dgcImporteDescripcion"
        Me.dgcImporteDescripcion.ReadOnly = True
        Me.dgcImporteDescripcion.Width = 200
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
        'dgcusuario_importe
        '
        Me.dgcusuario_importe.DataPropertyName = "USUARIO"
        Me.dgcusuario_importe.HeaderText = "USUARIO"
        Me.dgcusuario_importe.Name = "dgcusuario_importe"
        Me.dgcusuario_importe.ReadOnly = True
        '
        'TabPagePorcentaje
        '
        Me.TabPagePorcentaje.Controls.Add(Me.dgPorcentaje)
        Me.TabPagePorcentaje.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePorcentaje.Name = "TabPagePorcentaje"
        Me.TabPagePorcentaje.Size = New System.Drawing.Size(952, 406)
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
        Me.dgPorcentaje.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodoPorcentaje, Me.dgcPorcentajeDescripcion, Me.dgcPorcentajePorcentaje, Me.dgcPorcentajeComentarios, Me.dgcf_alta_porcentaje, Me.dgcf_modi_porcentaje, Me.dgcusuario_porcentaje})
        Me.dgPorcentaje.Location = New System.Drawing.Point(0, 0)
        Me.dgPorcentaje.Name = "dgPorcentaje"
        Me.dgPorcentaje.ReadOnly = True
        Me.dgPorcentaje.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPorcentaje.Size = New System.Drawing.Size(952, 403)
        Me.dgPorcentaje.TabIndex = 0
        '
        'dgcPeriodoPorcentaje
        '
        Me.dgcPeriodoPorcentaje.DataPropertyName = "PERIODO"
        Me.dgcPeriodoPorcentaje.HeaderText = "PERIODO"
        Me.dgcPeriodoPorcentaje.Name = "dgcPeriodoPorcentaje"
        Me.dgcPeriodoPorcentaje.ReadOnly = True
        '
        'dgcPorcentajeDescripcion
        '
        Me.dgcPorcentajeDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcPorcentajeDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcPorcentajeDescripcion.Name = "dgcPorcentajeDescripcion"
        Me.dgcPorcentajeDescripcion.ReadOnly = True
        Me.dgcPorcentajeDescripcion.Width = 200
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
        'dgcusuario_porcentaje
        '
        Me.dgcusuario_porcentaje.DataPropertyName = "USUARIO"
        Me.dgcusuario_porcentaje.HeaderText = "USUARIO"
        Me.dgcusuario_porcentaje.Name = "dgcusuario_porcentaje"
        Me.dgcusuario_porcentaje.ReadOnly = True
        '
        'TabPagePrecio
        '
        Me.TabPagePrecio.Controls.Add(Me.dgPrecio)
        Me.TabPagePrecio.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePrecio.Name = "TabPagePrecio"
        Me.TabPagePrecio.Size = New System.Drawing.Size(952, 406)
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
        Me.dgPrecio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodoPrecio, Me.dgcPrecioDescripcion, Me.dgcPrecioPrecio, Me.dgcPrecioComentarios, Me.dgcf_alta_precio, Me.dgcf_modi_precio, Me.dgcUsuario_precio})
        Me.dgPrecio.Location = New System.Drawing.Point(0, 0)
        Me.dgPrecio.Name = "dgPrecio"
        Me.dgPrecio.ReadOnly = True
        Me.dgPrecio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPrecio.Size = New System.Drawing.Size(952, 403)
        Me.dgPrecio.TabIndex = 0
        '
        'dgcPeriodoPrecio
        '
        Me.dgcPeriodoPrecio.DataPropertyName = "PERIODO"
        Me.dgcPeriodoPrecio.HeaderText = "PERIODO"
        Me.dgcPeriodoPrecio.Name = "dgcPeriodoPrecio"
        Me.dgcPeriodoPrecio.ReadOnly = True
        '
        'dgcPrecioDescripcion
        '
        Me.dgcPrecioDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcPrecioDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcPrecioDescripcion.Name = "dgcPrecioDescripcion"
        Me.dgcPrecioDescripcion.ReadOnly = True
        Me.dgcPrecioDescripcion.Width = 200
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
        Me.TabPageCantidad.Controls.Add(Me.dgCantidad)
        Me.TabPageCantidad.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCantidad.Name = "TabPageCantidad"
        Me.TabPageCantidad.Size = New System.Drawing.Size(952, 406)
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
        Me.dgCantidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodoCantidad, Me.dgcCantidadDescripcion, Me.dgcCantidadCantidad, Me.dgcCantidadComentarios, Me.dgcf_alta_cantidad, Me.dgcf_modi_cantidad, Me.dgcUsuario_cantidad})
        Me.dgCantidad.Location = New System.Drawing.Point(0, 0)
        Me.dgCantidad.Name = "dgCantidad"
        Me.dgCantidad.ReadOnly = True
        Me.dgCantidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCantidad.Size = New System.Drawing.Size(949, 403)
        Me.dgCantidad.TabIndex = 0
        '
        'dgcPeriodoCantidad
        '
        Me.dgcPeriodoCantidad.DataPropertyName = "PERIODO"
        Me.dgcPeriodoCantidad.HeaderText = "PERIODO"
        Me.dgcPeriodoCantidad.Name = "dgcPeriodoCantidad"
        Me.dgcPeriodoCantidad.ReadOnly = True
        '
        'dgcCantidadDescripcion
        '
        Me.dgcCantidadDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcCantidadDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcCantidadDescripcion.Name = "dgcCantidadDescripcion"
        Me.dgcCantidadDescripcion.ReadOnly = True
        Me.dgcCantidadDescripcion.Width = 200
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
        Me.dgcCantidadComentarios.Width = 250
        '
        'dgcf_alta_cantidad
        '
        Me.dgcf_alta_cantidad.DataPropertyName = "F_ALTA"
        Me.dgcf_alta_cantidad.HeaderText = "F.ALTA"
        Me.dgcf_alta_cantidad.Name = "dgcf_alta_cantidad"
        Me.dgcf_alta_cantidad.ReadOnly = True
        '
        'dgcf_modi_cantidad
        '
        Me.dgcf_modi_cantidad.DataPropertyName = "F_MODI"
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
        Me.TabPageMonto.Controls.Add(Me.dgMonto)
        Me.TabPageMonto.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMonto.Name = "TabPageMonto"
        Me.TabPageMonto.Size = New System.Drawing.Size(952, 406)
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
        Me.dgMonto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodoMonto, Me.dgcMontoDescripcion, Me.dgcMontoMonto, Me.dgcMontoComentarios, Me.dgcf_alta_monto, Me.dgcf_modi_monto, Me.dgcUsuario_monto})
        Me.dgMonto.Location = New System.Drawing.Point(0, 0)
        Me.dgMonto.Name = "dgMonto"
        Me.dgMonto.ReadOnly = True
        Me.dgMonto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMonto.Size = New System.Drawing.Size(949, 403)
        Me.dgMonto.TabIndex = 0
        '
        'dgcPeriodoMonto
        '
        Me.dgcPeriodoMonto.DataPropertyName = "PERIODO"
        Me.dgcPeriodoMonto.HeaderText = "PERIODO"
        Me.dgcPeriodoMonto.Name = "dgcPeriodoMonto"
        Me.dgcPeriodoMonto.ReadOnly = True
        '
        'dgcMontoDescripcion
        '
        Me.dgcMontoDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcMontoDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcMontoDescripcion.Name = "dgcMontoDescripcion"
        Me.dgcMontoDescripcion.ReadOnly = True
        Me.dgcMontoDescripcion.Width = 200
        '
        'dgcMontoMonto
        '
        Me.dgcMontoMonto.DataPropertyName = "MONTO"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "#,##0.00########"
        Me.dgcMontoMonto.DefaultCellStyle = DataGridViewCellStyle13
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
        Me.dgcf_alta_monto.HeaderText = "F.ALTA"
        Me.dgcf_alta_monto.Name = "dgcf_alta_monto"
        Me.dgcf_alta_monto.ReadOnly = True
        '
        'dgcf_modi_monto
        '
        Me.dgcf_modi_monto.DataPropertyName = "F_MODI"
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
        Me.TabPageIncluir.Controls.Add(Me.dgIncluir)
        Me.TabPageIncluir.Location = New System.Drawing.Point(4, 22)
        Me.TabPageIncluir.Name = "TabPageIncluir"
        Me.TabPageIncluir.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageIncluir.Size = New System.Drawing.Size(952, 406)
        Me.TabPageIncluir.TabIndex = 0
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
        Me.dgIncluir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodoIncluir, Me.dgcIncluirDescripcion, Me.dgcIncluirIncluir, Me.dgcIncluirComentarios, Me.dgcf_alta_incluir, Me.dgcf_modi_inlcuir, Me.dgcUsuario_incluir})
        Me.dgIncluir.Location = New System.Drawing.Point(0, 0)
        Me.dgIncluir.Name = "dgIncluir"
        Me.dgIncluir.ReadOnly = True
        Me.dgIncluir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgIncluir.Size = New System.Drawing.Size(946, 400)
        Me.dgIncluir.TabIndex = 3
        '
        'dgcPeriodoIncluir
        '
        Me.dgcPeriodoIncluir.DataPropertyName = "PERIODO"
        Me.dgcPeriodoIncluir.HeaderText = "PERIODO"
        Me.dgcPeriodoIncluir.Name = "dgcPeriodoIncluir"
        Me.dgcPeriodoIncluir.ReadOnly = True
        Me.dgcPeriodoIncluir.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgcIncluirDescripcion
        '
        Me.dgcIncluirDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcIncluirDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcIncluirDescripcion.Name = "dgcIncluirDescripcion"
        Me.dgcIncluirDescripcion.ReadOnly = True
        Me.dgcIncluirDescripcion.Width = 200
        '
        'dgcIncluirIncluir
        '
        Me.dgcIncluirIncluir.DataPropertyName = "INCLUIR"
        Me.dgcIncluirIncluir.HeaderText = "INCLUIR"
        Me.dgcIncluirIncluir.Name = "dgcIncluirIncluir"
        Me.dgcIncluirIncluir.ReadOnly = True
        Me.dgcIncluirIncluir.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcIncluirIncluir.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcIncluirIncluir.Width = 80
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
        DataGridViewCellStyle14.Format = "d"
        Me.dgcf_alta_incluir.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcf_alta_incluir.HeaderText = "F.ALTA"
        Me.dgcf_alta_incluir.Name = "dgcf_alta_incluir"
        Me.dgcf_alta_incluir.ReadOnly = True
        '
        'dgcf_modi_inlcuir
        '
        Me.dgcf_modi_inlcuir.DataPropertyName = "F_MODI"
        DataGridViewCellStyle15.Format = "d"
        Me.dgcf_modi_inlcuir.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgcf_modi_inlcuir.HeaderText = "F.MODI"
        Me.dgcf_modi_inlcuir.Name = "dgcf_modi_inlcuir"
        Me.dgcf_modi_inlcuir.ReadOnly = True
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
        Me.TabPageValido.Size = New System.Drawing.Size(952, 406)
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
        Me.dgValido.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodoValido, Me.dgcValidoDescripcion, Me.dgcValidoValido, Me.dgcValidoComentarios, Me.dgcf_alta_validez, Me.dgcf_modi_validez, Me.dgcUsuario_validez})
        Me.dgValido.Location = New System.Drawing.Point(0, 0)
        Me.dgValido.Name = "dgValido"
        Me.dgValido.ReadOnly = True
        Me.dgValido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgValido.Size = New System.Drawing.Size(947, 403)
        Me.dgValido.TabIndex = 3
        '
        'dgcPeriodoValido
        '
        Me.dgcPeriodoValido.DataPropertyName = "PERIODO"
        Me.dgcPeriodoValido.HeaderText = "PERIODO"
        Me.dgcPeriodoValido.Name = "dgcPeriodoValido"
        Me.dgcPeriodoValido.ReadOnly = True
        '
        'dgcValidoDescripcion
        '
        Me.dgcValidoDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcValidoDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcValidoDescripcion.Name = "dgcValidoDescripcion"
        Me.dgcValidoDescripcion.ReadOnly = True
        Me.dgcValidoDescripcion.Width = 200
        '
        'dgcValidoValido
        '
        Me.dgcValidoValido.DataPropertyName = "VALIDO"
        Me.dgcValidoValido.HeaderText = "VALIDO"
        Me.dgcValidoValido.Name = "dgcValidoValido"
        Me.dgcValidoValido.ReadOnly = True
        Me.dgcValidoValido.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcValidoValido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcValidoValido.Width = 80
        '
        'dgcValidoComentarios
        '
        Me.dgcValidoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcValidoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcValidoComentarios.Name = "dgcValidoComentarios"
        Me.dgcValidoComentarios.ReadOnly = True
        Me.dgcValidoComentarios.Width = 250
        '
        'dgcf_alta_validez
        '
        Me.dgcf_alta_validez.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle16.Format = "d"
        Me.dgcf_alta_validez.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgcf_alta_validez.HeaderText = "F.ALTA"
        Me.dgcf_alta_validez.Name = "dgcf_alta_validez"
        Me.dgcf_alta_validez.ReadOnly = True
        '
        'dgcf_modi_validez
        '
        Me.dgcf_modi_validez.DataPropertyName = "F_MODI"
        DataGridViewCellStyle17.Format = "d"
        Me.dgcf_modi_validez.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgcf_modi_validez.HeaderText = "F.MODI"
        Me.dgcf_modi_validez.Name = "dgcf_modi_validez"
        Me.dgcf_modi_validez.ReadOnly = True
        '
        'dgcUsuario_validez
        '
        Me.dgcUsuario_validez.DataPropertyName = "USUARIO"
        Me.dgcUsuario_validez.HeaderText = "USUARIO"
        Me.dgcUsuario_validez.Name = "dgcUsuario_validez"
        Me.dgcUsuario_validez.ReadOnly = True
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
        Me.txtTitulo.TabIndex = 58
        Me.txtTitulo.Text = "CONCEPTOS MENSUALES"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStripActivo
        '
        Me.ToolStripActivo.AutoSize = False
        Me.ToolStripActivo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton, Me.ToolStripSeparator1, Me.ModificarActivoToolStripButton, Me.ToolStripSeparator4, Me.BorrarToolStripButton, Me.ToolStripSeparator2, Me.ImprimirToolStripButton1, Me.ToolStripSeparator3, Me.SalirToolStripButton1})
        Me.ToolStripActivo.Location = New System.Drawing.Point(0, 28)
        Me.ToolStripActivo.Name = "ToolStripActivo"
        Me.ToolStripActivo.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripActivo.Size = New System.Drawing.Size(984, 25)
        Me.ToolStripActivo.TabIndex = 90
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
        Me.cmdBuscarConcepto.Location = New System.Drawing.Point(158, 65)
        Me.cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        Me.cmdBuscarConcepto.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarConcepto.TabIndex = 57
        Me.cmdBuscarConcepto.TabStop = False
        Me.cmdBuscarConcepto.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.TotalToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 91
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(92, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Cancelar"
        '
        'TotalToolStripStatusLabel3
        '
        Me.TotalToolStripStatusLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.TotalToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.TotalToolStripStatusLabel3.Name = "TotalToolStripStatusLabel3"
        Me.TotalToolStripStatusLabel3.Size = New System.Drawing.Size(48, 19)
        Me.TotalToolStripStatusLabel3.Text = "TOTAL:"
        '
        'frmLegajos_conceptos_mensuales_por_legajo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStripActivo)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.cmdBuscarConcepto)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "frmLegajos_conceptos_mensuales_por_legajo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Conceptos mensuales"
        Me.tc.ResumeLayout(False)
        Me.TabPageActivo.ResumeLayout(False)
        CType(Me.dgActivo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageImporte.ResumeLayout(False)
        CType(Me.dgImporte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePorcentaje.ResumeLayout(False)
        CType(Me.dgPorcentaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePrecio.ResumeLayout(False)
        CType(Me.dgPrecio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageCantidad.ResumeLayout(False)
        CType(Me.dgCantidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageMonto.ResumeLayout(False)
        CType(Me.dgMonto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageIncluir.ResumeLayout(False)
        CType(Me.dgIncluir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageValido.ResumeLayout(False)
        CType(Me.dgValido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripActivo.ResumeLayout(False)
        Me.ToolStripActivo.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
