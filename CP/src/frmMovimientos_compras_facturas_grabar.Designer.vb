Partial Class frmMovimientos_compras_facturas_grabar
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMovimientos_compras_facturas_grabar))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtTipo_condicion_iva = New System.Windows.Forms.ComboBox()
        Me.txtNumero_documento = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtImporte_pago_a_cuenta_iva = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtImporte_impuestos_internos = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCondicion_venta = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LogToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.PanelCargaManual = New System.Windows.Forms.Panel()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.txtFecha = New System.Windows.Forms.MaskedTextBox()
        Me.txtNumero1 = New System.Windows.Forms.TextBox()
        Me.txtNumero2 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtTipo_comprobante_afip = New System.Windows.Forms.TextBox()
        Me.cmdBuscarTipoComprobante = New System.Windows.Forms.Button()
        Me.txtDescripcion_tipo_comprobante = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtpFecha_contable = New System.Windows.Forms.DateTimePicker()
        Me.txtFecha_contable = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AgregarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarImporteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImpuestosToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AsistenteCombustiblesToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CompraDeCombustibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WSConstanciaInscripcionToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcRenglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_exento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_no_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentaje_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtImporte_total = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtImporte_exento = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtImporte_gravado = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtImporte_iva = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.txtImporte_no_gravado = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtCodigo_jurisdiccion = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtNumero_inscripto_iibb = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTipo_documento = New System.Windows.Forms.ComboBox()
        Me.chkAnulado = New System.Windows.Forms.CheckBox()
        Me.txtCodigo_regimen_percepcion_iva = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtImporte_iva_computable = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtImporte_percepcion_iibb = New System.Windows.Forms.Label()
        Me.txtImporte_percepcion_municipal = New System.Windows.Forms.Label()
        Me.txtImporte_percepcion_iva = New System.Windows.Forms.TextBox()
        Me.txtImporte_percepcion_nacional = New System.Windows.Forms.TextBox()
        Me.cmdBuscarProveedor = New System.Windows.Forms.Button()
        Me.txtImporte_otros_tributos = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.PanelCargaManual.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTipo_condicion_iva
        '
        Me.txtTipo_condicion_iva.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTipo_condicion_iva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_condicion_iva.FormattingEnabled = True
        Me.txtTipo_condicion_iva.Location = New System.Drawing.Point(229, 213)
        Me.txtTipo_condicion_iva.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipo_condicion_iva.Name = "txtTipo_condicion_iva"
        Me.txtTipo_condicion_iva.Size = New System.Drawing.Size(439, 24)
        Me.txtTipo_condicion_iva.TabIndex = 130
        '
        'txtNumero_documento
        '
        Me.txtNumero_documento.Location = New System.Drawing.Point(229, 153)
        Me.txtNumero_documento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumero_documento.MaxLength = 20
        Me.txtNumero_documento.Name = "txtNumero_documento"
        Me.txtNumero_documento.Size = New System.Drawing.Size(141, 22)
        Me.txtNumero_documento.TabIndex = 100
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(441, 550)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 68)
        Me.Label4.TabIndex = 10157
        Me.Label4.Text = "PERCEPCION IVA"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label4, "Impuestos internos y otros que suman al total pero no tienen IVA.")
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(673, 550)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 68)
        Me.Label5.TabIndex = 10159
        Me.Label5.Text = "PERCEPCION IIBB"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label5, "Impuestos internos y otros que suman al total pero no tienen IVA.")
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(791, 550)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(107, 68)
        Me.Label27.TabIndex = 10171
        Me.Label27.Text = "PERCEPCION MUNICIPAL"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label27, "Impuestos internos y otros que suman al total pero no tienen IVA.")
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(552, 550)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 68)
        Me.Label13.TabIndex = 10193
        Me.Label13.Text = "PERCEPCION NACIONAL"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label13, "Impuestos internos y otros que suman al total pero no tienen IVA.")
        '
        'txtImporte_pago_a_cuenta_iva
        '
        Me.txtImporte_pago_a_cuenta_iva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_pago_a_cuenta_iva.ForeColor = System.Drawing.Color.Navy
        Me.txtImporte_pago_a_cuenta_iva.Location = New System.Drawing.Point(903, 591)
        Me.txtImporte_pago_a_cuenta_iva.Margin = New System.Windows.Forms.Padding(4)
        Me.txtImporte_pago_a_cuenta_iva.Name = "txtImporte_pago_a_cuenta_iva"
        Me.txtImporte_pago_a_cuenta_iva.Size = New System.Drawing.Size(105, 22)
        Me.txtImporte_pago_a_cuenta_iva.TabIndex = 230
        Me.txtImporte_pago_a_cuenta_iva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtImporte_pago_a_cuenta_iva, "Otros impuestos que puede tomarse como importes ingresados en IVA")
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(903, 550)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 68)
        Me.Label15.TabIndex = 10195
        Me.Label15.Text = "PAGO A CTA IVA"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label15, "Impuestos internos y otros que suman al total pero no tienen IVA.")
        '
        'txtImporte_impuestos_internos
        '
        Me.txtImporte_impuestos_internos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_impuestos_internos.ForeColor = System.Drawing.Color.Navy
        Me.txtImporte_impuestos_internos.Location = New System.Drawing.Point(1020, 591)
        Me.txtImporte_impuestos_internos.Margin = New System.Windows.Forms.Padding(4)
        Me.txtImporte_impuestos_internos.Name = "txtImporte_impuestos_internos"
        Me.txtImporte_impuestos_internos.Size = New System.Drawing.Size(105, 22)
        Me.txtImporte_impuestos_internos.TabIndex = 240
        Me.txtImporte_impuestos_internos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(1017, 550)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 68)
        Me.Label9.TabIndex = 10154
        Me.Label9.Text = "IMPUESTOS INTERNOS"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCondicion_venta
        '
        Me.txtCondicion_venta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCondicion_venta.FormattingEnabled = True
        Me.txtCondicion_venta.Location = New System.Drawing.Point(905, 183)
        Me.txtCondicion_venta.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCondicion_venta.Name = "txtCondicion_venta"
        Me.txtCondicion_venta.Size = New System.Drawing.Size(468, 24)
        Me.txtCondicion_venta.TabIndex = 160
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(11, 158)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(163, 17)
        Me.Label7.TabIndex = 10065
        Me.Label7.Text = "NUMERO DOCUMENTO"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(11, 188)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(189, 17)
        Me.Label1.TabIndex = 10066
        Me.Label1.Text = "NOMBRE O RAZON SOCIAL"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(11, 217)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 17)
        Me.Label3.TabIndex = 10067
        Me.Label3.Text = "CONDICION IVA"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(721, 190)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(157, 17)
        Me.Label6.TabIndex = 10069
        Me.Label6.Text = "CONDICION DE VENTA"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.LogToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 679)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1393, 25)
        Me.StatusStrip1.TabIndex = 10070
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(87, 20)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'LogToolStripStatusLabel
        '
        Me.LogToolStripStatusLabel.AutoSize = False
        Me.LogToolStripStatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.LogToolStripStatusLabel.BorderSides = CType(((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right)), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.LogToolStripStatusLabel.Name = "LogToolStripStatusLabel"
        Me.LogToolStripStatusLabel.Size = New System.Drawing.Size(300, 20)
        Me.LogToolStripStatusLabel.Text = "              "
        Me.LogToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTitulo
        '
        Me.txtTitulo.BackColor = System.Drawing.Color.SteelBlue
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.ForeColor = System.Drawing.Color.White
        Me.txtTitulo.Location = New System.Drawing.Point(0, 0)
        Me.txtTitulo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(1393, 46)
        Me.txtTitulo.TabIndex = 0
        Me.txtTitulo.Text = "COMPROBANTE DE COMPRA"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelCargaManual
        '
        Me.PanelCargaManual.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelCargaManual.BackColor = System.Drawing.SystemColors.Control
        Me.PanelCargaManual.Controls.Add(Me.cmdGrabar)
        Me.PanelCargaManual.Controls.Add(Me.cmdCancelar)
        Me.PanelCargaManual.Location = New System.Drawing.Point(0, 626)
        Me.PanelCargaManual.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelCargaManual.Name = "PanelCargaManual"
        Me.PanelCargaManual.Size = New System.Drawing.Size(1393, 49)
        Me.PanelCargaManual.TabIndex = 10126
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdGrabar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGrabar.Location = New System.Drawing.Point(1106, 6)
        Me.cmdGrabar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(133, 34)
        Me.cmdGrabar.TabIndex = 103
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(1247, 6)
        Me.cmdCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(133, 34)
        Me.cmdCancelar.TabIndex = 105
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "dd/MM/yyyy"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(229, 17)
        Me.dtpFecha.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(24, 22)
        Me.dtpFecha.TabIndex = 2
        Me.dtpFecha.TabStop = False
        '
        'txtFecha
        '
        Me.txtFecha.Location = New System.Drawing.Point(135, 17)
        Me.txtFecha.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFecha.Mask = "00/00/0000"
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Size = New System.Drawing.Size(119, 22)
        Me.txtFecha.TabIndex = 0
        '
        'txtNumero1
        '
        Me.txtNumero1.Location = New System.Drawing.Point(328, 20)
        Me.txtNumero1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumero1.MaxLength = 5
        Me.txtNumero1.Name = "txtNumero1"
        Me.txtNumero1.Size = New System.Drawing.Size(76, 22)
        Me.txtNumero1.TabIndex = 3
        '
        'txtNumero2
        '
        Me.txtNumero2.Location = New System.Drawing.Point(413, 20)
        Me.txtNumero2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumero2.MaxLength = 8
        Me.txtNumero2.Name = "txtNumero2"
        Me.txtNumero2.Size = New System.Drawing.Size(115, 22)
        Me.txtNumero2.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtTipo_comprobante_afip)
        Me.Panel1.Controls.Add(Me.cmdBuscarTipoComprobante)
        Me.Panel1.Controls.Add(Me.txtDescripcion_tipo_comprobante)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.txtNumero1)
        Me.Panel1.Controls.Add(Me.txtNumero2)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.dtpFecha)
        Me.Panel1.Controls.Add(Me.txtFecha)
        Me.Panel1.Location = New System.Drawing.Point(-7, 79)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1392, 62)
        Me.Panel1.TabIndex = 0
        '
        'txtTipo_comprobante_afip
        '
        Me.txtTipo_comprobante_afip.Location = New System.Drawing.Point(583, 22)
        Me.txtTipo_comprobante_afip.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipo_comprobante_afip.MaxLength = 15
        Me.txtTipo_comprobante_afip.Name = "txtTipo_comprobante_afip"
        Me.txtTipo_comprobante_afip.Size = New System.Drawing.Size(99, 22)
        Me.txtTipo_comprobante_afip.TabIndex = 5
        '
        'cmdBuscarTipoComprobante
        '
        Me.cmdBuscarTipoComprobante.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarTipoComprobante.BackgroundImage = CType(resources.GetObject("cmdBuscarTipoComprobante.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscarTipoComprobante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarTipoComprobante.FlatAppearance.BorderSize = 0
        Me.cmdBuscarTipoComprobante.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarTipoComprobante.ImageKey = "(ninguno)"
        Me.cmdBuscarTipoComprobante.Location = New System.Drawing.Point(687, 22)
        Me.cmdBuscarTipoComprobante.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdBuscarTipoComprobante.Name = "cmdBuscarTipoComprobante"
        Me.cmdBuscarTipoComprobante.Size = New System.Drawing.Size(27, 22)
        Me.cmdBuscarTipoComprobante.TabIndex = 10197
        Me.cmdBuscarTipoComprobante.TabStop = False
        Me.cmdBuscarTipoComprobante.UseVisualStyleBackColor = False
        '
        'txtDescripcion_tipo_comprobante
        '
        Me.txtDescripcion_tipo_comprobante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripcion_tipo_comprobante.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtDescripcion_tipo_comprobante.FormattingEnabled = True
        Me.txtDescripcion_tipo_comprobante.Location = New System.Drawing.Point(732, 22)
        Me.txtDescripcion_tipo_comprobante.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescripcion_tipo_comprobante.Name = "txtDescripcion_tipo_comprobante"
        Me.txtDescripcion_tipo_comprobante.Size = New System.Drawing.Size(648, 24)
        Me.txtDescripcion_tipo_comprobante.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(533, 25)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 17)
        Me.Label2.TabIndex = 10145
        Me.Label2.Text = "TIPO"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(293, 22)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 17)
        Me.Label20.TabIndex = 10136
        Me.Label20.Text = "N º"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(16, 21)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(97, 17)
        Me.Label17.TabIndex = 10134
        Me.Label17.Text = "FECHA COMP"
        '
        'dtpFecha_contable
        '
        Me.dtpFecha_contable.CustomFormat = "dd/MM/yyyy"
        Me.dtpFecha_contable.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha_contable.Location = New System.Drawing.Point(1000, 153)
        Me.dtpFecha_contable.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFecha_contable.Name = "dtpFecha_contable"
        Me.dtpFecha_contable.Size = New System.Drawing.Size(24, 22)
        Me.dtpFecha_contable.TabIndex = 10188
        Me.dtpFecha_contable.TabStop = False
        '
        'txtFecha_contable
        '
        Me.txtFecha_contable.Location = New System.Drawing.Point(905, 153)
        Me.txtFecha_contable.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFecha_contable.Mask = "00/00/0000"
        Me.txtFecha_contable.Name = "txtFecha_contable"
        Me.txtFecha_contable.Size = New System.Drawing.Size(119, 22)
        Me.txtFecha_contable.TabIndex = 141
        Me.txtFecha_contable.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(721, 156)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(131, 17)
        Me.Label8.TabIndex = 10147
        Me.Label8.Text = "FECHA CONTABLE"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarToolStripMenuItem, Me.ModificarImporteToolStripMenuItem, Me.QuitarToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(147, 82)
        '
        'AgregarToolStripMenuItem
        '
        Me.AgregarToolStripMenuItem.Image = My.Resources.Resources.document_new
        Me.AgregarToolStripMenuItem.Name = "AgregarToolStripMenuItem"
        Me.AgregarToolStripMenuItem.Size = New System.Drawing.Size(146, 26)
        Me.AgregarToolStripMenuItem.Text = "&Agregar"
        '
        'ModificarImporteToolStripMenuItem
        '
        Me.ModificarImporteToolStripMenuItem.Image = My.Resources.Resources.document_edit
        Me.ModificarImporteToolStripMenuItem.Name = "ModificarImporteToolStripMenuItem"
        Me.ModificarImporteToolStripMenuItem.Size = New System.Drawing.Size(146, 26)
        Me.ModificarImporteToolStripMenuItem.Text = "&Modificar"
        '
        'QuitarToolStripMenuItem
        '
        Me.QuitarToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.QuitarToolStripMenuItem.Name = "QuitarToolStripMenuItem"
        Me.QuitarToolStripMenuItem.Size = New System.Drawing.Size(146, 26)
        Me.QuitarToolStripMenuItem.Text = "&Quitar"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton1, Me.ToolStripSeparator4, Me.ModificarToolStripButton, Me.ToolStripSeparator2, Me.BorrarToolStripMenuItem, Me.ToolStripSeparator1, Me.ImpuestosToolStripButton1, Me.ToolStripSeparator5, Me.AsistenteCombustiblesToolStripButton1, Me.ToolStripSeparator3, Me.WSConstanciaInscripcionToolStripButton1, Me.ToolStripSeparator6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 46)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1393, 31)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NuevoToolStripButton1
        '
        Me.NuevoToolStripButton1.Image = My.Resources.Resources.document_new
        Me.NuevoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton1.Name = "NuevoToolStripButton1"
        Me.NuevoToolStripButton1.Size = New System.Drawing.Size(76, 28)
        Me.NuevoToolStripButton1.Text = "&Nuevo"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'ModificarToolStripButton
        '
        Me.ModificarToolStripButton.Image = My.Resources.Resources.document_edit
        Me.ModificarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarToolStripButton.Name = "ModificarToolStripButton"
        Me.ModificarToolStripButton.Size = New System.Drawing.Size(97, 28)
        Me.ModificarToolStripButton.Text = "&Modificar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'BorrarToolStripMenuItem
        '
        Me.BorrarToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.BorrarToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripMenuItem.Name = "BorrarToolStripMenuItem"
        Me.BorrarToolStripMenuItem.Size = New System.Drawing.Size(74, 28)
        Me.BorrarToolStripMenuItem.Text = "&Quitar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ImpuestosToolStripButton1
        '
        Me.ImpuestosToolStripButton1.Image = My.Resources.Resources.percent
        Me.ImpuestosToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImpuestosToolStripButton1.Name = "ImpuestosToolStripButton1"
        Me.ImpuestosToolStripButton1.Size = New System.Drawing.Size(101, 28)
        Me.ImpuestosToolStripButton1.Text = "&Impuestos"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'AsistenteCombustiblesToolStripButton1
        '
        Me.AsistenteCombustiblesToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompraDeCombustibleToolStripMenuItem})
        Me.AsistenteCombustiblesToolStripButton1.Image = My.Resources.Resources.magic_wand2
        Me.AsistenteCombustiblesToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AsistenteCombustiblesToolStripButton1.Name = "AsistenteCombustiblesToolStripButton1"
        Me.AsistenteCombustiblesToolStripButton1.Size = New System.Drawing.Size(109, 28)
        Me.AsistenteCombustiblesToolStripButton1.Text = "&Asistentes"
        '
        'CompraDeCombustibleToolStripMenuItem
        '
        Me.CompraDeCombustibleToolStripMenuItem.Name = "CompraDeCombustibleToolStripMenuItem"
        Me.CompraDeCombustibleToolStripMenuItem.Size = New System.Drawing.Size(244, 26)
        Me.CompraDeCombustibleToolStripMenuItem.Text = "&Compra de combustible"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'WSConstanciaInscripcionToolStripButton1
        '
        Me.WSConstanciaInscripcionToolStripButton1.Image = My.Resources.Resources.Net16
        Me.WSConstanciaInscripcionToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WSConstanciaInscripcionToolStripButton1.Name = "WSConstanciaInscripcionToolStripButton1"
        Me.WSConstanciaInscripcionToolStripButton1.Size = New System.Drawing.Size(227, 28)
        Me.WSConstanciaInscripcionToolStripButton1.Text = "WS Constancia de inscripción"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRenglon, Me.dgcCodigo, Me.dgcDescripcion, Me.dgcImporte_gravado, Me.dgcImporte_exento, Me.dgcImporte_no_gravado, Me.Column2, Me.dgcPorcentaje_iva, Me.dgcImporte_iva, Me.dgcImporte_total})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle2
        Me.dg.Location = New System.Drawing.Point(0, 4)
        Me.dg.Margin = New System.Windows.Forms.Padding(4)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dg.RowHeadersWidth = 22
        Me.dg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(1392, 233)
        Me.dg.TabIndex = 0
        '
        'dgcRenglon
        '
        Me.dgcRenglon.DataPropertyName = "RENGLON"
        Me.dgcRenglon.HeaderText = "RENGLON"
        Me.dgcRenglon.Name = "dgcRenglon"
        Me.dgcRenglon.ReadOnly = True
        Me.dgcRenglon.Visible = False
        '
        'dgcCodigo
        '
        Me.dgcCodigo.DataPropertyName = "CODIGO"
        Me.dgcCodigo.HeaderText = "CODIGO"
        Me.dgcCodigo.Name = "dgcCodigo"
        Me.dgcCodigo.ReadOnly = True
        '
        'dgcDescripcion
        '
        Me.dgcDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion.Name = "dgcDescripcion"
        Me.dgcDescripcion.ReadOnly = True
        Me.dgcDescripcion.Width = 300
        '
        'dgcImporte_gravado
        '
        Me.dgcImporte_gravado.DataPropertyName = "IMPORTE_GRAVADO"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcImporte_gravado.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcImporte_gravado.HeaderText = "GRAVADO"
        Me.dgcImporte_gravado.Name = "dgcImporte_gravado"
        Me.dgcImporte_gravado.ReadOnly = True
        Me.dgcImporte_gravado.Width = 120
        '
        'dgcImporte_exento
        '
        Me.dgcImporte_exento.DataPropertyName = "IMPORTE_EXENTO"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcImporte_exento.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcImporte_exento.HeaderText = "EXENTO"
        Me.dgcImporte_exento.Name = "dgcImporte_exento"
        Me.dgcImporte_exento.ReadOnly = True
        Me.dgcImporte_exento.Width = 120
        '
        'dgcImporte_no_gravado
        '
        Me.dgcImporte_no_gravado.DataPropertyName = "IMPORTE_NO_GRAVADO"
        Me.dgcImporte_no_gravado.HeaderText = "NO GRAVADO"
        Me.dgcImporte_no_gravado.Name = "dgcImporte_no_gravado"
        Me.dgcImporte_no_gravado.ReadOnly = True
        Me.dgcImporte_no_gravado.Width = 120
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "DESCRIPCION_TIPO_PORCENTAJE_IVA"
        Me.Column2.HeaderText = "IVA"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'dgcPorcentaje_iva
        '
        Me.dgcPorcentaje_iva.DataPropertyName = "PORCENTAJE_IVA"
        DataGridViewCellStyle6.Format = "###,##0.00"
        Me.dgcPorcentaje_iva.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcPorcentaje_iva.HeaderText = "IVA %"
        Me.dgcPorcentaje_iva.Name = "dgcPorcentaje_iva"
        Me.dgcPorcentaje_iva.ReadOnly = True
        Me.dgcPorcentaje_iva.Visible = False
        Me.dgcPorcentaje_iva.Width = 70
        '
        'dgcImporte_iva
        '
        Me.dgcImporte_iva.DataPropertyName = "IMPORTE_IVA"
        Me.dgcImporte_iva.HeaderText = "IVA $"
        Me.dgcImporte_iva.Name = "dgcImporte_iva"
        Me.dgcImporte_iva.ReadOnly = True
        Me.dgcImporte_iva.Visible = False
        '
        'dgcImporte_total
        '
        Me.dgcImporte_total.DataPropertyName = "IMPORTE_TOTAL"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcImporte_total.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcImporte_total.HeaderText = "TOTAL"
        Me.dgcImporte_total.Name = "dgcImporte_total"
        Me.dgcImporte_total.ReadOnly = True
        Me.dgcImporte_total.Width = 120
        '
        'txtImporte_total
        '
        Me.txtImporte_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_total.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_total.ForeColor = System.Drawing.Color.White
        Me.txtImporte_total.Location = New System.Drawing.Point(1250, 587)
        Me.txtImporte_total.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtImporte_total.Name = "txtImporte_total"
        Me.txtImporte_total.Size = New System.Drawing.Size(136, 31)
        Me.txtImporte_total.TabIndex = 10133
        Me.txtImporte_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(1250, 550)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(136, 68)
        Me.Label23.TabIndex = 10134
        Me.Label23.Text = "TOTAL"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtImporte_exento
        '
        Me.txtImporte_exento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_exento.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_exento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_exento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_exento.ForeColor = System.Drawing.Color.White
        Me.txtImporte_exento.Location = New System.Drawing.Point(220, 587)
        Me.txtImporte_exento.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtImporte_exento.Name = "txtImporte_exento"
        Me.txtImporte_exento.Size = New System.Drawing.Size(107, 31)
        Me.txtImporte_exento.TabIndex = 10143
        Me.txtImporte_exento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(220, 550)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(107, 68)
        Me.Label19.TabIndex = 10144
        Me.Label19.Text = "EXENTO"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtImporte_gravado
        '
        Me.txtImporte_gravado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_gravado.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_gravado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_gravado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_gravado.ForeColor = System.Drawing.Color.White
        Me.txtImporte_gravado.Location = New System.Drawing.Point(1, 587)
        Me.txtImporte_gravado.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtImporte_gravado.Name = "txtImporte_gravado"
        Me.txtImporte_gravado.Size = New System.Drawing.Size(107, 31)
        Me.txtImporte_gravado.TabIndex = 10139
        Me.txtImporte_gravado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(1, 550)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(107, 68)
        Me.Label16.TabIndex = 10140
        Me.Label16.Text = "GRAVADO"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtImporte_iva
        '
        Me.txtImporte_iva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_iva.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_iva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_iva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_iva.ForeColor = System.Drawing.Color.White
        Me.txtImporte_iva.Location = New System.Drawing.Point(111, 587)
        Me.txtImporte_iva.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtImporte_iva.Name = "txtImporte_iva"
        Me.txtImporte_iva.Size = New System.Drawing.Size(107, 31)
        Me.txtImporte_iva.TabIndex = 10137
        Me.txtImporte_iva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(111, 550)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(107, 68)
        Me.Label21.TabIndex = 10138
        Me.Label21.Text = "IVA"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(229, 183)
        Me.txtNombre.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNombre.MaxLength = 50
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(439, 22)
        Me.txtNombre.TabIndex = 120
        '
        'txtImporte_no_gravado
        '
        Me.txtImporte_no_gravado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_no_gravado.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_no_gravado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_no_gravado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_no_gravado.ForeColor = System.Drawing.Color.White
        Me.txtImporte_no_gravado.Location = New System.Drawing.Point(331, 587)
        Me.txtImporte_no_gravado.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtImporte_no_gravado.Name = "txtImporte_no_gravado"
        Me.txtImporte_no_gravado.Size = New System.Drawing.Size(107, 31)
        Me.txtImporte_no_gravado.TabIndex = 10172
        Me.txtImporte_no_gravado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label29.BackColor = System.Drawing.Color.White
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(331, 550)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(107, 68)
        Me.Label29.TabIndex = 10173
        Me.Label29.Text = "NO GRAVADOS"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCodigo_jurisdiccion
        '
        Me.txtCodigo_jurisdiccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCodigo_jurisdiccion.FormattingEnabled = True
        Me.txtCodigo_jurisdiccion.Location = New System.Drawing.Point(229, 244)
        Me.txtCodigo_jurisdiccion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigo_jurisdiccion.Name = "txtCodigo_jurisdiccion"
        Me.txtCodigo_jurisdiccion.Size = New System.Drawing.Size(439, 24)
        Me.txtCodigo_jurisdiccion.TabIndex = 140
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Navy
        Me.Label28.Location = New System.Drawing.Point(11, 247)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(102, 17)
        Me.Label28.TabIndex = 10185
        Me.Label28.Text = "JURISDICCION"
        '
        'txtNumero_inscripto_iibb
        '
        Me.txtNumero_inscripto_iibb.Location = New System.Drawing.Point(1117, 214)
        Me.txtNumero_inscripto_iibb.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumero_inscripto_iibb.MaxLength = 15
        Me.txtNumero_inscripto_iibb.Name = "txtNumero_inscripto_iibb"
        Me.txtNumero_inscripto_iibb.Size = New System.Drawing.Size(252, 22)
        Me.txtNumero_inscripto_iibb.TabIndex = 180
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(1033, 220)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 17)
        Me.Label11.TabIndex = 10187
        Me.Label11.Text = "Nº IIBB"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(721, 220)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(159, 17)
        Me.Label12.TabIndex = 10189
        Me.Label12.Text = "REGIMEN PERCEP. IVA"
        '
        'txtTipo_documento
        '
        Me.txtTipo_documento.BackColor = System.Drawing.SystemColors.Window
        Me.txtTipo_documento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_documento.FormattingEnabled = True
        Me.txtTipo_documento.Location = New System.Drawing.Point(380, 153)
        Me.txtTipo_documento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipo_documento.Name = "txtTipo_documento"
        Me.txtTipo_documento.Size = New System.Drawing.Size(288, 24)
        Me.txtTipo_documento.TabIndex = 110
        '
        'chkAnulado
        '
        Me.chkAnulado.AutoSize = True
        Me.chkAnulado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkAnulado.Location = New System.Drawing.Point(1268, 153)
        Me.chkAnulado.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAnulado.Name = "chkAnulado"
        Me.chkAnulado.Size = New System.Drawing.Size(97, 21)
        Me.chkAnulado.TabIndex = 12
        Me.chkAnulado.TabStop = False
        Me.chkAnulado.Text = "&ANULADO"
        Me.chkAnulado.UseVisualStyleBackColor = True
        '
        'txtCodigo_regimen_percepcion_iva
        '
        Me.txtCodigo_regimen_percepcion_iva.Location = New System.Drawing.Point(905, 214)
        Me.txtCodigo_regimen_percepcion_iva.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigo_regimen_percepcion_iva.Name = "txtCodigo_regimen_percepcion_iva"
        Me.txtCodigo_regimen_percepcion_iva.Size = New System.Drawing.Size(119, 22)
        Me.txtCodigo_regimen_percepcion_iva.TabIndex = 170
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.dg)
        Me.Panel2.Controls.Add(Me.StatusStrip2)
        Me.Panel2.Controls.Add(Me.txtImporte_iva_computable)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Location = New System.Drawing.Point(1, 277)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1396, 270)
        Me.Panel2.TabIndex = 200
        '
        'StatusStrip2
        '
        Me.StatusStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 241)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip2.Size = New System.Drawing.Size(1396, 29)
        Me.StatusStrip2.TabIndex = 19
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(99, 24)
        Me.ToolStripStatusLabel3.Text = "INS -> Nuevo"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(168, 24)
        Me.ToolStripStatusLabel4.Text = "ENTER -> Modificación"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(104, 24)
        Me.ToolStripStatusLabel5.Text = "SUP -> Quitar"
        '
        'txtImporte_iva_computable
        '
        Me.txtImporte_iva_computable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_iva_computable.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_iva_computable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_iva_computable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_iva_computable.ForeColor = System.Drawing.Color.White
        Me.txtImporte_iva_computable.Location = New System.Drawing.Point(1016, 110)
        Me.txtImporte_iva_computable.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtImporte_iva_computable.Name = "txtImporte_iva_computable"
        Me.txtImporte_iva_computable.Size = New System.Drawing.Size(113, 32)
        Me.txtImporte_iva_computable.TabIndex = 10204
        Me.txtImporte_iva_computable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label32.BackColor = System.Drawing.Color.White
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Navy
        Me.Label32.Location = New System.Drawing.Point(1016, 78)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(113, 64)
        Me.Label32.TabIndex = 10205
        Me.Label32.Text = "IVA COMPUTABLE"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtImporte_percepcion_iibb
        '
        Me.txtImporte_percepcion_iibb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_percepcion_iibb.Location = New System.Drawing.Point(673, 590)
        Me.txtImporte_percepcion_iibb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtImporte_percepcion_iibb.Name = "txtImporte_percepcion_iibb"
        Me.txtImporte_percepcion_iibb.Size = New System.Drawing.Size(107, 25)
        Me.txtImporte_percepcion_iibb.TabIndex = 90171
        Me.txtImporte_percepcion_iibb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtImporte_percepcion_municipal
        '
        Me.txtImporte_percepcion_municipal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_percepcion_municipal.Location = New System.Drawing.Point(791, 590)
        Me.txtImporte_percepcion_municipal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtImporte_percepcion_municipal.Name = "txtImporte_percepcion_municipal"
        Me.txtImporte_percepcion_municipal.Size = New System.Drawing.Size(107, 25)
        Me.txtImporte_percepcion_municipal.TabIndex = 90172
        Me.txtImporte_percepcion_municipal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtImporte_percepcion_iva
        '
        Me.txtImporte_percepcion_iva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_percepcion_iva.ForeColor = System.Drawing.Color.Navy
        Me.txtImporte_percepcion_iva.Location = New System.Drawing.Point(441, 591)
        Me.txtImporte_percepcion_iva.Margin = New System.Windows.Forms.Padding(4)
        Me.txtImporte_percepcion_iva.Name = "txtImporte_percepcion_iva"
        Me.txtImporte_percepcion_iva.Size = New System.Drawing.Size(105, 22)
        Me.txtImporte_percepcion_iva.TabIndex = 210
        Me.txtImporte_percepcion_iva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImporte_percepcion_nacional
        '
        Me.txtImporte_percepcion_nacional.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_percepcion_nacional.ForeColor = System.Drawing.Color.Navy
        Me.txtImporte_percepcion_nacional.Location = New System.Drawing.Point(552, 591)
        Me.txtImporte_percepcion_nacional.Margin = New System.Windows.Forms.Padding(4)
        Me.txtImporte_percepcion_nacional.Name = "txtImporte_percepcion_nacional"
        Me.txtImporte_percepcion_nacional.Size = New System.Drawing.Size(105, 22)
        Me.txtImporte_percepcion_nacional.TabIndex = 220
        Me.txtImporte_percepcion_nacional.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdBuscarProveedor
        '
        Me.cmdBuscarProveedor.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarProveedor.BackgroundImage = CType(resources.GetObject("cmdBuscarProveedor.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscarProveedor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarProveedor.FlatAppearance.BorderSize = 0
        Me.cmdBuscarProveedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarProveedor.ImageKey = "(ninguno)"
        Me.cmdBuscarProveedor.Location = New System.Drawing.Point(684, 155)
        Me.cmdBuscarProveedor.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdBuscarProveedor.Name = "cmdBuscarProveedor"
        Me.cmdBuscarProveedor.Size = New System.Drawing.Size(27, 22)
        Me.cmdBuscarProveedor.TabIndex = 10196
        Me.cmdBuscarProveedor.TabStop = False
        Me.cmdBuscarProveedor.UseVisualStyleBackColor = False
        '
        'txtImporte_otros_tributos
        '
        Me.txtImporte_otros_tributos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_otros_tributos.ForeColor = System.Drawing.Color.Navy
        Me.txtImporte_otros_tributos.Location = New System.Drawing.Point(1131, 591)
        Me.txtImporte_otros_tributos.Margin = New System.Windows.Forms.Padding(4)
        Me.txtImporte_otros_tributos.Name = "txtImporte_otros_tributos"
        Me.txtImporte_otros_tributos.Size = New System.Drawing.Size(105, 22)
        Me.txtImporte_otros_tributos.TabIndex = 250
        Me.txtImporte_otros_tributos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(1128, 550)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 68)
        Me.Label10.TabIndex = 90174
        Me.Label10.Text = "OTROS TRIBUTOS"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(905, 244)
        Me.txtDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescripcion.MaxLength = 160
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(464, 22)
        Me.txtDescripcion.TabIndex = 190
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(721, 247)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 17)
        Me.Label18.TabIndex = 90176
        Me.Label18.Text = "DESCRIPCION"
        '
        'frmMovimientos_compras_facturas_grabar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1393, 704)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.dtpFecha_contable)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtImporte_otros_tributos)
        Me.Controls.Add(Me.txtFecha_contable)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtImporte_pago_a_cuenta_iva)
        Me.Controls.Add(Me.txtImporte_percepcion_nacional)
        Me.Controls.Add(Me.txtImporte_percepcion_iva)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtImporte_percepcion_municipal)
        Me.Controls.Add(Me.txtImporte_percepcion_iibb)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTipo_documento)
        Me.Controls.Add(Me.cmdBuscarProveedor)
        Me.Controls.Add(Me.txtCodigo_regimen_percepcion_iva)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkAnulado)
        Me.Controls.Add(Me.txtNumero_documento)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtNumero_inscripto_iibb)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtCodigo_jurisdiccion)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtImporte_no_gravado)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtImporte_impuestos_internos)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtImporte_exento)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtImporte_gravado)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtImporte_iva)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtImporte_total)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtCondicion_venta)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtTipo_condicion_iva)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PanelCargaManual)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.Panel2)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMovimientos_compras_facturas_grabar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Comprobante de compra"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.PanelCargaManual.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
