Partial Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Movimientos_liquidacion_legajos_conceptos))
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.tc = New System.Windows.Forms.TabControl()
        Me.TabPageActivo = New System.Windows.Forms.TabPage()
        Me.dgActivo = New System.Windows.Forms.DataGridView()
        Me.dgcActivoLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActivoNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActivoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageImporte = New System.Windows.Forms.TabPage()
        Me.dgImporte = New System.Windows.Forms.DataGridView()
        Me.dgcImporteLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePorcentaje = New System.Windows.Forms.TabPage()
        Me.dgPorcentaje = New System.Windows.Forms.DataGridView()
        Me.dgcPorcentajeLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajePorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePrecio = New System.Windows.Forms.TabPage()
        Me.dgPrecio = New System.Windows.Forms.DataGridView()
        Me.dgcPrecioLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageCantidad = New System.Windows.Forms.TabPage()
        Me.dgCantidad = New System.Windows.Forms.DataGridView()
        Me.dgcCantidadLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageMonto = New System.Windows.Forms.TabPage()
        Me.dgMonto = New System.Windows.Forms.DataGridView()
        Me.dgcMontoLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageIncluir = New System.Windows.Forms.TabPage()
        Me.dgIncluir = New System.Windows.Forms.DataGridView()
        Me.dgcIncluirLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcIncluirComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageValido = New System.Windows.Forms.TabPage()
        Me.dgValido = New System.Windows.Forms.DataGridView()
        Me.dgcValidoLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageResumen = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgResumen = New System.Windows.Forms.DataGridView()
        Me.dgcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.OpenDlg = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CantidadToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.txtDescripcion_periodo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MenuToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ModificarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.AgregarGrupoToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DesdeOtroPeríodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesdePlanillaExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesdeUnReciboToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.DesdeLosRecibosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ExportarToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.cmdBuscarConcepto = New System.Windows.Forms.Button()
        Me.cmdBuscarPeriodo = New System.Windows.Forms.Button()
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
        Me.TabPageResumen.SuspendLayout()
        CType(Me.dgResumen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuToolStrip.SuspendLayout()
        Me.SuspendLayout()
        'txtDescripcion
        Me.txtDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripcion.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtDescripcion.Location = New System.Drawing.Point(203, 109)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(769, 20)
        Me.txtDescripcion.TabIndex = 2
        'txtCodigo
        Me.txtCodigo.Location = New System.Drawing.Point(96, 108)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo.TabIndex = 1
        'tc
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
        Me.tc.Controls.Add(Me.TabPageResumen)
        Me.tc.Location = New System.Drawing.Point(12, 144)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(960, 393)
        Me.tc.TabIndex = 2
        Me.tc.TabStop = False
        'TabPageActivo
        Me.TabPageActivo.Controls.Add(Me.dgActivo)
        Me.TabPageActivo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageActivo.Name = "TabPageActivo"
        Me.TabPageActivo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageActivo.Size = New System.Drawing.Size(952, 367)
        Me.TabPageActivo.TabIndex = 10
        Me.TabPageActivo.Text = "Activo"
        Me.TabPageActivo.UseVisualStyleBackColor = True
        'dgActivo
        Me.dgActivo.AllowUserToAddRows = False
        Me.dgActivo.AllowUserToDeleteRows = False
        Me.dgActivo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgActivo.BackgroundColor = System.Drawing.Color.White
        Me.dgActivo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgActivo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgActivo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcActivoLegajo, Me.dgcActivoNombre, Me.dgcActivoComentarios, Me.Column1, Me.Column2})
        Me.dgActivo.Location = New System.Drawing.Point(3, 3)
        Me.dgActivo.Name = "dgActivo"
        Me.dgActivo.ReadOnly = True
        Me.dgActivo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgActivo.Size = New System.Drawing.Size(949, 358)
        Me.dgActivo.TabIndex = 90
        'dgcActivoLegajo
        Me.dgcActivoLegajo.DataPropertyName = "LEGAJO"
        Me.dgcActivoLegajo.Frozen = True
        Me.dgcActivoLegajo.HeaderText = "LEGAJO"
        Me.dgcActivoLegajo.Name = "dgcActivoLegajo"
        Me.dgcActivoLegajo.ReadOnly = True
        'dgcActivoNombre
        Me.dgcActivoNombre.DataPropertyName = "NOMBRE"
        Me.dgcActivoNombre.Frozen = True
        Me.dgcActivoNombre.HeaderText = "NOMBRE"
        Me.dgcActivoNombre.Name = "dgcActivoNombre"
        Me.dgcActivoNombre.ReadOnly = True
        Me.dgcActivoNombre.Width = 200
        'dgcActivoComentarios
        Me.dgcActivoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcActivoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcActivoComentarios.Name = "dgcActivoComentarios"
        Me.dgcActivoComentarios.ReadOnly = True
        Me.dgcActivoComentarios.Width = 450
        'Column1
        Me.Column1.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle1.Format = "d"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "F.ALTA"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        'Column2
        Me.Column2.DataPropertyName = "F_MODI"
        DataGridViewCellStyle2.Format = "d"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "F.MODI"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        'TabPageImporte
        Me.TabPageImporte.Controls.Add(Me.dgImporte)
        Me.TabPageImporte.Location = New System.Drawing.Point(4, 22)
        Me.TabPageImporte.Name = "TabPageImporte"
        Me.TabPageImporte.Size = New System.Drawing.Size(952, 367)
        Me.TabPageImporte.TabIndex = 2
        Me.TabPageImporte.Text = "Importe"
        Me.TabPageImporte.UseVisualStyleBackColor = True
        'dgImporte
        Me.dgImporte.AllowUserToAddRows = False
        Me.dgImporte.AllowUserToDeleteRows = False
        Me.dgImporte.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgImporte.BackgroundColor = System.Drawing.Color.White
        Me.dgImporte.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgImporte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgImporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcImporteLegajo, Me.dgcImporteNombre, Me.dgcImporteImporte, Me.dgcImporteComentarios, Me.Column3, Me.Column4})
        Me.dgImporte.Location = New System.Drawing.Point(0, 3)
        Me.dgImporte.Name = "dgImporte"
        Me.dgImporte.ReadOnly = True
        Me.dgImporte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgImporte.Size = New System.Drawing.Size(949, 361)
        Me.dgImporte.TabIndex = 3
        'dgcImporteLegajo
        Me.dgcImporteLegajo.DataPropertyName = "LEGAJO"
        Me.dgcImporteLegajo.HeaderText = "LEGAJO"
        Me.dgcImporteLegajo.Name = "dgcImporteLegajo"
        Me.dgcImporteLegajo.ReadOnly = True
        'dgcImporteNombre
        Me.dgcImporteNombre.DataPropertyName = "NOMBRE"
        Me.dgcImporteNombre.HeaderText = "NOMBRE"
        Me.dgcImporteNombre.Name = "dgcImporteNombre"
        Me.dgcImporteNombre.ReadOnly = True
        Me.dgcImporteNombre.Width = 200
        'dgcImporteImporte
        Me.dgcImporteImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "0.00########"
        Me.dgcImporteImporte.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcImporteImporte.HeaderText = "IMPORTE"
        Me.dgcImporteImporte.Name = "dgcImporteImporte"
        Me.dgcImporteImporte.ReadOnly = True
        'dgcImporteComentarios
        Me.dgcImporteComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcImporteComentarios.HeaderText = "COMENTARIOS"
        Me.dgcImporteComentarios.Name = "dgcImporteComentarios"
        Me.dgcImporteComentarios.ReadOnly = True
        Me.dgcImporteComentarios.Width = 350
        'Column3
        Me.Column3.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle3.Format = "d"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column3.HeaderText = "F.ALTA"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        'Column4
        Me.Column4.DataPropertyName = "F_MODI"
        DataGridViewCellStyle4.Format = "d"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column4.HeaderText = "F.MODI"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        'TabPagePorcentaje
        Me.TabPagePorcentaje.Controls.Add(Me.dgPorcentaje)
        Me.TabPagePorcentaje.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePorcentaje.Name = "TabPagePorcentaje"
        Me.TabPagePorcentaje.Size = New System.Drawing.Size(952, 367)
        Me.TabPagePorcentaje.TabIndex = 3
        Me.TabPagePorcentaje.Text = "Porcentaje"
        Me.TabPagePorcentaje.UseVisualStyleBackColor = True
        'dgPorcentaje
        Me.dgPorcentaje.AllowUserToAddRows = False
        Me.dgPorcentaje.AllowUserToDeleteRows = False
        Me.dgPorcentaje.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPorcentaje.BackgroundColor = System.Drawing.Color.White
        Me.dgPorcentaje.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgPorcentaje.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPorcentaje.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPorcentajeLegajo, Me.dgcPorcentajeNombre, Me.dgcPorcentajePorcentaje, Me.dgcPorcentajeComentarios, Me.Column5, Me.Column6})
        Me.dgPorcentaje.Location = New System.Drawing.Point(0, 3)
        Me.dgPorcentaje.Name = "dgPorcentaje"
        Me.dgPorcentaje.ReadOnly = True
        Me.dgPorcentaje.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPorcentaje.Size = New System.Drawing.Size(952, 361)
        Me.dgPorcentaje.TabIndex = 0
        'dgcPorcentajeLegajo
        Me.dgcPorcentajeLegajo.DataPropertyName = "LEGAJO"
        Me.dgcPorcentajeLegajo.Frozen = True
        Me.dgcPorcentajeLegajo.HeaderText = "LEGAJO"
        Me.dgcPorcentajeLegajo.Name = "dgcPorcentajeLegajo"
        Me.dgcPorcentajeLegajo.ReadOnly = True
        'dgcPorcentajeNombre
        Me.dgcPorcentajeNombre.DataPropertyName = "NOMBRE"
        Me.dgcPorcentajeNombre.Frozen = True
        Me.dgcPorcentajeNombre.HeaderText = "NOMBRE"
        Me.dgcPorcentajeNombre.Name = "dgcPorcentajeNombre"
        Me.dgcPorcentajeNombre.ReadOnly = True
        Me.dgcPorcentajeNombre.Width = 200
        'dgcPorcentajePorcentaje
        Me.dgcPorcentajePorcentaje.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.00########"
        Me.dgcPorcentajePorcentaje.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcPorcentajePorcentaje.HeaderText = "PORCENTAJE"
        Me.dgcPorcentajePorcentaje.Name = "dgcPorcentajePorcentaje"
        Me.dgcPorcentajePorcentaje.ReadOnly = True
        'dgcPorcentajeComentarios
        Me.dgcPorcentajeComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcPorcentajeComentarios.HeaderText = "COMENTARIOS"
        Me.dgcPorcentajeComentarios.Name = "dgcPorcentajeComentarios"
        Me.dgcPorcentajeComentarios.ReadOnly = True
        Me.dgcPorcentajeComentarios.Width = 350
        'Column5
        Me.Column5.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle7.Format = "d"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column5.HeaderText = "F.ALTA"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        'Column6
        Me.Column6.DataPropertyName = "F_MODI"
        DataGridViewCellStyle8.Format = "d"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column6.HeaderText = "F.MODI"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        'TabPagePrecio
        Me.TabPagePrecio.Controls.Add(Me.dgPrecio)
        Me.TabPagePrecio.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePrecio.Name = "TabPagePrecio"
        Me.TabPagePrecio.Size = New System.Drawing.Size(952, 367)
        Me.TabPagePrecio.TabIndex = 4
        Me.TabPagePrecio.Text = "Precio"
        Me.TabPagePrecio.UseVisualStyleBackColor = True
        'dgPrecio
        Me.dgPrecio.AllowUserToAddRows = False
        Me.dgPrecio.AllowUserToDeleteRows = False
        Me.dgPrecio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPrecio.BackgroundColor = System.Drawing.Color.White
        Me.dgPrecio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgPrecio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPrecio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPrecioLegajo, Me.dgcPrecioNombre, Me.dgcPrecioPrecio, Me.dgcPrecioComentarios, Me.Column7, Me.Column8})
        Me.dgPrecio.Location = New System.Drawing.Point(0, 3)
        Me.dgPrecio.Name = "dgPrecio"
        Me.dgPrecio.ReadOnly = True
        Me.dgPrecio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPrecio.Size = New System.Drawing.Size(952, 361)
        Me.dgPrecio.TabIndex = 0
        'dgcPrecioLegajo
        Me.dgcPrecioLegajo.DataPropertyName = "LEGAJO"
        Me.dgcPrecioLegajo.HeaderText = "LEGAJO"
        Me.dgcPrecioLegajo.Name = "dgcPrecioLegajo"
        Me.dgcPrecioLegajo.ReadOnly = True
        'dgcPrecioNombre
        Me.dgcPrecioNombre.DataPropertyName = "NOMBRE"
        Me.dgcPrecioNombre.HeaderText = "NOMBRE"
        Me.dgcPrecioNombre.Name = "dgcPrecioNombre"
        Me.dgcPrecioNombre.ReadOnly = True
        Me.dgcPrecioNombre.Width = 200
        'dgcPrecioPrecio
        Me.dgcPrecioPrecio.DataPropertyName = "PRECIO"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "0.00########"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dgcPrecioPrecio.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcPrecioPrecio.HeaderText = "PRECIO"
        Me.dgcPrecioPrecio.Name = "dgcPrecioPrecio"
        Me.dgcPrecioPrecio.ReadOnly = True
        'dgcPrecioComentarios
        Me.dgcPrecioComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcPrecioComentarios.HeaderText = "COMENTARIOS"
        Me.dgcPrecioComentarios.Name = "dgcPrecioComentarios"
        Me.dgcPrecioComentarios.ReadOnly = True
        Me.dgcPrecioComentarios.Width = 350
        'Column7
        Me.Column7.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle10.Format = "d"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column7.HeaderText = "F.ALTA"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        'Column8
        Me.Column8.DataPropertyName = "F_MODI"
        DataGridViewCellStyle11.Format = "d"
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column8.HeaderText = "F.MODI"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        'TabPageCantidad
        Me.TabPageCantidad.Controls.Add(Me.dgCantidad)
        Me.TabPageCantidad.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCantidad.Name = "TabPageCantidad"
        Me.TabPageCantidad.Size = New System.Drawing.Size(952, 367)
        Me.TabPageCantidad.TabIndex = 5
        Me.TabPageCantidad.Text = "Cantidad"
        Me.TabPageCantidad.UseVisualStyleBackColor = True
        'dgCantidad
        Me.dgCantidad.AllowUserToAddRows = False
        Me.dgCantidad.AllowUserToDeleteRows = False
        Me.dgCantidad.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgCantidad.BackgroundColor = System.Drawing.Color.White
        Me.dgCantidad.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgCantidad.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCantidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCantidadLegajo, Me.dgcCantidadNombre, Me.dgcCantidadCantidad, Me.dgcCantidadComentarios, Me.Column9, Me.Column10})
        Me.dgCantidad.Location = New System.Drawing.Point(0, 3)
        Me.dgCantidad.Name = "dgCantidad"
        Me.dgCantidad.ReadOnly = True
        Me.dgCantidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCantidad.Size = New System.Drawing.Size(952, 361)
        Me.dgCantidad.TabIndex = 0
        'dgcCantidadLegajo
        Me.dgcCantidadLegajo.DataPropertyName = "LEGAJO"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.dgcCantidadLegajo.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcCantidadLegajo.HeaderText = "LEGAJO"
        Me.dgcCantidadLegajo.Name = "dgcCantidadLegajo"
        Me.dgcCantidadLegajo.ReadOnly = True
        'dgcCantidadNombre
        Me.dgcCantidadNombre.DataPropertyName = "NOMBRE"
        Me.dgcCantidadNombre.HeaderText = "NOMBRE"
        Me.dgcCantidadNombre.Name = "dgcCantidadNombre"
        Me.dgcCantidadNombre.ReadOnly = True
        Me.dgcCantidadNombre.Width = 200
        'dgcCantidadCantidad
        Me.dgcCantidadCantidad.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "0.00########"
        Me.dgcCantidadCantidad.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcCantidadCantidad.HeaderText = "CANTIDAD"
        Me.dgcCantidadCantidad.Name = "dgcCantidadCantidad"
        Me.dgcCantidadCantidad.ReadOnly = True
        'dgcCantidadComentarios
        Me.dgcCantidadComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcCantidadComentarios.HeaderText = "COMENTARIOS"
        Me.dgcCantidadComentarios.Name = "dgcCantidadComentarios"
        Me.dgcCantidadComentarios.ReadOnly = True
        Me.dgcCantidadComentarios.Width = 350
        'Column9
        Me.Column9.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle14.Format = "d"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column9.HeaderText = "F.ALTA"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        'Column10
        Me.Column10.DataPropertyName = "F_MODI"
        DataGridViewCellStyle15.Format = "d"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column10.HeaderText = "F.MODI"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        'TabPageMonto
        Me.TabPageMonto.Controls.Add(Me.dgMonto)
        Me.TabPageMonto.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMonto.Name = "TabPageMonto"
        Me.TabPageMonto.Size = New System.Drawing.Size(952, 367)
        Me.TabPageMonto.TabIndex = 6
        Me.TabPageMonto.Text = "Monto"
        Me.TabPageMonto.UseVisualStyleBackColor = True
        'dgMonto
        Me.dgMonto.AllowUserToAddRows = False
        Me.dgMonto.AllowUserToDeleteRows = False
        Me.dgMonto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgMonto.BackgroundColor = System.Drawing.Color.White
        Me.dgMonto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgMonto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMonto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcMontoLegajo, Me.dgcMontoNombre, Me.dgcMontoMonto, Me.dgcMontoComentarios, Me.Column11, Me.Column12})
        Me.dgMonto.Location = New System.Drawing.Point(0, 3)
        Me.dgMonto.Name = "dgMonto"
        Me.dgMonto.ReadOnly = True
        Me.dgMonto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMonto.Size = New System.Drawing.Size(949, 361)
        Me.dgMonto.TabIndex = 0
        'dgcMontoLegajo
        Me.dgcMontoLegajo.DataPropertyName = "LEGAJO"
        Me.dgcMontoLegajo.HeaderText = "LEGAJO"
        Me.dgcMontoLegajo.Name = "dgcMontoLegajo"
        Me.dgcMontoLegajo.ReadOnly = True
        'dgcMontoNombre
        Me.dgcMontoNombre.DataPropertyName = "NOMBRE"
        Me.dgcMontoNombre.HeaderText = "NOMBRE"
        Me.dgcMontoNombre.Name = "dgcMontoNombre"
        Me.dgcMontoNombre.ReadOnly = True
        Me.dgcMontoNombre.Width = 200
        'dgcMontoMonto
        Me.dgcMontoMonto.DataPropertyName = "MONTO"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "0.00########"
        Me.dgcMontoMonto.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgcMontoMonto.HeaderText = "MONTO"
        Me.dgcMontoMonto.Name = "dgcMontoMonto"
        Me.dgcMontoMonto.ReadOnly = True
        'dgcMontoComentarios
        Me.dgcMontoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcMontoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcMontoComentarios.Name = "dgcMontoComentarios"
        Me.dgcMontoComentarios.ReadOnly = True
        Me.dgcMontoComentarios.Width = 350
        'Column11
        Me.Column11.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle17.Format = "d"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column11.HeaderText = "F.ALTA"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        'Column12
        Me.Column12.DataPropertyName = "F_MODI"
        DataGridViewCellStyle18.Format = "d"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column12.HeaderText = "F.MODI"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        'TabPageIncluir
        Me.TabPageIncluir.Controls.Add(Me.dgIncluir)
        Me.TabPageIncluir.Location = New System.Drawing.Point(4, 22)
        Me.TabPageIncluir.Name = "TabPageIncluir"
        Me.TabPageIncluir.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageIncluir.Size = New System.Drawing.Size(952, 367)
        Me.TabPageIncluir.TabIndex = 0
        Me.TabPageIncluir.Text = "Incluir"
        Me.TabPageIncluir.UseVisualStyleBackColor = True
        'dgIncluir
        Me.dgIncluir.AllowUserToAddRows = False
        Me.dgIncluir.AllowUserToDeleteRows = False
        Me.dgIncluir.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgIncluir.BackgroundColor = System.Drawing.Color.White
        Me.dgIncluir.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgIncluir.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgIncluir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcIncluirLegajo, Me.dgcIncluirNombre, Me.dgcIncluirIncluir, Me.dgcIncluirComentarios, Me.Column13, Me.Column14})
        Me.dgIncluir.Location = New System.Drawing.Point(0, 6)
        Me.dgIncluir.Name = "dgIncluir"
        Me.dgIncluir.ReadOnly = True
        Me.dgIncluir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgIncluir.Size = New System.Drawing.Size(949, 355)
        Me.dgIncluir.TabIndex = 3
        'dgcIncluirLegajo
        Me.dgcIncluirLegajo.DataPropertyName = "LEGAJO"
        Me.dgcIncluirLegajo.HeaderText = "LEGAJO"
        Me.dgcIncluirLegajo.Name = "dgcIncluirLegajo"
        Me.dgcIncluirLegajo.ReadOnly = True
        'dgcIncluirNombre
        Me.dgcIncluirNombre.DataPropertyName = "NOMBRE"
        Me.dgcIncluirNombre.HeaderText = "NOMBRE"
        Me.dgcIncluirNombre.Name = "dgcIncluirNombre"
        Me.dgcIncluirNombre.ReadOnly = True
        Me.dgcIncluirNombre.Width = 200
        'dgcIncluirIncluir
        Me.dgcIncluirIncluir.DataPropertyName = "INCLUIR"
        Me.dgcIncluirIncluir.HeaderText = "INCLUIR"
        Me.dgcIncluirIncluir.Name = "dgcIncluirIncluir"
        Me.dgcIncluirIncluir.ReadOnly = True
        Me.dgcIncluirIncluir.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcIncluirIncluir.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        'dgcIncluirComentarios
        Me.dgcIncluirComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcIncluirComentarios.HeaderText = "COMENTARIOS"
        Me.dgcIncluirComentarios.Name = "dgcIncluirComentarios"
        Me.dgcIncluirComentarios.ReadOnly = True
        Me.dgcIncluirComentarios.Width = 350
        'Column13
        Me.Column13.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle19.Format = "d"
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column13.HeaderText = "F.ALTA"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        'Column14
        Me.Column14.DataPropertyName = "F_MODI"
        DataGridViewCellStyle20.Format = "d"
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column14.HeaderText = "F.MODI"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        'TabPageValido
        Me.TabPageValido.Controls.Add(Me.dgValido)
        Me.TabPageValido.Location = New System.Drawing.Point(4, 22)
        Me.TabPageValido.Name = "TabPageValido"
        Me.TabPageValido.Size = New System.Drawing.Size(952, 367)
        Me.TabPageValido.TabIndex = 8
        Me.TabPageValido.Text = "Válido"
        Me.TabPageValido.UseVisualStyleBackColor = True
        'dgValido
        Me.dgValido.AllowUserToAddRows = False
        Me.dgValido.AllowUserToDeleteRows = False
        Me.dgValido.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgValido.BackgroundColor = System.Drawing.Color.White
        Me.dgValido.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgValido.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgValido.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcValidoLegajo, Me.dgcValidoNombre, Me.dgcValidoComentarios, Me.Column15, Me.Column16})
        Me.dgValido.Location = New System.Drawing.Point(0, 3)
        Me.dgValido.Name = "dgValido"
        Me.dgValido.ReadOnly = True
        Me.dgValido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgValido.Size = New System.Drawing.Size(952, 361)
        Me.dgValido.TabIndex = 3
        'dgcValidoLegajo
        Me.dgcValidoLegajo.DataPropertyName = "LEGAJO"
        Me.dgcValidoLegajo.HeaderText = "LEGAJO"
        Me.dgcValidoLegajo.Name = "dgcValidoLegajo"
        Me.dgcValidoLegajo.ReadOnly = True
        'dgcValidoNombre
        Me.dgcValidoNombre.DataPropertyName = "NOMBRE"
        Me.dgcValidoNombre.HeaderText = "NOMBRE"
        Me.dgcValidoNombre.Name = "dgcValidoNombre"
        Me.dgcValidoNombre.ReadOnly = True
        Me.dgcValidoNombre.Width = 200
        'dgcValidoComentarios
        Me.dgcValidoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcValidoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcValidoComentarios.Name = "dgcValidoComentarios"
        Me.dgcValidoComentarios.ReadOnly = True
        Me.dgcValidoComentarios.Width = 350
        'Column15
        Me.Column15.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle21.Format = "d"
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column15.HeaderText = "F.ALTA"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        'Column16
        Me.Column16.DataPropertyName = "F_MODI"
        DataGridViewCellStyle22.Format = "d"
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column16.HeaderText = "F.MODI"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        'TabPageResumen
        Me.TabPageResumen.Controls.Add(Me.Label2)
        Me.TabPageResumen.Controls.Add(Me.dgResumen)
        Me.TabPageResumen.Location = New System.Drawing.Point(4, 22)
        Me.TabPageResumen.Name = "TabPageResumen"
        Me.TabPageResumen.Size = New System.Drawing.Size(952, 367)
        Me.TabPageResumen.TabIndex = 9
        Me.TabPageResumen.Text = "Resumen"
        Me.TabPageResumen.UseVisualStyleBackColor = True
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(269, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Lista de conceptos con movmientos variables cargados"
        'dgResumen
        Me.dgResumen.AllowUserToAddRows = False
        Me.dgResumen.AllowUserToDeleteRows = False
        Me.dgResumen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgResumen.BackgroundColor = System.Drawing.Color.White
        Me.dgResumen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgResumen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgResumen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCodigo, Me.dgcDescripcion, Me.Column17})
        Me.dgResumen.Location = New System.Drawing.Point(3, 31)
        Me.dgResumen.Name = "dgResumen"
        Me.dgResumen.ReadOnly = True
        Me.dgResumen.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgResumen.Size = New System.Drawing.Size(946, 342)
        Me.dgResumen.TabIndex = 0
        'dgcCodigo
        Me.dgcCodigo.DataPropertyName = "CODIGO"
        Me.dgcCodigo.HeaderText = "CODIGO"
        Me.dgcCodigo.Name = "dgcCodigo"
        Me.dgcCodigo.ReadOnly = True
        'dgcDescripcion
        Me.dgcDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion.Name = "dgcDescripcion"
        Me.dgcDescripcion.ReadOnly = True
        Me.dgcDescripcion.Width = 650
        'Column17
        Me.Column17.HeaderText = ""
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Width = 10000
        'StatusStrip1
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.CantidadToolStripStatusLabel, Me.TotalToolStripStatusLabel, Me.ToolStripProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        'ToolStripStatusLabel1
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        'CantidadToolStripStatusLabel
        Me.CantidadToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.CantidadToolStripStatusLabel.Name = "CantidadToolStripStatusLabel"
        Me.CantidadToolStripStatusLabel.Size = New System.Drawing.Size(68, 19)
        Me.CantidadToolStripStatusLabel.Text = "CANTIDAD:"
        'TotalToolStripStatusLabel
        Me.TotalToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.TotalToolStripStatusLabel.Name = "TotalToolStripStatusLabel"
        Me.TotalToolStripStatusLabel.Size = New System.Drawing.Size(42, 19)
        Me.TotalToolStripStatusLabel.Text = "TOTAL:"
        'ToolStripProgressBar
        Me.ToolStripProgressBar.Name = "ToolStripProgressBar"
        Me.ToolStripProgressBar.Size = New System.Drawing.Size(100, 18)
        Me.ToolStripProgressBar.Visible = False
        'txtPeriodo
        Me.txtPeriodo.Location = New System.Drawing.Point(97, 77)
        Me.txtPeriodo.Mask = "00/0000-00"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(70, 20)
        Me.txtPeriodo.TabIndex = 0
        'txtDescripcion_periodo
        Me.txtDescripcion_periodo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripcion_periodo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtDescripcion_periodo.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtDescripcion_periodo.Location = New System.Drawing.Point(203, 77)
        Me.txtDescripcion_periodo.Name = "txtDescripcion_periodo"
        Me.txtDescripcion_periodo.Size = New System.Drawing.Size(769, 20)
        Me.txtDescripcion_periodo.TabIndex = 3
        Me.txtDescripcion_periodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(9, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "LIQUIDACION"
        'txtTitulo
        Me.txtTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.ForeColor = System.Drawing.Color.White
        Me.txtTitulo.Location = New System.Drawing.Point(0, 0)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(984, 37)
        Me.txtTitulo.TabIndex = 8
        Me.txtTitulo.Text = "CONCEPTOS VARIABLES"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(9, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "CODIGO"
        'MenuToolStrip
        Me.MenuToolStrip.AutoSize = False
        Me.MenuToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton, Me.ToolStripSeparator1, Me.ModificarToolStripButton, Me.ToolStripSeparator4, Me.BorrarToolStripButton, Me.ToolStripSeparator2, Me.AgregarGrupoToolStripButton2, Me.ToolStripSeparator3, Me.ToolStripButton3, Me.ToolStripSeparator5, Me.ImprimirToolStripButton1, Me.ToolStripSeparator6, Me.ExportarToolStripButton4, Me.ToolStripSeparator49, Me.SalirToolStripButton1})
        Me.MenuToolStrip.Location = New System.Drawing.Point(0, 37)
        Me.MenuToolStrip.Name = "MenuToolStrip"
        Me.MenuToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuToolStrip.Size = New System.Drawing.Size(984, 25)
        Me.MenuToolStrip.TabIndex = 16
        Me.MenuToolStrip.Text = "ToolStrip2"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        'ToolStripSeparator5
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        'ToolStripSeparator6
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        'ToolStripSeparator49
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        Me.ToolStripSeparator49.Size = New System.Drawing.Size(6, 25)
        'NuevoToolStripButton
        Me.NuevoToolStripButton.Image = CType(resources.GetObject("NuevoToolStripButton.Image"), System.Drawing.Image)
        Me.NuevoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton.Name = "NuevoToolStripButton"
        Me.NuevoToolStripButton.Size = New System.Drawing.Size(62, 22)
        Me.NuevoToolStripButton.Text = "&Nuevo"
        'ModificarToolStripButton
        Me.ModificarToolStripButton.Image = My.Resources.Resources.pencil
        Me.ModificarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarToolStripButton.Name = "ModificarToolStripButton"
        Me.ModificarToolStripButton.Size = New System.Drawing.Size(78, 22)
        Me.ModificarToolStripButton.Text = "&Modificar"
        'BorrarToolStripButton
        Me.BorrarToolStripButton.Image = My.Resources.Resources.delete
        Me.BorrarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton.Name = "BorrarToolStripButton"
        Me.BorrarToolStripButton.Size = New System.Drawing.Size(59, 22)
        Me.BorrarToolStripButton.Text = "&Borrar"
        'AgregarGrupoToolStripButton2
        Me.AgregarGrupoToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.AgregarGrupoToolStripButton2.Image = CType(resources.GetObject("AgregarGrupoToolStripButton2.Image"), System.Drawing.Image)
        Me.AgregarGrupoToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AgregarGrupoToolStripButton2.Name = "AgregarGrupoToolStripButton2"
        Me.AgregarGrupoToolStripButton2.Size = New System.Drawing.Size(88, 22)
        Me.AgregarGrupoToolStripButton2.Text = "&Agregar grupo"
        'ToolStripButton3
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DesdeOtroPeríodoToolStripMenuItem, Me.DesdePlanillaExcelToolStripMenuItem, Me.DesdeUnReciboToolStripMenuItem, Me.ToolStripSeparator7, Me.DesdeLosRecibosToolStripMenuItem})
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripButton3.Text = "&Importar"
        'DesdeOtroPeríodoToolStripMenuItem
        Me.DesdeOtroPeríodoToolStripMenuItem.Name = "DesdeOtroPeríodoToolStripMenuItem"
        Me.DesdeOtroPeríodoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DesdeOtroPeríodoToolStripMenuItem.Text = "&Desde otro período"
        'DesdePlanillaExcelToolStripMenuItem
        Me.DesdePlanillaExcelToolStripMenuItem.Name = "DesdePlanillaExcelToolStripMenuItem"
        Me.DesdePlanillaExcelToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DesdePlanillaExcelToolStripMenuItem.Text = "Desde planilla Excel"
        'DesdeUnReciboToolStripMenuItem
        Me.DesdeUnReciboToolStripMenuItem.Name = "DesdeUnReciboToolStripMenuItem"
        Me.DesdeUnReciboToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DesdeUnReciboToolStripMenuItem.Text = "Desde un recibo"
        'ToolStripSeparator7
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(177, 6)
        'DesdeLosRecibosToolStripMenuItem
        Me.DesdeLosRecibosToolStripMenuItem.Name = "DesdeLosRecibosToolStripMenuItem"
        Me.DesdeLosRecibosToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DesdeLosRecibosToolStripMenuItem.Text = "Desde los recibos"
        'ImprimirToolStripButton1
        Me.ImprimirToolStripButton1.Image = My.Resources.Resources.Print
        Me.ImprimirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImprimirToolStripButton1.Name = "ImprimirToolStripButton1"
        Me.ImprimirToolStripButton1.Size = New System.Drawing.Size(73, 22)
        Me.ImprimirToolStripButton1.Text = "&Imprimir"
        'ExportarToolStripButton4
        Me.ExportarToolStripButton4.Image = My.Resources.Resources.table_view
        Me.ExportarToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportarToolStripButton4.Name = "ExportarToolStripButton4"
        Me.ExportarToolStripButton4.Size = New System.Drawing.Size(110, 22)
        Me.ExportarToolStripButton4.Text = "&Exportar a Excel"
        'SalirToolStripButton1
        Me.SalirToolStripButton1.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton1.Name = "SalirToolStripButton1"
        Me.SalirToolStripButton1.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton1.Text = "&Salir"
        'cmdBuscarConcepto
        Me.cmdBuscarConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarConcepto.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarConcepto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarConcepto.FlatAppearance.BorderSize = 0
        Me.cmdBuscarConcepto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarConcepto.ImageKey = "CP 09.ico"
        Me.cmdBuscarConcepto.Location = New System.Drawing.Point(172, 109)
        Me.cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        Me.cmdBuscarConcepto.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarConcepto.TabIndex = 13
        Me.cmdBuscarConcepto.TabStop = False
        Me.cmdBuscarConcepto.UseVisualStyleBackColor = False
        'cmdBuscarPeriodo
        Me.cmdBuscarPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarPeriodo.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarPeriodo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarPeriodo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarPeriodo.ImageKey = "CP 09.ico"
        Me.cmdBuscarPeriodo.Location = New System.Drawing.Point(171, 78)
        Me.cmdBuscarPeriodo.Name = "cmdBuscarPeriodo"
        Me.cmdBuscarPeriodo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarPeriodo.TabIndex = 14
        Me.cmdBuscarPeriodo.TabStop = False
        Me.cmdBuscarPeriodo.UseVisualStyleBackColor = False
        'frmSJ_Movimientos_liquidacion_legajos_conceptos
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.MenuToolStrip)
        Me.Controls.Add(Me.cmdBuscarConcepto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.cmdBuscarPeriodo)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtDescripcion_periodo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tc)
        Me.KeyPreview = True
        Me.Name = "frmSJ_Movimientos_liquidacion_legajos_conceptos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Conceptos variables"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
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
        Me.TabPageResumen.ResumeLayout(False)
        Me.TabPageResumen.PerformLayout()
        CType(Me.dgResumen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuToolStrip.ResumeLayout(False)
        Me.MenuToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
