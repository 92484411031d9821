Partial Class frmLI_Movimientos_ventas_facturacion_grabar
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLI_Movimientos_ventas_facturacion_grabar))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtTipo_condicion_iva = New System.Windows.Forms.ComboBox()
        Me.txtNumero_documento = New System.Windows.Forms.TextBox()
        Me.txtTipo_documento = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNumero2_hasta = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtCondicion_venta = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.txtFecha_hasta = New System.Windows.Forms.MaskedTextBox()
        Me.txtFecha_vencimiento_pago = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtConcepto = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFecha_desde = New System.Windows.Forms.MaskedTextBox()
        Me.PanelCargaManual = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.txtNumero1 = New System.Windows.Forms.TextBox()
        Me.txtNumero2 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtTipo_comprobante_afip = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmdBuscarTipoComprobante = New System.Windows.Forms.Button()
        Me.txtDescripcion_tipo_comprobante = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtFecha = New System.Windows.Forms.MaskedTextBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AgregarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarImporteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuitarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImpuestosToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WSConstanciaInscripcionToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcRenglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentaje_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRelleno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtImporte_total = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtImporte_gravado = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtImporte_iva = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCodigo_jurisdiccion = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtImporte_exento = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtImporte_no_gravado = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtImporte_impuestos_internos = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtImporte_otros_tributos = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkAnulado = New System.Windows.Forms.CheckBox()
        Me.txtNombre = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdBuscarCliente = New System.Windows.Forms.Button()
        Me.txtImporte_percepcion_iibb = New System.Windows.Forms.Label()
        Me.txtImporte_percepcion_municipal = New System.Windows.Forms.Label()
        Me.txtImporte_percepcion_iva = New System.Windows.Forms.TextBox()
        Me.txtImporte_percepcion_nacional = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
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
        Me.txtTipo_condicion_iva.Location = New System.Drawing.Point(176, 167)
        Me.txtTipo_condicion_iva.Name = "txtTipo_condicion_iva"
        Me.txtTipo_condicion_iva.Size = New System.Drawing.Size(321, 21)
        Me.txtTipo_condicion_iva.TabIndex = 40
        '
        'txtNumero_documento
        '
        Me.txtNumero_documento.Location = New System.Drawing.Point(176, 118)
        Me.txtNumero_documento.MaxLength = 20
        Me.txtNumero_documento.Name = "txtNumero_documento"
        Me.txtNumero_documento.Size = New System.Drawing.Size(100, 20)
        Me.txtNumero_documento.TabIndex = 10
        '
        'txtTipo_documento
        '
        Me.txtTipo_documento.BackColor = System.Drawing.SystemColors.Window
        Me.txtTipo_documento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_documento.FormattingEnabled = True
        Me.txtTipo_documento.Location = New System.Drawing.Point(280, 117)
        Me.txtTipo_documento.Name = "txtTipo_documento"
        Me.txtTipo_documento.Size = New System.Drawing.Size(217, 21)
        Me.txtTipo_documento.TabIndex = 20
        '
        'txtNumero2_hasta
        '
        Me.txtNumero2_hasta.Location = New System.Drawing.Point(338, 9)
        Me.txtNumero2_hasta.MaxLength = 8
        Me.txtNumero2_hasta.Name = "txtNumero2_hasta"
        Me.txtNumero2_hasta.Size = New System.Drawing.Size(60, 20)
        Me.txtNumero2_hasta.TabIndex = 3
        Me.txtNumero2_hasta.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtNumero2_hasta, "Si es un resumen global diario deberá indicar el primer comprobante y último emit" & _
        "idos.")
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(334, 448)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 55)
        Me.Label10.TabIndex = 90144
        Me.Label10.Text = "PERCEPCION IVA"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label10, "Impuestos internos y otros que suman al total pero no tienen IVA.")
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(421, 448)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 55)
        Me.Label13.TabIndex = 90146
        Me.Label13.Text = "PERCEPCION NACIONAL"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label13, "Impuestos internos y otros que suman al total pero no tienen IVA.")
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(508, 448)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 55)
        Me.Label11.TabIndex = 90148
        Me.Label11.Text = "PERCEPCION IIBB"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label11, "Impuestos internos y otros que suman al total pero no tienen IVA.")
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(594, 448)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 55)
        Me.Label27.TabIndex = 90150
        Me.Label27.Text = "PERCEPCION MPAL"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label27, "Impuestos internos y otros que suman al total pero no tienen IVA.")
        '
        'txtCondicion_venta
        '
        Me.txtCondicion_venta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCondicion_venta.FormattingEnabled = True
        Me.txtCondicion_venta.Location = New System.Drawing.Point(176, 192)
        Me.txtCondicion_venta.Name = "txtCondicion_venta"
        Me.txtCondicion_venta.Size = New System.Drawing.Size(321, 21)
        Me.txtCondicion_venta.TabIndex = 50
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(7, 121)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(146, 13)
        Me.Label7.TabIndex = 10065
        Me.Label7.Text = "NUMERO DE DOCUMENTO"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(7, 147)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 13)
        Me.Label1.TabIndex = 10066
        Me.Label1.Text = "NOMBRE O RAZON SOCIAL"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(7, 172)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 10067
        Me.Label3.Text = "CONDICION IVA"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(7, 195)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 13)
        Me.Label6.TabIndex = 10069
        Me.Label6.Text = "CONDICION DE VENTA"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 548)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(960, 24)
        Me.StatusStrip1.TabIndex = 10070
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(94, 19)
        Me.ToolStripStatusLabel2.Text = "F12 -> Terminar"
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
        Me.txtTitulo.Size = New System.Drawing.Size(960, 37)
        Me.txtTitulo.TabIndex = 0
        Me.txtTitulo.Text = "COMPROBANTE DE VENTA"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFecha_hasta
        '
        Me.txtFecha_hasta.Location = New System.Drawing.Point(745, 168)
        Me.txtFecha_hasta.Mask = "00/00/0000"
        Me.txtFecha_hasta.Name = "txtFecha_hasta"
        Me.txtFecha_hasta.Size = New System.Drawing.Size(78, 20)
        Me.txtFecha_hasta.TabIndex = 100
        '
        'txtFecha_vencimiento_pago
        '
        Me.txtFecha_vencimiento_pago.Location = New System.Drawing.Point(878, 166)
        Me.txtFecha_vencimiento_pago.Mask = "00/00/0000"
        Me.txtFecha_vencimiento_pago.Name = "txtFecha_vencimiento_pago"
        Me.txtFecha_vencimiento_pago.Size = New System.Drawing.Size(78, 20)
        Me.txtFecha_vencimiento_pago.TabIndex = 110
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(829, 170)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 10114
        Me.Label9.Text = "VENCE"
        '
        'txtConcepto
        '
        Me.txtConcepto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtConcepto.FormattingEnabled = True
        Me.txtConcepto.Location = New System.Drawing.Point(620, 139)
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.Size = New System.Drawing.Size(336, 21)
        Me.txtConcepto.TabIndex = 80
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(700, 171)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 10113
        Me.Label8.Text = "HASTA"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(523, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 10111
        Me.Label4.Text = "CONCEPTO"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(522, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 10112
        Me.Label5.Text = "DESDE"
        '
        'txtFecha_desde
        '
        Me.txtFecha_desde.Location = New System.Drawing.Point(621, 167)
        Me.txtFecha_desde.Mask = "00/00/0000"
        Me.txtFecha_desde.Name = "txtFecha_desde"
        Me.txtFecha_desde.Size = New System.Drawing.Size(78, 20)
        Me.txtFecha_desde.TabIndex = 90
        '
        'PanelCargaManual
        '
        Me.PanelCargaManual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelCargaManual.BackColor = System.Drawing.SystemColors.Control
        Me.PanelCargaManual.Controls.Add(Me.cmdCancelar)
        Me.PanelCargaManual.Controls.Add(Me.cmdGrabar)
        Me.PanelCargaManual.Location = New System.Drawing.Point(0, 509)
        Me.PanelCargaManual.Name = "PanelCargaManual"
        Me.PanelCargaManual.Size = New System.Drawing.Size(963, 40)
        Me.PanelCargaManual.TabIndex = 10126
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(857, 3)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(100, 28)
        Me.cmdCancelar.TabIndex = 105
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGrabar.Location = New System.Drawing.Point(752, 3)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(99, 28)
        Me.cmdGrabar.TabIndex = 103
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "dd/MM/yyyy"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(118, 8)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(19, 20)
        Me.dtpFecha.TabIndex = 2
        Me.dtpFecha.TabStop = False
        '
        'txtNumero1
        '
        Me.txtNumero1.Location = New System.Drawing.Point(175, 9)
        Me.txtNumero1.MaxLength = 5
        Me.txtNumero1.Name = "txtNumero1"
        Me.txtNumero1.Size = New System.Drawing.Size(48, 20)
        Me.txtNumero1.TabIndex = 1
        '
        'txtNumero2
        '
        Me.txtNumero2.Location = New System.Drawing.Point(229, 9)
        Me.txtNumero2.MaxLength = 8
        Me.txtNumero2.Name = "txtNumero2"
        Me.txtNumero2.Size = New System.Drawing.Size(60, 20)
        Me.txtNumero2.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.txtTipo_comprobante_afip)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.cmdBuscarTipoComprobante)
        Me.Panel1.Controls.Add(Me.txtDescripcion_tipo_comprobante)
        Me.Panel1.Controls.Add(Me.dtpFecha)
        Me.Panel1.Controls.Add(Me.txtNumero2_hasta)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtNumero2)
        Me.Panel1.Controls.Add(Me.txtNumero1)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.txtFecha)
        Me.Panel1.Location = New System.Drawing.Point(-5, 63)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(965, 42)
        Me.Panel1.TabIndex = 0
        '
        'txtTipo_comprobante_afip
        '
        Me.txtTipo_comprobante_afip.Location = New System.Drawing.Point(441, 8)
        Me.txtTipo_comprobante_afip.MaxLength = 15
        Me.txtTipo_comprobante_afip.Name = "txtTipo_comprobante_afip"
        Me.txtTipo_comprobante_afip.Size = New System.Drawing.Size(61, 20)
        Me.txtTipo_comprobante_afip.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(405, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 10199
        Me.Label14.Text = "TIPO"
        '
        'cmdBuscarTipoComprobante
        '
        Me.cmdBuscarTipoComprobante.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarTipoComprobante.BackgroundImage = CType(resources.GetObject("cmdBuscarTipoComprobante.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscarTipoComprobante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarTipoComprobante.FlatAppearance.BorderSize = 0
        Me.cmdBuscarTipoComprobante.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarTipoComprobante.ImageKey = "(ninguno)"
        Me.cmdBuscarTipoComprobante.Location = New System.Drawing.Point(505, 9)
        Me.cmdBuscarTipoComprobante.Name = "cmdBuscarTipoComprobante"
        Me.cmdBuscarTipoComprobante.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarTipoComprobante.TabIndex = 10198
        Me.cmdBuscarTipoComprobante.TabStop = False
        Me.cmdBuscarTipoComprobante.UseVisualStyleBackColor = False
        '
        'txtDescripcion_tipo_comprobante
        '
        Me.txtDescripcion_tipo_comprobante.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtDescripcion_tipo_comprobante.FormattingEnabled = True
        Me.txtDescripcion_tipo_comprobante.Location = New System.Drawing.Point(530, 9)
        Me.txtDescripcion_tipo_comprobante.Name = "txtDescripcion_tipo_comprobante"
        Me.txtDescripcion_tipo_comprobante.Size = New System.Drawing.Size(431, 21)
        Me.txtDescripcion_tipo_comprobante.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(9, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 13)
        Me.Label17.TabIndex = 10134
        Me.Label17.Text = "FECHA"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(294, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 10150
        Me.Label2.Text = "HASTA"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(150, 11)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(19, 13)
        Me.Label20.TabIndex = 10136
        Me.Label20.Text = "Nº"
        '
        'txtFecha
        '
        Me.txtFecha.Location = New System.Drawing.Point(54, 8)
        Me.txtFecha.Mask = "00/00/0000"
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Size = New System.Drawing.Size(80, 20)
        Me.txtFecha.TabIndex = 0
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarToolStripMenuItem, Me.ModificarImporteToolStripMenuItem, Me.QuitarToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(126, 70)
        '
        'AgregarToolStripMenuItem
        '
        Me.AgregarToolStripMenuItem.Image = Global.CP.My.Resources.Resources.document_new
        Me.AgregarToolStripMenuItem.Name = "AgregarToolStripMenuItem"
        Me.AgregarToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.AgregarToolStripMenuItem.Text = "&Agregar"
        '
        'ModificarImporteToolStripMenuItem
        '
        Me.ModificarImporteToolStripMenuItem.Image = Global.CP.My.Resources.Resources.document_edit
        Me.ModificarImporteToolStripMenuItem.Name = "ModificarImporteToolStripMenuItem"
        Me.ModificarImporteToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.ModificarImporteToolStripMenuItem.Text = "&Modificar"
        '
        'QuitarToolStripMenuItem
        '
        Me.QuitarToolStripMenuItem.Image = Global.CP.My.Resources.Resources.delete
        Me.QuitarToolStripMenuItem.Name = "QuitarToolStripMenuItem"
        Me.QuitarToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.QuitarToolStripMenuItem.Text = "&Quitar"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton, Me.ToolStripSeparator5, Me.ModificarToolStripButton, Me.ToolStripSeparator2, Me.QuitarToolStripButton, Me.ToolStripSeparator1, Me.ImpuestosToolStripButton1, Me.ToolStripSeparator3, Me.WSConstanciaInscripcionToolStripButton1, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 37)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(960, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NuevoToolStripButton
        '
        Me.NuevoToolStripButton.Image = Global.CP.My.Resources.Resources.document_new
        Me.NuevoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton.Name = "NuevoToolStripButton"
        Me.NuevoToolStripButton.Size = New System.Drawing.Size(62, 22)
        Me.NuevoToolStripButton.Text = "&Nuevo"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarToolStripButton
        '
        Me.ModificarToolStripButton.Image = Global.CP.My.Resources.Resources.document_edit
        Me.ModificarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarToolStripButton.Name = "ModificarToolStripButton"
        Me.ModificarToolStripButton.Size = New System.Drawing.Size(78, 22)
        Me.ModificarToolStripButton.Text = "&Modificar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'QuitarToolStripButton
        '
        Me.QuitarToolStripButton.Image = Global.CP.My.Resources.Resources.delete
        Me.QuitarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.QuitarToolStripButton.Name = "QuitarToolStripButton"
        Me.QuitarToolStripButton.Size = New System.Drawing.Size(60, 22)
        Me.QuitarToolStripButton.Text = "&Quitar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ImpuestosToolStripButton1
        '
        Me.ImpuestosToolStripButton1.Image = Global.CP.My.Resources.Resources.percent
        Me.ImpuestosToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImpuestosToolStripButton1.Name = "ImpuestosToolStripButton1"
        Me.ImpuestosToolStripButton1.Size = New System.Drawing.Size(82, 22)
        Me.ImpuestosToolStripButton1.Text = "&Impuestos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'WSConstanciaInscripcionToolStripButton1
        '
        Me.WSConstanciaInscripcionToolStripButton1.Image = Global.CP.My.Resources.Resources.Net16
        Me.WSConstanciaInscripcionToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WSConstanciaInscripcionToolStripButton1.Name = "WSConstanciaInscripcionToolStripButton1"
        Me.WSConstanciaInscripcionToolStripButton1.Size = New System.Drawing.Size(183, 22)
        Me.WSConstanciaInscripcionToolStripButton1.Text = "WS Constancia de inscripción"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRenglon, Me.dgcCodigo, Me.dgcDescripcion, Me.Column1, Me.Column2, Me.Column3, Me.dgcPorcentaje_iva, Me.Column4, Me.dgcImporte_total, Me.dgcRelleno})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg.Location = New System.Drawing.Point(0, 3)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg.RowHeadersWidth = 22
        Me.dg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(960, 193)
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
        Me.dgcDescripcion.Width = 250
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "IMPORTE_GRAVADO"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "###,##0.00"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column1.HeaderText = "GRAVADO"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 120
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "IMPORTE_EXENTO"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "###,##0.00"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column2.HeaderText = "EXENTO"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 120
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "IMPORTE_NO_GRAVADO"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "###,##0.00"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column3.HeaderText = "NO GRAVADO"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 120
        '
        'dgcPorcentaje_iva
        '
        Me.dgcPorcentaje_iva.DataPropertyName = "PORCENTAJE_IVA"
        DataGridViewCellStyle8.Format = "###,##0.00"
        Me.dgcPorcentaje_iva.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcPorcentaje_iva.HeaderText = "IVA %"
        Me.dgcPorcentaje_iva.Name = "dgcPorcentaje_iva"
        Me.dgcPorcentaje_iva.ReadOnly = True
        Me.dgcPorcentaje_iva.Visible = False
        Me.dgcPorcentaje_iva.Width = 70
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "DESCRIPCION_TIPO_PORCENTAJE_IVA"
        Me.Column4.HeaderText = "IVA"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'dgcImporte_total
        '
        Me.dgcImporte_total.DataPropertyName = "IMPORTE_TOTAL"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcImporte_total.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcImporte_total.HeaderText = "TOTAL"
        Me.dgcImporte_total.Name = "dgcImporte_total"
        Me.dgcImporte_total.ReadOnly = True
        '
        'dgcRelleno
        '
        Me.dgcRelleno.HeaderText = ""
        Me.dgcRelleno.Name = "dgcRelleno"
        Me.dgcRelleno.ReadOnly = True
        Me.dgcRelleno.Width = 1000
        '
        'txtImporte_total
        '
        Me.txtImporte_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_total.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_total.ForeColor = System.Drawing.Color.White
        Me.txtImporte_total.Location = New System.Drawing.Point(857, 476)
        Me.txtImporte_total.Name = "txtImporte_total"
        Me.txtImporte_total.Size = New System.Drawing.Size(100, 26)
        Me.txtImporte_total.TabIndex = 10133
        Me.txtImporte_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(857, 448)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 51)
        Me.Label23.TabIndex = 10134
        Me.Label23.Text = "TOTAL"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtImporte_gravado
        '
        Me.txtImporte_gravado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_gravado.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_gravado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_gravado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_gravado.ForeColor = System.Drawing.Color.White
        Me.txtImporte_gravado.Location = New System.Drawing.Point(5, 479)
        Me.txtImporte_gravado.Name = "txtImporte_gravado"
        Me.txtImporte_gravado.Size = New System.Drawing.Size(80, 24)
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
        Me.Label16.Location = New System.Drawing.Point(5, 448)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 55)
        Me.Label16.TabIndex = 10140
        Me.Label16.Text = "IMPORTE GRAVADO"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtImporte_iva
        '
        Me.txtImporte_iva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_iva.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_iva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_iva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_iva.ForeColor = System.Drawing.Color.White
        Me.txtImporte_iva.Location = New System.Drawing.Point(251, 479)
        Me.txtImporte_iva.Name = "txtImporte_iva"
        Me.txtImporte_iva.Size = New System.Drawing.Size(80, 24)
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
        Me.Label21.Location = New System.Drawing.Point(251, 448)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 55)
        Me.Label21.TabIndex = 10138
        Me.Label21.Text = "IMPORTE IVA"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCodigo_jurisdiccion
        '
        Me.txtCodigo_jurisdiccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCodigo_jurisdiccion.FormattingEnabled = True
        Me.txtCodigo_jurisdiccion.Location = New System.Drawing.Point(620, 115)
        Me.txtCodigo_jurisdiccion.Name = "txtCodigo_jurisdiccion"
        Me.txtCodigo_jurisdiccion.Size = New System.Drawing.Size(241, 21)
        Me.txtCodigo_jurisdiccion.TabIndex = 60
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(523, 122)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(82, 13)
        Me.Label26.TabIndex = 10180
        Me.Label26.Text = "JURISDICCION"
        '
        'txtImporte_exento
        '
        Me.txtImporte_exento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_exento.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_exento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_exento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_exento.ForeColor = System.Drawing.Color.White
        Me.txtImporte_exento.Location = New System.Drawing.Point(87, 479)
        Me.txtImporte_exento.Name = "txtImporte_exento"
        Me.txtImporte_exento.Size = New System.Drawing.Size(80, 24)
        Me.txtImporte_exento.TabIndex = 90137
        Me.txtImporte_exento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(87, 448)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 55)
        Me.Label19.TabIndex = 90138
        Me.Label19.Text = "IMPORTE EXENTO"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtImporte_no_gravado
        '
        Me.txtImporte_no_gravado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_no_gravado.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_no_gravado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_no_gravado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_no_gravado.ForeColor = System.Drawing.Color.White
        Me.txtImporte_no_gravado.Location = New System.Drawing.Point(169, 479)
        Me.txtImporte_no_gravado.Name = "txtImporte_no_gravado"
        Me.txtImporte_no_gravado.Size = New System.Drawing.Size(80, 24)
        Me.txtImporte_no_gravado.TabIndex = 90139
        Me.txtImporte_no_gravado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label29.BackColor = System.Drawing.Color.White
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(169, 448)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(80, 55)
        Me.Label29.TabIndex = 90140
        Me.Label29.Text = "IMPORTE NO GRAVADO"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtImporte_impuestos_internos
        '
        Me.txtImporte_impuestos_internos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_impuestos_internos.ForeColor = System.Drawing.Color.Navy
        Me.txtImporte_impuestos_internos.Location = New System.Drawing.Point(680, 481)
        Me.txtImporte_impuestos_internos.Name = "txtImporte_impuestos_internos"
        Me.txtImporte_impuestos_internos.Size = New System.Drawing.Size(80, 20)
        Me.txtImporte_impuestos_internos.TabIndex = 160
        Me.txtImporte_impuestos_internos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(678, 448)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 55)
        Me.Label12.TabIndex = 90152
        Me.Label12.Text = "IMPUESTOS INTERNOS"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtImporte_otros_tributos
        '
        Me.txtImporte_otros_tributos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_otros_tributos.ForeColor = System.Drawing.Color.Navy
        Me.txtImporte_otros_tributos.Location = New System.Drawing.Point(765, 481)
        Me.txtImporte_otros_tributos.Name = "txtImporte_otros_tributos"
        Me.txtImporte_otros_tributos.Size = New System.Drawing.Size(80, 20)
        Me.txtImporte_otros_tributos.TabIndex = 170
        Me.txtImporte_otros_tributos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(763, 448)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 55)
        Me.Label15.TabIndex = 90154
        Me.Label15.Text = "OTROS TRIBUTOS"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkAnulado
        '
        Me.chkAnulado.AutoSize = True
        Me.chkAnulado.BackColor = System.Drawing.Color.Transparent
        Me.chkAnulado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkAnulado.Location = New System.Drawing.Point(878, 117)
        Me.chkAnulado.Name = "chkAnulado"
        Me.chkAnulado.Size = New System.Drawing.Size(78, 17)
        Me.chkAnulado.TabIndex = 90163
        Me.chkAnulado.TabStop = False
        Me.chkAnulado.Text = "&ANULADO"
        Me.chkAnulado.UseVisualStyleBackColor = False
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNombre.FormattingEnabled = True
        Me.txtNombre.Location = New System.Drawing.Point(176, 142)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(321, 21)
        Me.txtNombre.TabIndex = 30
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.StatusStrip2)
        Me.Panel2.Controls.Add(Me.dg)
        Me.Panel2.Location = New System.Drawing.Point(-3, 224)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(966, 221)
        Me.Panel2.TabIndex = 130
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 197)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(966, 24)
        Me.StatusStrip2.TabIndex = 18
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(79, 19)
        Me.ToolStripStatusLabel3.Text = "INS -> Nuevo"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(134, 19)
        Me.ToolStripStatusLabel4.Text = "ENTER -> Modificación"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(84, 19)
        Me.ToolStripStatusLabel5.Text = "SUP -> Quitar"
        '
        'cmdBuscarCliente
        '
        Me.cmdBuscarCliente.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCliente.BackgroundImage = CType(resources.GetObject("cmdBuscarCliente.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscarCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCliente.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCliente.ImageKey = "(ninguno)"
        Me.cmdBuscarCliente.Location = New System.Drawing.Point(501, 121)
        Me.cmdBuscarCliente.Name = "cmdBuscarCliente"
        Me.cmdBuscarCliente.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCliente.TabIndex = 4
        Me.cmdBuscarCliente.TabStop = False
        Me.cmdBuscarCliente.UseVisualStyleBackColor = False
        '
        'txtImporte_percepcion_iibb
        '
        Me.txtImporte_percepcion_iibb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_percepcion_iibb.Location = New System.Drawing.Point(508, 479)
        Me.txtImporte_percepcion_iibb.Name = "txtImporte_percepcion_iibb"
        Me.txtImporte_percepcion_iibb.Size = New System.Drawing.Size(80, 20)
        Me.txtImporte_percepcion_iibb.TabIndex = 90164
        Me.txtImporte_percepcion_iibb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtImporte_percepcion_municipal
        '
        Me.txtImporte_percepcion_municipal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_percepcion_municipal.Location = New System.Drawing.Point(594, 479)
        Me.txtImporte_percepcion_municipal.Name = "txtImporte_percepcion_municipal"
        Me.txtImporte_percepcion_municipal.Size = New System.Drawing.Size(80, 20)
        Me.txtImporte_percepcion_municipal.TabIndex = 90165
        Me.txtImporte_percepcion_municipal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtImporte_percepcion_iva
        '
        Me.txtImporte_percepcion_iva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_percepcion_iva.ForeColor = System.Drawing.Color.Navy
        Me.txtImporte_percepcion_iva.Location = New System.Drawing.Point(336, 481)
        Me.txtImporte_percepcion_iva.Name = "txtImporte_percepcion_iva"
        Me.txtImporte_percepcion_iva.Size = New System.Drawing.Size(80, 20)
        Me.txtImporte_percepcion_iva.TabIndex = 140
        Me.txtImporte_percepcion_iva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImporte_percepcion_nacional
        '
        Me.txtImporte_percepcion_nacional.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_percepcion_nacional.ForeColor = System.Drawing.Color.Navy
        Me.txtImporte_percepcion_nacional.Location = New System.Drawing.Point(423, 481)
        Me.txtImporte_percepcion_nacional.Name = "txtImporte_percepcion_nacional"
        Me.txtImporte_percepcion_nacional.Size = New System.Drawing.Size(80, 20)
        Me.txtImporte_percepcion_nacional.TabIndex = 150
        Me.txtImporte_percepcion_nacional.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(522, 195)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 13)
        Me.Label18.TabIndex = 90166
        Me.Label18.Text = "DESCRIPCION"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(621, 192)
        Me.txtDescripcion.MaxLength = 160
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(335, 20)
        Me.txtDescripcion.TabIndex = 120
        '
        'frmLI_Movimientos_ventas_facturacion_grabar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(960, 572)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.chkAnulado)
        Me.Controls.Add(Me.txtImporte_percepcion_nacional)
        Me.Controls.Add(Me.txtImporte_percepcion_iva)
        Me.Controls.Add(Me.txtImporte_percepcion_municipal)
        Me.Controls.Add(Me.txtImporte_percepcion_iibb)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.txtImporte_otros_tributos)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtImporte_impuestos_internos)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtImporte_no_gravado)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.txtImporte_exento)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtCodigo_jurisdiccion)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txtImporte_gravado)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtImporte_iva)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtImporte_total)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtFecha_hasta)
        Me.Controls.Add(Me.txtFecha_vencimiento_pago)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtConcepto)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtFecha_desde)
        Me.Controls.Add(Me.cmdBuscarCliente)
        Me.Controls.Add(Me.txtCondicion_venta)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtTipo_condicion_iva)
        Me.Controls.Add(Me.txtTipo_documento)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PanelCargaManual)
        Me.Controls.Add(Me.txtNumero_documento)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtTitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLI_Movimientos_ventas_facturacion_grabar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Comprobante de venta"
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
