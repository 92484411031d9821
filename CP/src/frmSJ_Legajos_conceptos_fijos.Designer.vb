Partial Class frmSJ_Legajos_conceptos_fijos
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Legajos_conceptos_fijos))
        Me.tc = New System.Windows.Forms.TabControl()
        Me.TabPageVigencia = New System.Windows.Forms.TabPage()
        Me.dgVigencia = New System.Windows.Forms.DataGridView()
        Me.dgcVigenciaCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaDesde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaHasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaMensaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPageImporte = New System.Windows.Forms.TabPage()
        Me.dgImporte = New System.Windows.Forms.DataGridView()
        Me.dgcImporteCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePorcentaje = New System.Windows.Forms.TabPage()
        Me.dgPorcentaje = New System.Windows.Forms.DataGridView()
        Me.dgcPorcentajeCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajePorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePrecio = New System.Windows.Forms.TabPage()
        Me.dgPrecio = New System.Windows.Forms.DataGridView()
        Me.dgcPrecioCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageCantidad = New System.Windows.Forms.TabPage()
        Me.dgCantidad = New System.Windows.Forms.DataGridView()
        Me.dgcCantidadCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageMonto = New System.Windows.Forms.TabPage()
        Me.dgMonto = New System.Windows.Forms.DataGridView()
        Me.dgcMontoCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageIncluir = New System.Windows.Forms.TabPage()
        Me.dgIncluir = New System.Windows.Forms.DataGridView()
        Me.dgcIncluirCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcIncluirComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageValido = New System.Windows.Forms.TabPage()
        Me.dgValido = New System.Windows.Forms.DataGridView()
        Me.dgcValidoCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoValido = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcValidoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.ToolStripVigencia = New System.Windows.Forms.ToolStrip()
        Me.NuevoVigenciaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarVigenciaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarVigeciaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopiarDeseOtroLegajoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.txtLegajo = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.Label()
        Me.cmdBuscarLegajo = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tc.SuspendLayout()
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
        Me.ToolStripVigencia.SuspendLayout()
        Me.SuspendLayout()
        '
        'tc
        '
        Me.tc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tc.Controls.Add(Me.TabPageVigencia)
        Me.tc.Controls.Add(Me.TabPageImporte)
        Me.tc.Controls.Add(Me.TabPagePorcentaje)
        Me.tc.Controls.Add(Me.TabPagePrecio)
        Me.tc.Controls.Add(Me.TabPageCantidad)
        Me.tc.Controls.Add(Me.TabPageMonto)
        Me.tc.Controls.Add(Me.TabPageIncluir)
        Me.tc.Controls.Add(Me.TabPageValido)
        Me.tc.Location = New System.Drawing.Point(0, 100)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(984, 437)
        Me.tc.TabIndex = 1
        '
        'TabPageVigencia
        '
        Me.TabPageVigencia.Controls.Add(Me.dgVigencia)
        Me.TabPageVigencia.Controls.Add(Me.Label2)
        Me.TabPageVigencia.Location = New System.Drawing.Point(4, 22)
        Me.TabPageVigencia.Name = "TabPageVigencia"
        Me.TabPageVigencia.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageVigencia.Size = New System.Drawing.Size(976, 411)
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
        Me.dgVigencia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcVigenciaCodigo, Me.dgcVigenciaDescripcion, Me.dgcVigenciaDesde, Me.dgcVigenciaHasta, Me.dgcVigenciaMensaje, Me.dgcVigenciaComentarios, Me.Column1, Me.Column2})
        Me.dgVigencia.Location = New System.Drawing.Point(0, 3)
        Me.dgVigencia.MultiSelect = False
        Me.dgVigencia.Name = "dgVigencia"
        Me.dgVigencia.ReadOnly = True
        Me.dgVigencia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgVigencia.Size = New System.Drawing.Size(976, 408)
        Me.dgVigencia.TabIndex = 0
        '
        'dgcVigenciaCodigo
        '
        Me.dgcVigenciaCodigo.DataPropertyName = "CODIGO"
        Me.dgcVigenciaCodigo.HeaderText = "CODIGO"
        Me.dgcVigenciaCodigo.Name = "dgcVigenciaCodigo"
        Me.dgcVigenciaCodigo.ReadOnly = True
        '
        'dgcVigenciaDescripcion
        '
        Me.dgcVigenciaDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcVigenciaDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcVigenciaDescripcion.Name = "dgcVigenciaDescripcion"
        Me.dgcVigenciaDescripcion.ReadOnly = True
        Me.dgcVigenciaDescripcion.Width = 200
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
        Me.dgcVigenciaMensaje.Width = 200
        '
        'dgcVigenciaComentarios
        '
        Me.dgcVigenciaComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcVigenciaComentarios.HeaderText = "COMENTARIOS"
        Me.dgcVigenciaComentarios.Name = "dgcVigenciaComentarios"
        Me.dgcVigenciaComentarios.ReadOnly = True
        Me.dgcVigenciaComentarios.Width = 300
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle4.Format = "d"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column1.HeaderText = "F.ALTA"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "F_MODI"
        DataGridViewCellStyle5.Format = "d"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column2.HeaderText = "F.MODI"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 35
        '
        'TabPageImporte
        '
        Me.TabPageImporte.Controls.Add(Me.dgImporte)
        Me.TabPageImporte.Location = New System.Drawing.Point(4, 22)
        Me.TabPageImporte.Name = "TabPageImporte"
        Me.TabPageImporte.Size = New System.Drawing.Size(976, 411)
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
        Me.dgImporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcImporteCodigo, Me.dgcImporteDescripcion, Me.dgcImporteImporte, Me.dgcImporteComentarios, Me.Column3, Me.Column4})
        Me.dgImporte.Location = New System.Drawing.Point(0, 5)
        Me.dgImporte.MultiSelect = False
        Me.dgImporte.Name = "dgImporte"
        Me.dgImporte.ReadOnly = True
        Me.dgImporte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgImporte.Size = New System.Drawing.Size(976, 447)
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "#,##0.00########"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.dgcImporteImporte.DefaultCellStyle = DataGridViewCellStyle6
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
        Me.dgcImporteComentarios.Width = 300
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle7.Format = "d"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column3.HeaderText = "F.ALTA"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "F_MODI"
        DataGridViewCellStyle8.Format = "d"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column4.HeaderText = "F.MODI"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'TabPagePorcentaje
        '
        Me.TabPagePorcentaje.Controls.Add(Me.dgPorcentaje)
        Me.TabPagePorcentaje.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePorcentaje.Name = "TabPagePorcentaje"
        Me.TabPagePorcentaje.Size = New System.Drawing.Size(976, 411)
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
        Me.dgPorcentaje.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPorcentajeCodigo, Me.dgcPorcentajeDescripcion, Me.dgcPorcentajePorcentaje, Me.dgcPorcentajeComentarios, Me.Column5, Me.Column6})
        Me.dgPorcentaje.Location = New System.Drawing.Point(0, 3)
        Me.dgPorcentaje.MultiSelect = False
        Me.dgPorcentaje.Name = "dgPorcentaje"
        Me.dgPorcentaje.ReadOnly = True
        Me.dgPorcentaje.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPorcentaje.Size = New System.Drawing.Size(976, 452)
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
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "#,##0.00########"
        Me.dgcPorcentajePorcentaje.DefaultCellStyle = DataGridViewCellStyle9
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
        Me.dgcPorcentajeComentarios.Width = 300
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle10.Format = "d"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column5.HeaderText = "F.ALTA"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "F_MODI"
        DataGridViewCellStyle11.Format = "d"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column6.HeaderText = "F.MODI"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'TabPagePrecio
        '
        Me.TabPagePrecio.Controls.Add(Me.dgPrecio)
        Me.TabPagePrecio.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePrecio.Name = "TabPagePrecio"
        Me.TabPagePrecio.Size = New System.Drawing.Size(976, 411)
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
        Me.dgPrecio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPrecioCodigo, Me.dgcPrecioDescripcion, Me.dgcPrecioPrecio, Me.dgcPrecioComentarios, Me.Column7, Me.Column8})
        Me.dgPrecio.Location = New System.Drawing.Point(0, 3)
        Me.dgPrecio.MultiSelect = False
        Me.dgPrecio.Name = "dgPrecio"
        Me.dgPrecio.ReadOnly = True
        Me.dgPrecio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPrecio.Size = New System.Drawing.Size(980, 452)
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
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "#,##0.00########"
        Me.dgcPrecioPrecio.DefaultCellStyle = DataGridViewCellStyle12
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
        Me.dgcPrecioComentarios.Width = 300
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle13.Format = "d"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column7.HeaderText = "F.ALTA"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.DataPropertyName = "F_MODI"
        DataGridViewCellStyle14.Format = "d"
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column8.HeaderText = "F.MODI"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'TabPageCantidad
        '
        Me.TabPageCantidad.Controls.Add(Me.dgCantidad)
        Me.TabPageCantidad.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCantidad.Name = "TabPageCantidad"
        Me.TabPageCantidad.Size = New System.Drawing.Size(976, 411)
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
        Me.dgCantidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCantidadCodigo, Me.dgcCantidadDescripcion, Me.dgcCantidadCantidad, Me.dgcCantidadComentarios, Me.Column9, Me.Column10})
        Me.dgCantidad.Location = New System.Drawing.Point(0, 3)
        Me.dgCantidad.MultiSelect = False
        Me.dgCantidad.Name = "dgCantidad"
        Me.dgCantidad.ReadOnly = True
        Me.dgCantidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCantidad.Size = New System.Drawing.Size(976, 449)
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
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "#,##0.00########"
        Me.dgcCantidadCantidad.DefaultCellStyle = DataGridViewCellStyle15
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
        Me.dgcCantidadComentarios.Width = 300
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle16.Format = "d"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column9.HeaderText = "F.ALTA"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "F_MODI"
        DataGridViewCellStyle17.Format = "d"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column10.HeaderText = "F.MODI"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'TabPageMonto
        '
        Me.TabPageMonto.Controls.Add(Me.dgMonto)
        Me.TabPageMonto.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMonto.Name = "TabPageMonto"
        Me.TabPageMonto.Size = New System.Drawing.Size(976, 411)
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
        Me.dgMonto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcMontoCodigo, Me.dgcMontoDescripcion, Me.dgcMontoMonto, Me.dgcMontoComentarios, Me.Column11, Me.Column12})
        Me.dgMonto.Location = New System.Drawing.Point(0, 3)
        Me.dgMonto.MultiSelect = False
        Me.dgMonto.Name = "dgMonto"
        Me.dgMonto.ReadOnly = True
        Me.dgMonto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMonto.Size = New System.Drawing.Size(973, 449)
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
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "#,##0.00########"
        Me.dgcMontoMonto.DefaultCellStyle = DataGridViewCellStyle18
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
        Me.dgcMontoComentarios.Width = 300
        '
        'Column11
        '
        Me.Column11.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle19.Format = "d"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column11.HeaderText = "F.ALTA"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.DataPropertyName = "F_MODI"
        DataGridViewCellStyle20.Format = "d"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column12.HeaderText = "F.MODI"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'TabPageIncluir
        '
        Me.TabPageIncluir.Controls.Add(Me.dgIncluir)
        Me.TabPageIncluir.Location = New System.Drawing.Point(4, 22)
        Me.TabPageIncluir.Name = "TabPageIncluir"
        Me.TabPageIncluir.Size = New System.Drawing.Size(976, 411)
        Me.TabPageIncluir.TabIndex = 7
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
        Me.dgIncluir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcIncluirCodigo, Me.dgcIncluirDescripcion, Me.dgcIncluirIncluir, Me.dgcIncluirComentarios, Me.Column13, Me.Column14})
        Me.dgIncluir.Location = New System.Drawing.Point(0, 3)
        Me.dgIncluir.MultiSelect = False
        Me.dgIncluir.Name = "dgIncluir"
        Me.dgIncluir.ReadOnly = True
        Me.dgIncluir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgIncluir.Size = New System.Drawing.Size(976, 449)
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
        Me.dgcIncluirIncluir.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[Automatic]
        '
        'dgcIncluirComentarios
        '
        Me.dgcIncluirComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcIncluirComentarios.HeaderText = "COMENTARIOS"
        Me.dgcIncluirComentarios.Name = "dgcIncluirComentarios"
        Me.dgcIncluirComentarios.ReadOnly = True
        Me.dgcIncluirComentarios.Width = 300
        '
        'Column13
        '
        Me.Column13.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle21.Format = "d"
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column13.HeaderText = "F.ALTA"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Column14
        '
        Me.Column14.DataPropertyName = "F_MODI"
        DataGridViewCellStyle22.Format = "d"
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column14.HeaderText = "F.MODI"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        '
        'TabPageValido
        '
        Me.TabPageValido.Controls.Add(Me.dgValido)
        Me.TabPageValido.Location = New System.Drawing.Point(4, 22)
        Me.TabPageValido.Name = "TabPageValido"
        Me.TabPageValido.Size = New System.Drawing.Size(976, 411)
        Me.TabPageValido.TabIndex = 8
        Me.TabPageValido.Text = "Válido"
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
        Me.dgValido.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcValidoCodigo, Me.dgcValidoDescripcion, Me.dgcValidoValido, Me.dgcValidoComentarios, Me.Column15, Me.Column16})
        Me.dgValido.Location = New System.Drawing.Point(0, 3)
        Me.dgValido.MultiSelect = False
        Me.dgValido.Name = "dgValido"
        Me.dgValido.ReadOnly = True
        Me.dgValido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgValido.Size = New System.Drawing.Size(976, 449)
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
        'dgcValidoValido
        '
        Me.dgcValidoValido.DataPropertyName = "VALIDO"
        Me.dgcValidoValido.HeaderText = "VALIDO"
        Me.dgcValidoValido.Name = "dgcValidoValido"
        Me.dgcValidoValido.ReadOnly = True
        Me.dgcValidoValido.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcValidoValido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[Automatic]
        '
        'dgcValidoComentarios
        '
        Me.dgcValidoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcValidoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcValidoComentarios.Name = "dgcValidoComentarios"
        Me.dgcValidoComentarios.ReadOnly = True
        Me.dgcValidoComentarios.Width = 300
        '
        'Column15
        '
        Me.Column15.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle23.Format = "d"
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column15.HeaderText = "F.ALTA"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.DataPropertyName = "F_MODI"
        DataGridViewCellStyle24.Format = "d"
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle24
        Me.Column16.HeaderText = "F.MODI"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 12
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(78, 19)
        Me.ToolStripStatusLabel1.Text = "INS > Nuevo"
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
        'ToolStripVigencia
        '
        Me.ToolStripVigencia.AutoSize = False
        Me.ToolStripVigencia.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoVigenciaToolStripButton, Me.ToolStripSeparator1, Me.ModificarVigenciaToolStripButton, Me.ToolStripSeparator4, Me.BorrarVigeciaToolStripButton, Me.ToolStripSeparator2, Me.CopiarDeseOtroLegajoToolStripButton1, Me.ToolStripSeparator26, Me.SalirToolStripButton1})
        Me.ToolStripVigencia.Location = New System.Drawing.Point(0, 28)
        Me.ToolStripVigencia.Name = "ToolStripVigencia"
        Me.ToolStripVigencia.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripVigencia.Size = New System.Drawing.Size(984, 25)
        Me.ToolStripVigencia.TabIndex = 60
        Me.ToolStripVigencia.Text = "ToolStrip2"
        '
        'NuevoVigenciaToolStripButton
        '
        Me.NuevoVigenciaToolStripButton.Image = CType(resources.GetObject("NuevoVigenciaToolStripButton.Image"), System.Drawing.Image)
        Me.NuevoVigenciaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoVigenciaToolStripButton.Name = "NuevoVigenciaToolStripButton"
        Me.NuevoVigenciaToolStripButton.Size = New System.Drawing.Size(62, 22)
        Me.NuevoVigenciaToolStripButton.Text = "&Nuevo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarVigenciaToolStripButton
        '
        Me.ModificarVigenciaToolStripButton.Image = CType(resources.GetObject("ModificarVigenciaToolStripButton.Image"), System.Drawing.Image)
        Me.ModificarVigenciaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarVigenciaToolStripButton.Name = "ModificarVigenciaToolStripButton"
        Me.ModificarVigenciaToolStripButton.Size = New System.Drawing.Size(78, 22)
        Me.ModificarVigenciaToolStripButton.Text = "&Modificar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarVigeciaToolStripButton
        '
        Me.BorrarVigeciaToolStripButton.Image = My.Resources.Resources.delete
        Me.BorrarVigeciaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarVigeciaToolStripButton.Name = "BorrarVigeciaToolStripButton"
        Me.BorrarVigeciaToolStripButton.Size = New System.Drawing.Size(59, 22)
        Me.BorrarVigeciaToolStripButton.Text = "&Borrar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'CopiarDeseOtroLegajoToolStripButton1
        '
        Me.CopiarDeseOtroLegajoToolStripButton1.Image = My.Resources.Resources.documents
        Me.CopiarDeseOtroLegajoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopiarDeseOtroLegajoToolStripButton1.Name = "CopiarDeseOtroLegajoToolStripButton1"
        Me.CopiarDeseOtroLegajoToolStripButton1.Size = New System.Drawing.Size(165, 22)
        Me.CopiarDeseOtroLegajoToolStripButton1.Text = "&Copiar desde otro legajo..."
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton1
        '
        Me.SalirToolStripButton1.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton1.Name = "SalirToolStripButton1"
        Me.SalirToolStripButton1.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton1.Text = "&Salir"
        '
        'txtLegajo
        '
        Me.txtLegajo.Location = New System.Drawing.Point(97, 67)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(73, 20)
        Me.txtLegajo.TabIndex = 0
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(195, 69)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(437, 20)
        Me.txtNombre.TabIndex = 62
        '
        'cmdBuscarLegajo
        '
        Me.cmdBuscarLegajo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLegajo.BackgroundImage = CType(resources.GetObject("cmdBuscarLegajo.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscarLegajo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLegajo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLegajo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLegajo.ImageKey = "CP 09.ico"
        Me.cmdBuscarLegajo.Location = New System.Drawing.Point(172, 68)
        Me.cmdBuscarLegajo.Name = "cmdBuscarLegajo"
        Me.cmdBuscarLegajo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLegajo.TabIndex = 64
        Me.cmdBuscarLegajo.TabStop = False
        Me.cmdBuscarLegajo.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(8, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Nº DE LEGAJO"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel2.Text = "ESC -> Salir"
        '
        'frmSJ_Legajos_conceptos_fijos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.txtLegajo)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.cmdBuscarLegajo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ToolStripVigencia)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tc)
        Me.KeyPreview = True
        Me.Name = "frmSJ_Legajos_conceptos_fijos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Conceptos fijos"
        Me.tc.ResumeLayout(False)
        Me.TabPageVigencia.ResumeLayout(False)
        Me.TabPageVigencia.PerformLayout()
        CType(Me.dgVigencia, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStripVigencia.ResumeLayout(False)
        Me.ToolStripVigencia.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
