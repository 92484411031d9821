<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Listados_movimientos_ventas_facturas_pantalla_por_persona
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TituloToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dgc1Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Tipo_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Descripcion_tipo_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Numero_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_exento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_no_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_percepcion_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_percepcion_iibb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Importe_total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Relleno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.dgcRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAnulado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_comprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2Letra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_condicion_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCondicion_venta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_tipo_concepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2_importe_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2_importe_exento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2_importe_no_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2_importe_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPercepcion_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPercepcion_iibb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2_importe_total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel2, Me.TituloToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 159
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(66, 19)
        Me.ToolStripStatusLabel1.Text = "ESC->Salir"
        '
        'RegistrosToolStripStatusLabel2
        '
        Me.RegistrosToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.RegistrosToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.RegistrosToolStripStatusLabel2.Name = "RegistrosToolStripStatusLabel2"
        Me.RegistrosToolStripStatusLabel2.Size = New System.Drawing.Size(133, 19)
        Me.RegistrosToolStripStatusLabel2.Text = "REGISTROS:                    "
        '
        'TituloToolStripStatusLabel2
        '
        Me.TituloToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.TituloToolStripStatusLabel2.Name = "TituloToolStripStatusLabel2"
        Me.TituloToolStripStatusLabel2.Size = New System.Drawing.Size(256, 19)
        Me.TituloToolStripStatusLabel2.Text = "                                                                                   "
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(0, 206)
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
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(0, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(984, 23)
        Me.Label2.TabIndex = 181
        Me.Label2.Text = "PERSONAS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        Me.dg2.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRegistro, Me.dgcAnulado, Me.dgcFecha, Me.dgcTipo_comprobante, Me.dgc2Letra, Me.dgcNumero1, Me.dgcNumero2, Me.dgcTipo_documento, Me.dgcNumero_documento, Me.dgcNombre, Me.dgcTipo_condicion_iva, Me.dgcCondicion_venta, Me.dgcDescripcion_tipo_concepto, Me.dgc2_importe_gravado, Me.dgc2_importe_exento, Me.dgc2_importe_no_gravado, Me.dgc2_importe_iva, Me.dgcPercepcion_iva, Me.dgcPercepcion_iibb, Me.Column3, Me.Column4, Me.Column6, Me.dgc2_importe_total})
        Me.dg2.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.Format = "###,###,##0.00"
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg2.DefaultCellStyle = DataGridViewCellStyle10
        Me.dg2.Location = New System.Drawing.Point(0, 229)
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg2.Size = New System.Drawing.Size(984, 306)
        Me.dg2.TabIndex = 1
        '
        'dg1
        '
        Me.dg1.AllowDrop = True
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        Me.dg1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgc1Nombre, Me.dgc1Tipo_documento, Me.dgc1Descripcion_tipo_documento, Me.dgc1Numero_documento, Me.dgc1Importe_gravado, Me.dgc1Importe_exento, Me.dgc1Importe_iva, Me.dgc1Importe_no_gravado, Me.dgc1Importe_percepcion_iva, Me.dgc1Importe_percepcion_iibb, Me.Column1, Me.Column2, Me.Column5, Me.dgc1Importe_total, Me.dgc1Relleno})
        Me.dg1.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg1.Location = New System.Drawing.Point(0, 56)
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dg1.Size = New System.Drawing.Size(984, 148)
        Me.dg1.TabIndex = 0
        '
        'dgc1Nombre
        '
        Me.dgc1Nombre.DataPropertyName = "NOMBRE"
        Me.dgc1Nombre.FillWeight = 250.0!
        Me.dgc1Nombre.HeaderText = "NOMBRE"
        Me.dgc1Nombre.Name = "dgc1Nombre"
        Me.dgc1Nombre.ReadOnly = True
        Me.dgc1Nombre.Width = 200
        '
        'dgc1Tipo_documento
        '
        Me.dgc1Tipo_documento.DataPropertyName = "TIPO_DOCUMENTO"
        Me.dgc1Tipo_documento.HeaderText = "TIPO DOCUMENTO"
        Me.dgc1Tipo_documento.Name = "dgc1Tipo_documento"
        Me.dgc1Tipo_documento.ReadOnly = True
        Me.dgc1Tipo_documento.Visible = False
        '
        'dgc1Descripcion_tipo_documento
        '
        Me.dgc1Descripcion_tipo_documento.DataPropertyName = "DESCRIPCION_TIPO_DOCUMENTO"
        Me.dgc1Descripcion_tipo_documento.HeaderText = "TIPO DOCUMENTO"
        Me.dgc1Descripcion_tipo_documento.Name = "dgc1Descripcion_tipo_documento"
        Me.dgc1Descripcion_tipo_documento.ReadOnly = True
        Me.dgc1Descripcion_tipo_documento.Width = 150
        '
        'dgc1Numero_documento
        '
        Me.dgc1Numero_documento.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgc1Numero_documento.HeaderText = "Nº DE DOCUMENTO"
        Me.dgc1Numero_documento.Name = "dgc1Numero_documento"
        Me.dgc1Numero_documento.ReadOnly = True
        Me.dgc1Numero_documento.Width = 160
        '
        'dgc1Importe_gravado
        '
        Me.dgc1Importe_gravado.DataPropertyName = "SUM_GRAVADO"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "#,###,##0.00"
        Me.dgc1Importe_gravado.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgc1Importe_gravado.HeaderText = "GRAVADO"
        Me.dgc1Importe_gravado.Name = "dgc1Importe_gravado"
        Me.dgc1Importe_gravado.ReadOnly = True
        '
        'dgc1Importe_exento
        '
        Me.dgc1Importe_exento.DataPropertyName = "SUM_EXENTO"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "#,###,##0.00"
        Me.dgc1Importe_exento.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgc1Importe_exento.HeaderText = "EXENTO"
        Me.dgc1Importe_exento.Name = "dgc1Importe_exento"
        Me.dgc1Importe_exento.ReadOnly = True
        '
        'dgc1Importe_iva
        '
        Me.dgc1Importe_iva.DataPropertyName = "SUM_IVA"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "#,###,##0.00"
        Me.dgc1Importe_iva.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgc1Importe_iva.HeaderText = "IVA"
        Me.dgc1Importe_iva.Name = "dgc1Importe_iva"
        Me.dgc1Importe_iva.ReadOnly = True
        '
        'dgc1Importe_no_gravado
        '
        Me.dgc1Importe_no_gravado.DataPropertyName = "SUM_NO_GRAVADO"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "#,###,##0.00"
        Me.dgc1Importe_no_gravado.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgc1Importe_no_gravado.HeaderText = "NO GRAVADO"
        Me.dgc1Importe_no_gravado.Name = "dgc1Importe_no_gravado"
        Me.dgc1Importe_no_gravado.ReadOnly = True
        '
        'dgc1Importe_percepcion_iva
        '
        Me.dgc1Importe_percepcion_iva.DataPropertyName = "SUM_PERCEPCION_IVA"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "#,###,##0.00"
        Me.dgc1Importe_percepcion_iva.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgc1Importe_percepcion_iva.FillWeight = 120.0!
        Me.dgc1Importe_percepcion_iva.HeaderText = "PERCEPCION IVA"
        Me.dgc1Importe_percepcion_iva.Name = "dgc1Importe_percepcion_iva"
        Me.dgc1Importe_percepcion_iva.ReadOnly = True
        Me.dgc1Importe_percepcion_iva.Width = 110
        '
        'dgc1Importe_percepcion_iibb
        '
        Me.dgc1Importe_percepcion_iibb.DataPropertyName = "SUM_PERCEPCION_IIBB"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "#,###,##0.00"
        Me.dgc1Importe_percepcion_iibb.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgc1Importe_percepcion_iibb.FillWeight = 120.0!
        Me.dgc1Importe_percepcion_iibb.HeaderText = "PERCEPCION IIBB"
        Me.dgc1Importe_percepcion_iibb.Name = "dgc1Importe_percepcion_iibb"
        Me.dgc1Importe_percepcion_iibb.ReadOnly = True
        Me.dgc1Importe_percepcion_iibb.Width = 110
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "SUM_PERCEPCION_MUNICIPAL"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "#,###,##0.00"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column1.HeaderText = "PERCEPCION MUNICIPAL"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 120
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "SUM_IMPUESTO_INTERNO"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "#,###,##0.00"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column2.HeaderText = "IMPUESTOS INTERNOS"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 120
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "SUM_PERCEPCION_IVA_NO_CATEGORIZADO"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "#,###,##0.00"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column5.HeaderText = "PERC. IVA NO CATEGORIZADO"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.DataPropertyName = "SUM_PERCEPCION_IVA_NO_CATEGORIZADO"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "#,###,##0.00"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column5.HeaderText = "PERC. IVA NO CATEGORIZADO"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'dgc1Importe_total
        '
        Me.dgc1Importe_total.DataPropertyName = "SUM_TOTAL"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "#,###,##0.00"
        Me.dgc1Importe_total.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgc1Importe_total.HeaderText = "TOTAL"
        Me.dgc1Importe_total.Name = "dgc1Importe_total"
        Me.dgc1Importe_total.ReadOnly = True
        '
        'dgc1Relleno
        '
        Me.dgc1Relleno.HeaderText = ""
        Me.dgc1Relleno.Name = "dgc1Relleno"
        Me.dgc1Relleno.ReadOnly = True
        Me.dgc1Relleno.Width = 1000
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.SteelBlue
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(984, 33)
        Me.Label19.TabIndex = 10077
        Me.Label19.Text = "LISTADOS DE COMPROBANTES DE VENTA"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgcRegistro
        '
        Me.dgcRegistro.DataPropertyName = "REGISTRO"
        Me.dgcRegistro.HeaderText = "REGISTRO"
        Me.dgcRegistro.Name = "dgcRegistro"
        Me.dgcRegistro.ReadOnly = True
        Me.dgcRegistro.Visible = False
        '
        'dgcAnulado
        '
        Me.dgcAnulado.DataPropertyName = "ANULADO"
        Me.dgcAnulado.HeaderText = "ANULADO"
        Me.dgcAnulado.Name = "dgcAnulado"
        Me.dgcAnulado.ReadOnly = True
        Me.dgcAnulado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcAnulado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcAnulado.Width = 70
        '
        'dgcFecha
        '
        Me.dgcFecha.DataPropertyName = "FECHA"
        DataGridViewCellStyle17.Format = "d"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.dgcFecha.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgcFecha.HeaderText = "FECHA"
        Me.dgcFecha.Name = "dgcFecha"
        Me.dgcFecha.ReadOnly = True
        '
        'dgcTipo_comprobante
        '
        Me.dgcTipo_comprobante.DataPropertyName = "DESCRIPCION_CORTA_TIPO_COMPROBANTE"
        Me.dgcTipo_comprobante.HeaderText = "COMPROBANTE"
        Me.dgcTipo_comprobante.Name = "dgcTipo_comprobante"
        Me.dgcTipo_comprobante.ReadOnly = True
        Me.dgcTipo_comprobante.Width = 140
        '
        'dgc2Letra
        '
        Me.dgc2Letra.DataPropertyName = "LETRA"
        Me.dgc2Letra.HeaderText = "LETRA"
        Me.dgc2Letra.Name = "dgc2Letra"
        Me.dgc2Letra.ReadOnly = True
        '
        'dgcNumero1
        '
        Me.dgcNumero1.DataPropertyName = "NUMERO1"
        DataGridViewCellStyle18.Format = "00000"
        Me.dgcNumero1.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgcNumero1.HeaderText = "PUNTO DE VENTA"
        Me.dgcNumero1.Name = "dgcNumero1"
        Me.dgcNumero1.ReadOnly = True
        Me.dgcNumero1.Width = 130
        '
        'dgcNumero2
        '
        Me.dgcNumero2.DataPropertyName = "NUMERO2"
        DataGridViewCellStyle19.Format = "00000000"
        Me.dgcNumero2.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgcNumero2.HeaderText = "NUMERO"
        Me.dgcNumero2.Name = "dgcNumero2"
        Me.dgcNumero2.ReadOnly = True
        Me.dgcNumero2.Width = 80
        '
        'dgcTipo_documento
        '
        Me.dgcTipo_documento.DataPropertyName = "DESCRIPCION_TIPO_DOCUMENTO"
        Me.dgcTipo_documento.HeaderText = "TIPO DOCUMENTO"
        Me.dgcTipo_documento.Name = "dgcTipo_documento"
        Me.dgcTipo_documento.ReadOnly = True
        Me.dgcTipo_documento.Width = 130
        '
        'dgcNumero_documento
        '
        Me.dgcNumero_documento.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgcNumero_documento.FillWeight = 130.0!
        Me.dgcNumero_documento.HeaderText = "Nº DE DOCUMENTO"
        Me.dgcNumero_documento.Name = "dgcNumero_documento"
        Me.dgcNumero_documento.ReadOnly = True
        Me.dgcNumero_documento.Width = 160
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 200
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
        'dgcDescripcion_tipo_concepto
        '
        Me.dgcDescripcion_tipo_concepto.DataPropertyName = "DESCRIPCION_TIPO_CONCEPTO_FE"
        Me.dgcDescripcion_tipo_concepto.HeaderText = "CONCEPTO"
        Me.dgcDescripcion_tipo_concepto.Name = "dgcDescripcion_tipo_concepto"
        Me.dgcDescripcion_tipo_concepto.ReadOnly = True
        Me.dgcDescripcion_tipo_concepto.Width = 150
        '
        'dgc2_importe_gravado
        '
        Me.dgc2_importe_gravado.DataPropertyName = "MONTO_GRAVADO"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "#,###,##0.00"
        Me.dgc2_importe_gravado.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgc2_importe_gravado.HeaderText = "GRAVADO"
        Me.dgc2_importe_gravado.Name = "dgc2_importe_gravado"
        Me.dgc2_importe_gravado.ReadOnly = True
        '
        'dgc2_importe_exento
        '
        Me.dgc2_importe_exento.DataPropertyName = "MONTO_EXENTO"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "#,###,##0.00"
        Me.dgc2_importe_exento.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgc2_importe_exento.HeaderText = "EXENTO"
        Me.dgc2_importe_exento.Name = "dgc2_importe_exento"
        Me.dgc2_importe_exento.ReadOnly = True
        '
        'dgc2_importe_no_gravado
        '
        Me.dgc2_importe_no_gravado.DataPropertyName = "MONTO_NO_GRAVADO"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "#,###,##0.00"
        Me.dgc2_importe_no_gravado.DefaultCellStyle = DataGridViewCellStyle22
        Me.dgc2_importe_no_gravado.HeaderText = "NO GRAVADO"
        Me.dgc2_importe_no_gravado.Name = "dgc2_importe_no_gravado"
        Me.dgc2_importe_no_gravado.ReadOnly = True
        '
        'dgc2_importe_iva
        '
        Me.dgc2_importe_iva.DataPropertyName = "MONTO_IVA"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "#,###,##0.00"
        Me.dgc2_importe_iva.DefaultCellStyle = DataGridViewCellStyle23
        Me.dgc2_importe_iva.HeaderText = "IVA"
        Me.dgc2_importe_iva.Name = "dgc2_importe_iva"
        Me.dgc2_importe_iva.ReadOnly = True
        '
        'dgcPercepcion_iva
        '
        Me.dgcPercepcion_iva.DataPropertyName = "MONTO_PERCEPCION_IVA"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "#,###,##0.00"
        Me.dgcPercepcion_iva.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgcPercepcion_iva.HeaderText = "PERCEPCION IVA"
        Me.dgcPercepcion_iva.Name = "dgcPercepcion_iva"
        Me.dgcPercepcion_iva.ReadOnly = True
        Me.dgcPercepcion_iva.Width = 120
        '
        'dgcPercepcion_iibb
        '
        Me.dgcPercepcion_iibb.DataPropertyName = "MONTO_PERCEPCION_IIBB"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "#,###,##0.00"
        Me.dgcPercepcion_iibb.DefaultCellStyle = DataGridViewCellStyle25
        Me.dgcPercepcion_iibb.HeaderText = "PERCEPCION IIBB"
        Me.dgcPercepcion_iibb.Name = "dgcPercepcion_iibb"
        Me.dgcPercepcion_iibb.ReadOnly = True
        Me.dgcPercepcion_iibb.Width = 120
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "MONTO_PERCEPCION_MUNICIPAL"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "#,###,##0.00"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle26
        Me.Column3.HeaderText = "PERCEPCION MUNICIPAL"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 120
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "MONTO_IMPUESTOS_INTERNOS"
        Me.Column4.HeaderText = "IMPUESTOS INTERNOS"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 120
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "MONTO_PERCEPCION_IVA_NO_CATEGORIZADO"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "#,###,##0.00"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle27
        Me.Column6.HeaderText = "PERC. IVA NO CATEGORIZADO"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'dgc2_importe_total
        '
        Me.dgc2_importe_total.DataPropertyName = "MONTO_TOTAL"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "#,###,##0.00"
        Me.dgc2_importe_total.DefaultCellStyle = DataGridViewCellStyle28
        Me.dgc2_importe_total.HeaderText = "TOTAL"
        Me.dgc2_importe_total.Name = "dgc2_importe_total"
        Me.dgc2_importe_total.ReadOnly = True
        '
        'frmLI_Listados_movimientos_ventas_facturas_pantalla_por_persona
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.dg1)
        Me.KeyPreview = True
        Me.Name = "frmLI_Listados_movimientos_ventas_facturas_pantalla_por_persona"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Listado de comprobantes de venta"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents RegistrosToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TituloToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgc1Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Tipo_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Descripcion_tipo_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Numero_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_gravado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_exento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_no_gravado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_percepcion_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_percepcion_iibb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Importe_total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Relleno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRegistro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAnulado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_comprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Letra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_condicion_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCondicion_venta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_tipo_concepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2_importe_gravado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2_importe_exento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2_importe_no_gravado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2_importe_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPercepcion_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPercepcion_iibb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2_importe_total As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
