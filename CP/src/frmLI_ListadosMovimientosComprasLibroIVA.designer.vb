<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_ListadosMovimientosComprasLibroIVA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLI_ListadosMovimientosComprasLibroIVA))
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.PantallaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImpresoraToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExcelToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_comprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCUIT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_condicion_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_exento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_no_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_percepcion_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImpote_total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ESCToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProcesandoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtMonto_monotributo = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtMonto_pago_a_cuenta_iva = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMonto_no_gravado = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMonto_percepcion_iva = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtMonto_percepcion_iibb = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtMonto_total = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtMonto_exento = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMonto_gravado = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMonto_percepcion_municipal = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtMonto_percepcion_nacional = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtMonto_impuestos_internos = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtMonto_iva_computable = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtMonto_iva_no_computable = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtMonto_otros_tributos = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1114, 33)
        Me.Label1.TabIndex = 10075
        Me.Label1.Text = "LIBRO IVA/SUBDIARIO COMPRAS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(75, 94)
        Me.txtPeriodo.Mask = "00/0000"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(54, 20)
        Me.txtPeriodo.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(8, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "PERIODO"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PantallaToolStripButton, Me.ToolStripSeparator10, Me.ImpresoraToolStripButton, Me.ToolStripSeparator1, Me.ExcelToolStripButton, Me.ToolStripSeparator3, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 31)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1115, 25)
        Me.ToolStrip1.TabIndex = 10077
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'PantallaToolStripButton
        '
        Me.PantallaToolStripButton.BackColor = System.Drawing.SystemColors.Control
        Me.PantallaToolStripButton.Image = My.Resources.Resources.RefreshArrow_Blue
        Me.PantallaToolStripButton.ImageTransparentColor = System.Drawing.Color.Linen
        Me.PantallaToolStripButton.Name = "PantallaToolStripButton"
        Me.PantallaToolStripButton.Size = New System.Drawing.Size(69, 22)
        Me.PantallaToolStripButton.Text = "&Pantalla"
        Me.PantallaToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ImpresoraToolStripButton
        '
        Me.ImpresoraToolStripButton.Image = CType(resources.GetObject("ImpresoraToolStripButton.Image"), System.Drawing.Image)
        Me.ImpresoraToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImpresoraToolStripButton.Name = "ImpresoraToolStripButton"
        Me.ImpresoraToolStripButton.Size = New System.Drawing.Size(80, 22)
        Me.ImpresoraToolStripButton.Text = "&Impresora"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ExcelToolStripButton
        '
        Me.ExcelToolStripButton.Image = CType(resources.GetObject("ExcelToolStripButton.Image"), System.Drawing.Image)
        Me.ExcelToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExcelToolStripButton.Name = "ExcelToolStripButton"
        Me.ExcelToolStripButton.Size = New System.Drawing.Size(108, 22)
        Me.ExcelToolStripButton.Text = "Microsoft Excel"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SalirToolStripButton.Image = CType(resources.GetObject("SalirToolStripButton.Image"), System.Drawing.Image)
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(33, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRegistro, Me.Column8, Me.dgcFecha, Me.dgcTipo_comprobante, Me.dgcNumero1, Me.dgcNumero2, Me.dgcNombre, Me.Column1, Me.dgcCUIT, Me.dgcTipo_condicion_iva, Me.dgcImporte_gravado, Me.dgcImporte_exento, Me.dgcImporte_no_gravado, Me.dgcImporte_iva, Me.Column9, Me.dgcImporte_percepcion_iva, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column2, Me.Column3, Me.Column10, Me.dgcImpote_total})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle2
        Me.dg.Location = New System.Drawing.Point(0, 122)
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
        Me.dg.Size = New System.Drawing.Size(1118, 295)
        Me.dg.TabIndex = 1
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
        'Column8
        '
        Me.Column8.DataPropertyName = "ANULADO"
        Me.Column8.Frozen = True
        Me.Column8.HeaderText = "ANULADO"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'dgcFecha
        '
        Me.dgcFecha.DataPropertyName = "FECHA"
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.dgcFecha.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcFecha.Frozen = True
        Me.dgcFecha.HeaderText = "FECHA"
        Me.dgcFecha.Name = "dgcFecha"
        Me.dgcFecha.ReadOnly = True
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
        'dgcNumero1
        '
        Me.dgcNumero1.DataPropertyName = "NUMERO1"
        DataGridViewCellStyle5.Format = "00000"
        Me.dgcNumero1.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcNumero1.Frozen = True
        Me.dgcNumero1.HeaderText = "PUNTO DE VENTA"
        Me.dgcNumero1.Name = "dgcNumero1"
        Me.dgcNumero1.ReadOnly = True
        Me.dgcNumero1.Width = 110
        '
        'dgcNumero2
        '
        Me.dgcNumero2.DataPropertyName = "NUMERO2"
        DataGridViewCellStyle6.Format = "00000000"
        Me.dgcNumero2.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcNumero2.Frozen = True
        Me.dgcNumero2.HeaderText = "NUMERO"
        Me.dgcNumero2.Name = "dgcNumero2"
        Me.dgcNumero2.ReadOnly = True
        Me.dgcNumero2.Width = 80
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.Frozen = True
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
        Me.Column1.Width = 150
        '
        'dgcCUIT
        '
        Me.dgcCUIT.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgcCUIT.FillWeight = 130.0!
        Me.dgcCUIT.HeaderText = "Nº DE DOCUMENTO"
        Me.dgcCUIT.Name = "dgcCUIT"
        Me.dgcCUIT.ReadOnly = True
        Me.dgcCUIT.Width = 160
        '
        'dgcTipo_condicion_iva
        '
        Me.dgcTipo_condicion_iva.DataPropertyName = "DESCRIPCION_TIPO_CONDICION_IVA"
        Me.dgcTipo_condicion_iva.HeaderText = "CONDICION IVA"
        Me.dgcTipo_condicion_iva.Name = "dgcTipo_condicion_iva"
        Me.dgcTipo_condicion_iva.ReadOnly = True
        Me.dgcTipo_condicion_iva.Width = 200
        '
        'dgcImporte_gravado
        '
        Me.dgcImporte_gravado.DataPropertyName = "MONTO_GRAVADO"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "###,###,##0.00"
        Me.dgcImporte_gravado.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcImporte_gravado.HeaderText = "GRAVADO"
        Me.dgcImporte_gravado.Name = "dgcImporte_gravado"
        Me.dgcImporte_gravado.ReadOnly = True
        '
        'dgcImporte_exento
        '
        Me.dgcImporte_exento.DataPropertyName = "MONTO_EXENTO"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "###,###,##0.00"
        Me.dgcImporte_exento.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcImporte_exento.HeaderText = "EXENTO"
        Me.dgcImporte_exento.Name = "dgcImporte_exento"
        Me.dgcImporte_exento.ReadOnly = True
        '
        'dgcImporte_no_gravado
        '
        Me.dgcImporte_no_gravado.DataPropertyName = "MONTO_NO_GRAVADO"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "###,###,##0.00"
        Me.dgcImporte_no_gravado.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcImporte_no_gravado.HeaderText = "NO GRAVADO"
        Me.dgcImporte_no_gravado.Name = "dgcImporte_no_gravado"
        Me.dgcImporte_no_gravado.ReadOnly = True
        '
        'dgcImporte_iva
        '
        Me.dgcImporte_iva.DataPropertyName = "MONTO_IVA_COMPUTABLE"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "###,###,##0.00"
        Me.dgcImporte_iva.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcImporte_iva.HeaderText = "IVA COMPUTABLE"
        Me.dgcImporte_iva.Name = "dgcImporte_iva"
        Me.dgcImporte_iva.ReadOnly = True
        Me.dgcImporte_iva.Width = 120
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "MONTO_IVA_NO_COMPUTABLE"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "###,###,##0.00"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column9.HeaderText = "IVA NO COMPUTABLE"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Width = 120
        '
        'dgcImporte_percepcion_iva
        '
        Me.dgcImporte_percepcion_iva.DataPropertyName = "MONTO_PERCEPCION_IVA"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "###,###,##0.00"
        Me.dgcImporte_percepcion_iva.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcImporte_percepcion_iva.HeaderText = "PERCEPCION IVA"
        Me.dgcImporte_percepcion_iva.Name = "dgcImporte_percepcion_iva"
        Me.dgcImporte_percepcion_iva.ReadOnly = True
        Me.dgcImporte_percepcion_iva.Width = 130
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "MONTO_PERCEPCION_IIBB"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "###,###,##0.00"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column4.HeaderText = "PERCEPCION IIBB"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 130
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "MONTO_PERCEPCION_MUNICIPAL"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "###,###,##0.00"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column5.HeaderText = "PERCEPCION MUNICIPAL"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 150
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "MONTO_PERCEPCION_NACIONAL"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "###,###,##0.00"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column6.HeaderText = "PERCEPCION NACIONAL"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 150
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "MONTO_IMPUESTOS_INTERNOS"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "###,###,##0.00"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column7.HeaderText = "IMPUESTOS INTERNOS"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 150
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "MONTO_PAGO_A_CUENTA_IVA"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "#,###,##0.00"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column2.HeaderText = "PAGO A CUENTA IVA"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 150
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "MONTO_MONOTRIBUTO"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "#,###,##0.00"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column3.HeaderText = "MONOTRIBUTO"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "MONTO_OTROS_TRIBUTOS"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "#,###,##0.00"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column10.HeaderText = "OTROS TRIBUTOS"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'dgcImpote_total
        '
        Me.dgcImpote_total.DataPropertyName = "MONTO_TOTAL"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "#,###,##0.00"
        Me.dgcImpote_total.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgcImpote_total.HeaderText = "TOTAL"
        Me.dgcImpote_total.Name = "dgcImpote_total"
        Me.dgcImpote_total.ReadOnly = True
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(0, 700)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(75, 23)
        Me.cmdSalir.TabIndex = 10094
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ESCToolStripStatusLabel, Me.RegistrosToolStripStatusLabel, Me.ProcesandoToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1114, 24)
        Me.StatusStrip1.TabIndex = 10120
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ESCToolStripStatusLabel
        '
        Me.ESCToolStripStatusLabel.AutoSize = False
        Me.ESCToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ESCToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ESCToolStripStatusLabel.Name = "ESCToolStripStatusLabel"
        Me.ESCToolStripStatusLabel.Size = New System.Drawing.Size(72, 19)
        Me.ESCToolStripStatusLabel.Text = "ESC -> Salir"
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.RegistrosToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(162, 19)
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS:                              "
        '
        'ProcesandoToolStripStatusLabel
        '
        Me.ProcesandoToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ProcesandoToolStripStatusLabel.Name = "ProcesandoToolStripStatusLabel"
        Me.ProcesandoToolStripStatusLabel.Size = New System.Drawing.Size(97, 19)
        Me.ProcesandoToolStripStatusLabel.Text = "                              "
        '
        'txtMonto_monotributo
        '
        Me.txtMonto_monotributo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_monotributo.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_monotributo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_monotributo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_monotributo.ForeColor = System.Drawing.Color.White
        Me.txtMonto_monotributo.Location = New System.Drawing.Point(4, 508)
        Me.txtMonto_monotributo.Name = "txtMonto_monotributo"
        Me.txtMonto_monotributo.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_monotributo.TabIndex = 10199
        Me.txtMonto_monotributo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(4, 480)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 54)
        Me.Label10.TabIndex = 10200
        Me.Label10.Text = "IMPORTE FA B/C"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonto_pago_a_cuenta_iva
        '
        Me.txtMonto_pago_a_cuenta_iva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_pago_a_cuenta_iva.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_pago_a_cuenta_iva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_pago_a_cuenta_iva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_pago_a_cuenta_iva.ForeColor = System.Drawing.Color.White
        Me.txtMonto_pago_a_cuenta_iva.Location = New System.Drawing.Point(94, 508)
        Me.txtMonto_pago_a_cuenta_iva.Name = "txtMonto_pago_a_cuenta_iva"
        Me.txtMonto_pago_a_cuenta_iva.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_pago_a_cuenta_iva.TabIndex = 10197
        Me.txtMonto_pago_a_cuenta_iva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(94, 480)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 54)
        Me.Label2.TabIndex = 10198
        Me.Label2.Text = "PAGO A CUENTA IVA"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonto_no_gravado
        '
        Me.txtMonto_no_gravado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_no_gravado.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_no_gravado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_no_gravado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_no_gravado.ForeColor = System.Drawing.Color.White
        Me.txtMonto_no_gravado.Location = New System.Drawing.Point(186, 448)
        Me.txtMonto_no_gravado.Name = "txtMonto_no_gravado"
        Me.txtMonto_no_gravado.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_no_gravado.TabIndex = 10195
        Me.txtMonto_no_gravado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(186, 420)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 54)
        Me.Label6.TabIndex = 10196
        Me.Label6.Text = "NO GRAVADOS"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonto_percepcion_iva
        '
        Me.txtMonto_percepcion_iva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_percepcion_iva.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_percepcion_iva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_percepcion_iva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_percepcion_iva.ForeColor = System.Drawing.Color.White
        Me.txtMonto_percepcion_iva.Location = New System.Drawing.Point(461, 448)
        Me.txtMonto_percepcion_iva.Name = "txtMonto_percepcion_iva"
        Me.txtMonto_percepcion_iva.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_percepcion_iva.TabIndex = 10193
        Me.txtMonto_percepcion_iva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(461, 420)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 54)
        Me.Label15.TabIndex = 10194
        Me.Label15.Text = "PERCEPCION IVA"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonto_percepcion_iibb
        '
        Me.txtMonto_percepcion_iibb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_percepcion_iibb.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_percepcion_iibb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_percepcion_iibb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_percepcion_iibb.ForeColor = System.Drawing.Color.White
        Me.txtMonto_percepcion_iibb.Location = New System.Drawing.Point(551, 448)
        Me.txtMonto_percepcion_iibb.Name = "txtMonto_percepcion_iibb"
        Me.txtMonto_percepcion_iibb.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_percepcion_iibb.TabIndex = 10191
        Me.txtMonto_percepcion_iibb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(551, 420)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 54)
        Me.Label13.TabIndex = 10192
        Me.Label13.Text = "PERCEPCION IIBB"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonto_total
        '
        Me.txtMonto_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_total.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_total.ForeColor = System.Drawing.Color.White
        Me.txtMonto_total.Location = New System.Drawing.Point(1013, 448)
        Me.txtMonto_total.Name = "txtMonto_total"
        Me.txtMonto_total.Size = New System.Drawing.Size(101, 26)
        Me.txtMonto_total.TabIndex = 10189
        Me.txtMonto_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(1013, 420)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 54)
        Me.Label11.TabIndex = 10190
        Me.Label11.Text = "TOTAL"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonto_exento
        '
        Me.txtMonto_exento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_exento.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_exento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_exento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_exento.ForeColor = System.Drawing.Color.White
        Me.txtMonto_exento.Location = New System.Drawing.Point(94, 448)
        Me.txtMonto_exento.Name = "txtMonto_exento"
        Me.txtMonto_exento.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_exento.TabIndex = 10183
        Me.txtMonto_exento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(94, 420)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 54)
        Me.Label3.TabIndex = 10184
        Me.Label3.Text = "EXENTO"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonto_gravado
        '
        Me.txtMonto_gravado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_gravado.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_gravado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_gravado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_gravado.ForeColor = System.Drawing.Color.White
        Me.txtMonto_gravado.Location = New System.Drawing.Point(4, 448)
        Me.txtMonto_gravado.Name = "txtMonto_gravado"
        Me.txtMonto_gravado.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_gravado.TabIndex = 10181
        Me.txtMonto_gravado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(4, 420)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 54)
        Me.Label5.TabIndex = 10182
        Me.Label5.Text = "GRAVADO"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.Location = New System.Drawing.Point(12, 82)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1086, 1)
        Me.Panel2.TabIndex = 10202
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 13)
        Me.Label8.TabIndex = 10201
        Me.Label8.Text = "Período contable"
        '
        'txtMonto_percepcion_municipal
        '
        Me.txtMonto_percepcion_municipal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_percepcion_municipal.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_percepcion_municipal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_percepcion_municipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_percepcion_municipal.ForeColor = System.Drawing.Color.White
        Me.txtMonto_percepcion_municipal.Location = New System.Drawing.Point(642, 448)
        Me.txtMonto_percepcion_municipal.Name = "txtMonto_percepcion_municipal"
        Me.txtMonto_percepcion_municipal.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_percepcion_municipal.TabIndex = 10203
        Me.txtMonto_percepcion_municipal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(642, 420)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(89, 54)
        Me.Label12.TabIndex = 10204
        Me.Label12.Text = "PERCEPCION MUNICIPAL"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonto_percepcion_nacional
        '
        Me.txtMonto_percepcion_nacional.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_percepcion_nacional.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_percepcion_nacional.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_percepcion_nacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_percepcion_nacional.ForeColor = System.Drawing.Color.White
        Me.txtMonto_percepcion_nacional.Location = New System.Drawing.Point(734, 448)
        Me.txtMonto_percepcion_nacional.Name = "txtMonto_percepcion_nacional"
        Me.txtMonto_percepcion_nacional.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_percepcion_nacional.TabIndex = 10205
        Me.txtMonto_percepcion_nacional.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(734, 420)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 54)
        Me.Label14.TabIndex = 10206
        Me.Label14.Text = "PERCEPCION NACIONAL"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonto_impuestos_internos
        '
        Me.txtMonto_impuestos_internos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_impuestos_internos.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_impuestos_internos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_impuestos_internos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_impuestos_internos.ForeColor = System.Drawing.Color.White
        Me.txtMonto_impuestos_internos.Location = New System.Drawing.Point(826, 448)
        Me.txtMonto_impuestos_internos.Name = "txtMonto_impuestos_internos"
        Me.txtMonto_impuestos_internos.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_impuestos_internos.TabIndex = 10207
        Me.txtMonto_impuestos_internos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(826, 420)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 54)
        Me.Label16.TabIndex = 10208
        Me.Label16.Text = "IMPUESTOS INTERNOS"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonto_iva_computable
        '
        Me.txtMonto_iva_computable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_iva_computable.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_iva_computable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_iva_computable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_iva_computable.ForeColor = System.Drawing.Color.White
        Me.txtMonto_iva_computable.Location = New System.Drawing.Point(279, 448)
        Me.txtMonto_iva_computable.Name = "txtMonto_iva_computable"
        Me.txtMonto_iva_computable.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_iva_computable.TabIndex = 10209
        Me.txtMonto_iva_computable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(279, 420)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(89, 54)
        Me.Label17.TabIndex = 10210
        Me.Label17.Text = "IVA COMPUTABLE"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonto_iva_no_computable
        '
        Me.txtMonto_iva_no_computable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_iva_no_computable.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_iva_no_computable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_iva_no_computable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_iva_no_computable.ForeColor = System.Drawing.Color.White
        Me.txtMonto_iva_no_computable.Location = New System.Drawing.Point(370, 448)
        Me.txtMonto_iva_no_computable.Name = "txtMonto_iva_no_computable"
        Me.txtMonto_iva_no_computable.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_iva_no_computable.TabIndex = 10211
        Me.txtMonto_iva_no_computable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(370, 420)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 54)
        Me.Label18.TabIndex = 10212
        Me.Label18.Text = "IVA NO COMPUTABLE"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonto_otros_tributos
        '
        Me.txtMonto_otros_tributos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_otros_tributos.BackColor = System.Drawing.Color.SteelBlue
        Me.txtMonto_otros_tributos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_otros_tributos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_otros_tributos.ForeColor = System.Drawing.Color.White
        Me.txtMonto_otros_tributos.Location = New System.Drawing.Point(918, 448)
        Me.txtMonto_otros_tributos.Name = "txtMonto_otros_tributos"
        Me.txtMonto_otros_tributos.Size = New System.Drawing.Size(89, 26)
        Me.txtMonto_otros_tributos.TabIndex = 10213
        Me.txtMonto_otros_tributos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(918, 420)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 54)
        Me.Label9.TabIndex = 10214
        Me.Label9.Text = "OTROS TRIBUTOS"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmLI_ListadosMovimientosComprasLibroIVA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(1114, 562)
        Me.Controls.Add(Me.txtMonto_otros_tributos)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtMonto_iva_no_computable)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtMonto_iva_computable)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtMonto_impuestos_internos)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtMonto_percepcion_nacional)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtMonto_percepcion_municipal)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtMonto_monotributo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtMonto_pago_a_cuenta_iva)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtMonto_no_gravado)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtMonto_percepcion_iva)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtMonto_percepcion_iibb)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtMonto_total)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtMonto_exento)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMonto_gravado)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dg)
        Me.Name = "frmLI_ListadosMovimientosComprasLibroIVA"
        Me.Text = "Libro/Subdiario IVA Compras"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PantallaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImpresoraToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExcelToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ESCToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProcesandoToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtMonto_monotributo As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_pago_a_cuenta_iva As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_no_gravado As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_percepcion_iva As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_percepcion_iibb As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_total As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_exento As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_gravado As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_percepcion_municipal As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_percepcion_nacional As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_impuestos_internos As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_iva_computable As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_iva_no_computable As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtMonto_otros_tributos As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dgcRegistro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_comprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCUIT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_condicion_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte_gravado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte_exento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte_no_gravado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte_percepcion_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImpote_total As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
