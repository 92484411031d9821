<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Listados_movimientos_compras_facturas_por_condicion_venta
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
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TituloToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dgcRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFecha_contable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_comprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFecha_emision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2Cuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_condicion_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCondicion_venta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2Importe_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2Importe_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2Iimporte_exento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2Importe_no_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2Importe_percepcion_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2Importe_Percepcion_iibb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2Importe_percepcion_municipal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2Importe_percepcion_nacional = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2Importe_impuestos_internos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2_importe_total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_exento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_no_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_percepcion_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_percepcion_iibb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_percepcion_municipal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_percepcion_nacional = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_impuestos_internos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(51, 600)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(75, 23)
        Me.cmdSalir.TabIndex = 138
        Me.cmdSalir.Text = "Button1"
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel, Me.TituloToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 159
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(62, 19)
        Me.ToolStripStatusLabel1.Text = "ESC->Salir"
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.RegistrosToolStripStatusLabel.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(76, 19)
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: "
        '
        'TituloToolStripStatusLabel
        '
        Me.TituloToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.TituloToolStripStatusLabel.Name = "TituloToolStripStatusLabel"
        Me.TituloToolStripStatusLabel.Size = New System.Drawing.Size(235, 19)
        Me.TituloToolStripStatusLabel.Text = "                                                                            "
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(0, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(984, 23)
        Me.Label8.TabIndex = 177
        Me.Label8.Text = "COMPROBANTES"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(0, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(984, 23)
        Me.Label2.TabIndex = 181
        Me.Label2.Text = "CONDICION IVA"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dg1
        '
        Me.dg1.AllowDrop = True
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg1.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dg1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgc1Tipo, Me.dgc1Descripcion, Me.dgc1Importe_gravado, Me.dgc1Importe_iva, Me.dgc1Importe_exento, Me.dgc1Importe_no_gravado, Me.dgc1Importe_percepcion_iva, Me.dgc1Importe_percepcion_iibb, Me.dgc1Importe_percepcion_municipal, Me.dgc1Importe_percepcion_nacional, Me.dgc1Importe_impuestos_internos, Me.Column3, Me.Column4, Me.dgc1Importe_total})
        Me.dg1.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = DataGridViewCellStyle42
        Me.dg1.Location = New System.Drawing.Point(0, 60)
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.RowHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.dg1.Size = New System.Drawing.Size(982, 172)
        Me.dg1.TabIndex = 0
        '
        'txtTitulo
        '
        Me.txtTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.ForeColor = System.Drawing.Color.White
        Me.txtTitulo.Location = New System.Drawing.Point(0, 0)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(984, 37)
        Me.txtTitulo.TabIndex = 10075
        Me.txtTitulo.Text = "LISTADO DE COMPROBANTES DE COMPRA AGRUPADO POR CONDICION DE VENTA"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        Me.dg2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle44
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRegistro, Me.dgcFecha_contable, Me.dgcTipo_comprobante, Me.dgcFecha_emision, Me.dgcNumero1, Me.dgcNumero2, Me.dgcNombre, Me.Column1, Me.dgc2Cuit, Me.dgcTipo_condicion_iva, Me.dgcCondicion_venta, Me.dgc2Importe_gravado, Me.dgc2Importe_iva, Me.dgc2Iimporte_exento, Me.dgc2Importe_no_gravado, Me.dgc2Importe_percepcion_iva, Me.dgc2Importe_Percepcion_iibb, Me.dgc2Importe_percepcion_municipal, Me.dgc2Importe_percepcion_nacional, Me.dgc2Importe_impuestos_internos, Me.Column2, Me.Column5, Me.dgc2_importe_total})
        Me.dg2.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle45.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg2.DefaultCellStyle = DataGridViewCellStyle45
        Me.dg2.Location = New System.Drawing.Point(0, 259)
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle46.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.RowHeadersDefaultCellStyle = DataGridViewCellStyle46
        Me.dg2.Size = New System.Drawing.Size(984, 279)
        Me.dg2.TabIndex = 10181
        '
        'dgcRegistro
        '
        Me.dgcRegistro.DataPropertyName = "REGISTRO"
        Me.dgcRegistro.Frozen = True
        Me.dgcRegistro.HeaderText = "REGISTRO"
        Me.dgcRegistro.Name = "dgcRegistro"
        Me.dgcRegistro.ReadOnly = True
        Me.dgcRegistro.Visible = False
        '
        'dgcFecha_contable
        '
        Me.dgcFecha_contable.DataPropertyName = "FECHA_CONTABLE"
        DataGridViewCellStyle47.Format = "d"
        DataGridViewCellStyle47.NullValue = Nothing
        Me.dgcFecha_contable.DefaultCellStyle = DataGridViewCellStyle47
        Me.dgcFecha_contable.Frozen = True
        Me.dgcFecha_contable.HeaderText = "FECHA CONTABLE"
        Me.dgcFecha_contable.Name = "dgcFecha_contable"
        Me.dgcFecha_contable.ReadOnly = True
        Me.dgcFecha_contable.Width = 120
        '
        'dgcTipo_comprobante
        '
        Me.dgcTipo_comprobante.DataPropertyName = "DESCRIPCION_TIPO_COMPROBANTE"
        Me.dgcTipo_comprobante.Frozen = True
        Me.dgcTipo_comprobante.HeaderText = "TIPO COMPROBANTE"
        Me.dgcTipo_comprobante.Name = "dgcTipo_comprobante"
        Me.dgcTipo_comprobante.ReadOnly = True
        Me.dgcTipo_comprobante.Width = 150
        '
        'dgcFecha_emision
        '
        Me.dgcFecha_emision.DataPropertyName = "FECHA"
        DataGridViewCellStyle48.Format = "d"
        Me.dgcFecha_emision.DefaultCellStyle = DataGridViewCellStyle48
        Me.dgcFecha_emision.Frozen = True
        Me.dgcFecha_emision.HeaderText = "FECHA EMISION"
        Me.dgcFecha_emision.Name = "dgcFecha_emision"
        Me.dgcFecha_emision.ReadOnly = True
        '
        'dgcNumero1
        '
        Me.dgcNumero1.DataPropertyName = "NUMERO1"
        DataGridViewCellStyle49.Format = "00000"
        Me.dgcNumero1.DefaultCellStyle = DataGridViewCellStyle49
        Me.dgcNumero1.Frozen = True
        Me.dgcNumero1.HeaderText = "PUNTO VENTA"
        Me.dgcNumero1.Name = "dgcNumero1"
        Me.dgcNumero1.ReadOnly = True
        Me.dgcNumero1.Width = 110
        '
        'dgcNumero2
        '
        Me.dgcNumero2.DataPropertyName = "NUMERO2"
        DataGridViewCellStyle50.Format = "00000000"
        Me.dgcNumero2.DefaultCellStyle = DataGridViewCellStyle50
        Me.dgcNumero2.Frozen = True
        Me.dgcNumero2.HeaderText = "NUMERO"
        Me.dgcNumero2.Name = "dgcNumero2"
        Me.dgcNumero2.ReadOnly = True
        Me.dgcNumero2.Width = 80
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 200
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "DESCRIPCION_TIPO_DOCUMENTO"
        Me.Column1.HeaderText = "TIPO DE DOCUMENTO"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'dgc2Cuit
        '
        Me.dgc2Cuit.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgc2Cuit.FillWeight = 130.0!
        Me.dgc2Cuit.HeaderText = "NUMERO DE DOCUMENTO"
        Me.dgc2Cuit.Name = "dgc2Cuit"
        Me.dgc2Cuit.ReadOnly = True
        Me.dgc2Cuit.Width = 160
        '
        'dgcTipo_condicion_iva
        '
        Me.dgcTipo_condicion_iva.DataPropertyName = "DESCRIPCION_TIPO_CONDICION_IVA"
        Me.dgcTipo_condicion_iva.HeaderText = "CONDICION IVA"
        Me.dgcTipo_condicion_iva.Name = "dgcTipo_condicion_iva"
        Me.dgcTipo_condicion_iva.ReadOnly = True
        Me.dgcTipo_condicion_iva.Width = 200
        '
        'dgcCondicion_venta
        '
        Me.dgcCondicion_venta.DataPropertyName = "DESCRIPCION_TIPO_CONDICION_VENTA"
        Me.dgcCondicion_venta.HeaderText = "CONDICION VENTA"
        Me.dgcCondicion_venta.Name = "dgcCondicion_venta"
        Me.dgcCondicion_venta.ReadOnly = True
        Me.dgcCondicion_venta.Width = 130
        '
        'dgc2Importe_gravado
        '
        Me.dgc2Importe_gravado.DataPropertyName = "MONTO_GRAVADO"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle51.Format = "#,###,##0.00"
        Me.dgc2Importe_gravado.DefaultCellStyle = DataGridViewCellStyle51
        Me.dgc2Importe_gravado.HeaderText = "GRAVADO"
        Me.dgc2Importe_gravado.Name = "dgc2Importe_gravado"
        Me.dgc2Importe_gravado.ReadOnly = True
        '
        'dgc2Importe_iva
        '
        Me.dgc2Importe_iva.DataPropertyName = "MONTO_IVA"
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle52.Format = "#,###,##0.00"
        Me.dgc2Importe_iva.DefaultCellStyle = DataGridViewCellStyle52
        Me.dgc2Importe_iva.HeaderText = "IVA"
        Me.dgc2Importe_iva.Name = "dgc2Importe_iva"
        Me.dgc2Importe_iva.ReadOnly = True
        Me.dgc2Importe_iva.Width = 120
        '
        'dgc2Iimporte_exento
        '
        Me.dgc2Iimporte_exento.DataPropertyName = "MONTO_EXENTO"
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle53.Format = "#,###,##0.00"
        Me.dgc2Iimporte_exento.DefaultCellStyle = DataGridViewCellStyle53
        Me.dgc2Iimporte_exento.HeaderText = "EXENTO"
        Me.dgc2Iimporte_exento.Name = "dgc2Iimporte_exento"
        Me.dgc2Iimporte_exento.ReadOnly = True
        Me.dgc2Iimporte_exento.Width = 120
        '
        'dgc2Importe_no_gravado
        '
        Me.dgc2Importe_no_gravado.DataPropertyName = "MONTO_NO_GRAVADO"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle54.Format = "#,###,##0.00"
        Me.dgc2Importe_no_gravado.DefaultCellStyle = DataGridViewCellStyle54
        Me.dgc2Importe_no_gravado.HeaderText = "NO GRAVADO"
        Me.dgc2Importe_no_gravado.Name = "dgc2Importe_no_gravado"
        Me.dgc2Importe_no_gravado.ReadOnly = True
        Me.dgc2Importe_no_gravado.Width = 120
        '
        'dgc2Importe_percepcion_iva
        '
        Me.dgc2Importe_percepcion_iva.DataPropertyName = "MONTO_PERCEPCION_IVA"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle55.Format = "#,###,##0.00"
        Me.dgc2Importe_percepcion_iva.DefaultCellStyle = DataGridViewCellStyle55
        Me.dgc2Importe_percepcion_iva.HeaderText = "PERCEPCION IVA"
        Me.dgc2Importe_percepcion_iva.Name = "dgc2Importe_percepcion_iva"
        Me.dgc2Importe_percepcion_iva.ReadOnly = True
        Me.dgc2Importe_percepcion_iva.Width = 120
        '
        'dgc2Importe_Percepcion_iibb
        '
        Me.dgc2Importe_Percepcion_iibb.DataPropertyName = "MONTO_PERCEPCION_IIBB"
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle56.Format = "#,###,##0.00"
        Me.dgc2Importe_Percepcion_iibb.DefaultCellStyle = DataGridViewCellStyle56
        Me.dgc2Importe_Percepcion_iibb.HeaderText = "PERCEPCION IIBB"
        Me.dgc2Importe_Percepcion_iibb.Name = "dgc2Importe_Percepcion_iibb"
        Me.dgc2Importe_Percepcion_iibb.ReadOnly = True
        Me.dgc2Importe_Percepcion_iibb.Width = 120
        '
        'dgc2Importe_percepcion_municipal
        '
        Me.dgc2Importe_percepcion_municipal.DataPropertyName = "MONTO_PERCEPCION_MUNICIPAL"
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle57.Format = "###,###,##0.00"
        Me.dgc2Importe_percepcion_municipal.DefaultCellStyle = DataGridViewCellStyle57
        Me.dgc2Importe_percepcion_municipal.HeaderText = "PERCEPCION MNPAL"
        Me.dgc2Importe_percepcion_municipal.Name = "dgc2Importe_percepcion_municipal"
        Me.dgc2Importe_percepcion_municipal.ReadOnly = True
        Me.dgc2Importe_percepcion_municipal.Width = 120
        '
        'dgc2Importe_percepcion_nacional
        '
        Me.dgc2Importe_percepcion_nacional.DataPropertyName = "MONTO_PERCEPCION_NACIONAL"
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle58.Format = "###,###,##0.00"
        Me.dgc2Importe_percepcion_nacional.DefaultCellStyle = DataGridViewCellStyle58
        Me.dgc2Importe_percepcion_nacional.HeaderText = "PERCEPCION NACIONAL"
        Me.dgc2Importe_percepcion_nacional.Name = "dgc2Importe_percepcion_nacional"
        Me.dgc2Importe_percepcion_nacional.ReadOnly = True
        Me.dgc2Importe_percepcion_nacional.Width = 120
        '
        'dgc2Importe_impuestos_internos
        '
        Me.dgc2Importe_impuestos_internos.DataPropertyName = "MONTO_IMPUESTOS_INTERNOS"
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle59.Format = "###,###,##0.00"
        Me.dgc2Importe_impuestos_internos.DefaultCellStyle = DataGridViewCellStyle59
        Me.dgc2Importe_impuestos_internos.HeaderText = "IMPUESTOS INTERNOS"
        Me.dgc2Importe_impuestos_internos.Name = "dgc2Importe_impuestos_internos"
        Me.dgc2Importe_impuestos_internos.ReadOnly = True
        Me.dgc2Importe_impuestos_internos.Width = 120
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "MONTO_PAGO_A_CUENTA_IVA"
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle60.Format = "###,###,##0.00"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle60
        Me.Column2.HeaderText = "PAGO A CTA IVA"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "MONTO_OTROS_TRIBUTOS"
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle61.Format = "###,###,##0.00"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle61
        Me.Column5.HeaderText = "OTROS TRIBUTOS"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'dgc2_importe_total
        '
        Me.dgc2_importe_total.DataPropertyName = "IMPORTE_TOTAL"
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle62.Format = "#,###,##0.00"
        Me.dgc2_importe_total.DefaultCellStyle = DataGridViewCellStyle62
        Me.dgc2_importe_total.HeaderText = "TOTAL"
        Me.dgc2_importe_total.Name = "dgc2_importe_total"
        Me.dgc2_importe_total.ReadOnly = True
        Me.dgc2_importe_total.Width = 120
        '
        'dgc1Tipo
        '
        Me.dgc1Tipo.DataPropertyName = "TIPO"
        DataGridViewCellStyle63.Format = "#"
        DataGridViewCellStyle63.NullValue = "#"
        Me.dgc1Tipo.DefaultCellStyle = DataGridViewCellStyle63
        Me.dgc1Tipo.Frozen = True
        Me.dgc1Tipo.HeaderText = "TIPO"
        Me.dgc1Tipo.Name = "dgc1Tipo"
        Me.dgc1Tipo.ReadOnly = True
        Me.dgc1Tipo.Width = 50
        '
        'dgc1Descripcion
        '
        Me.dgc1Descripcion.DataPropertyName = "DESCRIPCION"
        Me.dgc1Descripcion.FillWeight = 130.0!
        Me.dgc1Descripcion.Frozen = True
        Me.dgc1Descripcion.HeaderText = "DESCRIPCION"
        Me.dgc1Descripcion.Name = "dgc1Descripcion"
        Me.dgc1Descripcion.ReadOnly = True
        Me.dgc1Descripcion.Width = 200
        '
        'dgc1Importe_gravado
        '
        Me.dgc1Importe_gravado.DataPropertyName = "SUM_GRAVADO"
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle64.Format = "#,###,##0.00"
        Me.dgc1Importe_gravado.DefaultCellStyle = DataGridViewCellStyle64
        Me.dgc1Importe_gravado.HeaderText = "GRAVADO"
        Me.dgc1Importe_gravado.Name = "dgc1Importe_gravado"
        Me.dgc1Importe_gravado.ReadOnly = True
        Me.dgc1Importe_gravado.Width = 120
        '
        'dgc1Importe_iva
        '
        Me.dgc1Importe_iva.DataPropertyName = "SUM_IVA"
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle65.Format = "#,###,##0.00"
        Me.dgc1Importe_iva.DefaultCellStyle = DataGridViewCellStyle65
        Me.dgc1Importe_iva.HeaderText = "IVA"
        Me.dgc1Importe_iva.Name = "dgc1Importe_iva"
        Me.dgc1Importe_iva.ReadOnly = True
        Me.dgc1Importe_iva.Width = 120
        '
        'dgc1Importe_exento
        '
        Me.dgc1Importe_exento.DataPropertyName = "SUM_EXENTO"
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle66.Format = "#,###,##0.00"
        Me.dgc1Importe_exento.DefaultCellStyle = DataGridViewCellStyle66
        Me.dgc1Importe_exento.HeaderText = "EXENTO"
        Me.dgc1Importe_exento.Name = "dgc1Importe_exento"
        Me.dgc1Importe_exento.ReadOnly = True
        Me.dgc1Importe_exento.Width = 120
        '
        'dgc1Importe_no_gravado
        '
        Me.dgc1Importe_no_gravado.DataPropertyName = "SUM_NO_GRAVADO"
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle67.Format = "#,###,##0.00"
        Me.dgc1Importe_no_gravado.DefaultCellStyle = DataGridViewCellStyle67
        Me.dgc1Importe_no_gravado.HeaderText = "NO GRAVADO"
        Me.dgc1Importe_no_gravado.Name = "dgc1Importe_no_gravado"
        Me.dgc1Importe_no_gravado.ReadOnly = True
        Me.dgc1Importe_no_gravado.Width = 120
        '
        'dgc1Importe_percepcion_iva
        '
        Me.dgc1Importe_percepcion_iva.DataPropertyName = "SUM_PERCEPCION_IVA"
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle68.Format = "#,###,##0.00"
        Me.dgc1Importe_percepcion_iva.DefaultCellStyle = DataGridViewCellStyle68
        Me.dgc1Importe_percepcion_iva.FillWeight = 120.0!
        Me.dgc1Importe_percepcion_iva.HeaderText = "PERCEPCION IVA"
        Me.dgc1Importe_percepcion_iva.Name = "dgc1Importe_percepcion_iva"
        Me.dgc1Importe_percepcion_iva.ReadOnly = True
        Me.dgc1Importe_percepcion_iva.Width = 120
        '
        'dgc1Importe_percepcion_iibb
        '
        Me.dgc1Importe_percepcion_iibb.DataPropertyName = "SUM_PERCEPCION_IIBB"
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle69.Format = "#,###,##0.00"
        Me.dgc1Importe_percepcion_iibb.DefaultCellStyle = DataGridViewCellStyle69
        Me.dgc1Importe_percepcion_iibb.FillWeight = 120.0!
        Me.dgc1Importe_percepcion_iibb.HeaderText = "PERCEPCION IIBB"
        Me.dgc1Importe_percepcion_iibb.Name = "dgc1Importe_percepcion_iibb"
        Me.dgc1Importe_percepcion_iibb.ReadOnly = True
        Me.dgc1Importe_percepcion_iibb.Width = 120
        '
        'dgc1Importe_percepcion_municipal
        '
        Me.dgc1Importe_percepcion_municipal.DataPropertyName = "SUM_PERCEPCION_MUNICIPAL"
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle70.Format = "###,###,##0.00"
        Me.dgc1Importe_percepcion_municipal.DefaultCellStyle = DataGridViewCellStyle70
        Me.dgc1Importe_percepcion_municipal.HeaderText = "PERCEPCION MNPAL"
        Me.dgc1Importe_percepcion_municipal.Name = "dgc1Importe_percepcion_municipal"
        Me.dgc1Importe_percepcion_municipal.ReadOnly = True
        Me.dgc1Importe_percepcion_municipal.Width = 120
        '
        'dgc1Importe_percepcion_nacional
        '
        Me.dgc1Importe_percepcion_nacional.DataPropertyName = "SUM_PERCEPCION_NACIONAL"
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle71.Format = "#,###,##0.00"
        Me.dgc1Importe_percepcion_nacional.DefaultCellStyle = DataGridViewCellStyle71
        Me.dgc1Importe_percepcion_nacional.HeaderText = "PERCEPCION NACIONAL"
        Me.dgc1Importe_percepcion_nacional.Name = "dgc1Importe_percepcion_nacional"
        Me.dgc1Importe_percepcion_nacional.ReadOnly = True
        Me.dgc1Importe_percepcion_nacional.Width = 120
        '
        'dgc1Importe_impuestos_internos
        '
        Me.dgc1Importe_impuestos_internos.DataPropertyName = "SUM_IMPUESTO_INTERNO"
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle72.Format = "#,###,##0.00"
        Me.dgc1Importe_impuestos_internos.DefaultCellStyle = DataGridViewCellStyle72
        Me.dgc1Importe_impuestos_internos.HeaderText = "IMPUESTOS INTERNOS"
        Me.dgc1Importe_impuestos_internos.Name = "dgc1Importe_impuestos_internos"
        Me.dgc1Importe_impuestos_internos.ReadOnly = True
        Me.dgc1Importe_impuestos_internos.Width = 120
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "SUM_PAGO_A_CUENTA_IVA"
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle73.Format = "#,###,##0.00"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle73
        Me.Column3.HeaderText = "PAGO A CTA IVA"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "SUM_OTROS_TRIBUTOS"
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle74.Format = "###,###,##0.00"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle74
        Me.Column4.HeaderText = "OTROS TRIBUTOS"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'dgc1Importe_total
        '
        Me.dgc1Importe_total.DataPropertyName = "SUM_TOTAL"
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle75.Format = "#,###,##0.00"
        Me.dgc1Importe_total.DefaultCellStyle = DataGridViewCellStyle75
        Me.dgc1Importe_total.HeaderText = "TOTAL"
        Me.dgc1Importe_total.Name = "dgc1Importe_total"
        Me.dgc1Importe_total.ReadOnly = True
        Me.dgc1Importe_total.Width = 120
        '
        'frmLI_Listados_movimientos_compras_facturas_por_condicion_venta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.dg1)
        Me.Name = "frmLI_Listados_movimientos_compras_facturas_por_condicion_venta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Listado de comprobantes de compra agrupado por condición de venta"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TituloToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents dgcRegistro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFecha_contable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_comprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFecha_emision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Cuit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_condicion_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCondicion_venta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Importe_gravado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Importe_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Iimporte_exento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Importe_no_gravado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Importe_percepcion_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Importe_Percepcion_iibb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Importe_percepcion_municipal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Importe_percepcion_nacional As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Importe_impuestos_internos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2_importe_total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_gravado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_exento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_no_gravado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_percepcion_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_percepcion_iibb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_percepcion_municipal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_percepcion_nacional As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_impuestos_internos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_total As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
