Partial Class frmLI_Herramientas_compras_importar_libre_iva_afip
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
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
        Me.MenuToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ImportarLibroIvaToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ImportarMisComprobantesToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EstablecerCódigoDeConceptoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstablecerCódigoDeJurisdicciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DescargarPadronToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.GrabarPersonasInexistentesEnPadronDesdeLaFacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.GrabarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProcesoToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PVToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcRenglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcX_ERROR = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CancelarToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.CancelarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MenuToolStrip1.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CancelarToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuToolStrip1
        '
        Me.MenuToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportarLibroIvaToolStripButton1, Me.ImportarMisComprobantesToolStripButton1, Me.ToolStripSeparator7, Me.ToolStripSeparator1, Me.ToolStripDropDownButton1, Me.ToolStripSeparator5, Me.GrabarToolStripButton1, Me.ToolStripSeparator4, Me.ComoToolStripButton1, Me.ToolStripSeparator3, Me.SalirToolStripButton})
        Me.MenuToolStrip1.Location = New System.Drawing.Point(0, 33)
        Me.MenuToolStrip1.Name = "MenuToolStrip1"
        Me.MenuToolStrip1.Size = New System.Drawing.Size(1150, 27)
        Me.MenuToolStrip1.TabIndex = 1
        Me.MenuToolStrip1.Text = "ToolStrip1"
        '
        'ImportarLibroIvaToolStripButton1
        '
        Me.ImportarLibroIvaToolStripButton1.Image = My.Resources.Resources.CP_09
        Me.ImportarLibroIvaToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportarLibroIvaToolStripButton1.Name = "ImportarLibroIvaToolStripButton1"
        Me.ImportarLibroIvaToolStripButton1.Size = New System.Drawing.Size(160, 24)
        Me.ImportarLibroIvaToolStripButton1.Text = "&Importar libro IVA (*.csv)"
        '
        'ImportarMisComprobantesToolStripButton1
        '
        Me.ImportarMisComprobantesToolStripButton1.Image = My.Resources.Resources.CP_09
        Me.ImportarMisComprobantesToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportarMisComprobantesToolStripButton1.Name = "ImportarMisComprobantesToolStripButton1"
        Me.ImportarMisComprobantesToolStripButton1.Size = New System.Drawing.Size(212, 24)
        Me.ImportarMisComprobantesToolStripButton1.Text = "&Importar Mis Comprobantes (.csv)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EstablecerCódigoDeConceptoToolStripMenuItem, Me.EstablecerCódigoDeJurisdicciónToolStripMenuItem, Me.ToolStripSeparator2, Me.DescargarPadronToolStripMenuItem1, Me.ToolStripSeparator6, Me.GrabarPersonasInexistentesEnPadronDesdeLaFacturaToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.pen_blue
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(92, 24)
        Me.ToolStripDropDownButton1.Text = "Actualizar"
        '
        'EstablecerCódigoDeConceptoToolStripMenuItem
        '
        Me.EstablecerCódigoDeConceptoToolStripMenuItem.Image = My.Resources.Resources.brush3
        Me.EstablecerCódigoDeConceptoToolStripMenuItem.Name = "EstablecerCódigoDeConceptoToolStripMenuItem"
        Me.EstablecerCódigoDeConceptoToolStripMenuItem.Size = New System.Drawing.Size(373, 22)
        Me.EstablecerCódigoDeConceptoToolStripMenuItem.Text = "Establecer código de concepto"
        '
        'EstablecerCódigoDeJurisdicciónToolStripMenuItem
        '
        Me.EstablecerCódigoDeJurisdicciónToolStripMenuItem.Image = My.Resources.Resources.brush3
        Me.EstablecerCódigoDeJurisdicciónToolStripMenuItem.Name = "EstablecerCódigoDeJurisdicciónToolStripMenuItem"
        Me.EstablecerCódigoDeJurisdicciónToolStripMenuItem.Size = New System.Drawing.Size(373, 22)
        Me.EstablecerCódigoDeJurisdicciónToolStripMenuItem.Text = "Establecer código de jurisdicción"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(370, 6)
        '
        'DescargarPadronToolStripMenuItem1
        '
        Me.DescargarPadronToolStripMenuItem1.Image = My.Resources.Resources.App13
        Me.DescargarPadronToolStripMenuItem1.Name = "DescargarPadronToolStripMenuItem1"
        Me.DescargarPadronToolStripMenuItem1.Size = New System.Drawing.Size(373, 22)
        Me.DescargarPadronToolStripMenuItem1.Text = "Descargar Personas desde padrón en líena WS Padron A5"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(370, 6)
        '
        'GrabarPersonasInexistentesEnPadronDesdeLaFacturaToolStripMenuItem
        '
        Me.GrabarPersonasInexistentesEnPadronDesdeLaFacturaToolStripMenuItem.Name = "GrabarPersonasInexistentesEnPadronDesdeLaFacturaToolStripMenuItem"
        Me.GrabarPersonasInexistentesEnPadronDesdeLaFacturaToolStripMenuItem.Size = New System.Drawing.Size(373, 22)
        Me.GrabarPersonasInexistentesEnPadronDesdeLaFacturaToolStripMenuItem.Text = "Grabar Personas inexistentes desde la planilla"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 27)
        '
        'GrabarToolStripButton1
        '
        Me.GrabarToolStripButton1.Image = My.Resources.Resources.disk_blue
        Me.GrabarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrabarToolStripButton1.Name = "GrabarToolStripButton1"
        Me.GrabarToolStripButton1.Size = New System.Drawing.Size(66, 24)
        Me.GrabarToolStripButton1.Text = "&Grabar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 27)
        '
        'ComoToolStripButton1
        '
        Me.ComoToolStripButton1.Image = My.Resources.Resources.help
        Me.ComoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ComoToolStripButton1.Name = "ComoToolStripButton1"
        Me.ComoToolStripButton1.Size = New System.Drawing.Size(103, 24)
        Me.ComoToolStripButton1.Text = "&Cómo trabaja"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 27)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(53, 24)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'StatusStrip2
        '
        Me.StatusStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.RegistrosToolStripStatusLabel3, Me.ProcesoToolStripStatusLabel2, Me.PVToolStripProgressBar1})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 594)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(1150, 29)
        Me.StatusStrip2.TabIndex = 3
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(56, 24)
        Me.ToolStripStatusLabel1.Text = "ESC Salir"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(66, 24)
        Me.ToolStripStatusLabel2.Text = "REGISTROS"
        '
        'RegistrosToolStripStatusLabel3
        '
        Me.RegistrosToolStripStatusLabel3.AutoSize = False
        Me.RegistrosToolStripStatusLabel3.BackColor = System.Drawing.Color.White
        Me.RegistrosToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.RegistrosToolStripStatusLabel3.Name = "RegistrosToolStripStatusLabel3"
        Me.RegistrosToolStripStatusLabel3.Size = New System.Drawing.Size(100, 24)
        Me.RegistrosToolStripStatusLabel3.Text = "0"
        Me.RegistrosToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProcesoToolStripStatusLabel2
        '
        Me.ProcesoToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ProcesoToolStripStatusLabel2.Name = "ProcesoToolStripStatusLabel2"
        Me.ProcesoToolStripStatusLabel2.Size = New System.Drawing.Size(124, 24)
        Me.ProcesoToolStripStatusLabel2.Text = "1 - Leyendo archivo..."
        Me.ProcesoToolStripStatusLabel2.Visible = False
        '
        'PVToolStripProgressBar1
        '
        Me.PVToolStripProgressBar1.Name = "PVToolStripProgressBar1"
        Me.PVToolStripProgressBar1.Size = New System.Drawing.Size(300, 23)
        Me.PVToolStripProgressBar1.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1150, 33)
        Me.Label1.TabIndex = 10077
        Me.Label1.Text = "IMPORTAR LIBRO IVA COMPRAS (.csv)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRenglon, Me.dgcX_ERROR, Me.Column2, Me.Column1, Me.Column3, Me.Column4, Me.Column5, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column18, Me.Column19, Me.Column20, Me.Column21, Me.Column22, Me.Column17, Me.Column23, Me.Column24, Me.Column28, Me.Column26, Me.Column6, Me.Column27, Me.Column15, Me.Column14, Me.Column25, Me.Column16})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle2
        Me.dg.Location = New System.Drawing.Point(0, 58)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(1150, 538)
        Me.dg.TabIndex = 10079
        '
        'dgcRenglon
        '
        Me.dgcRenglon.DataPropertyName = "RENGLON"
        Me.dgcRenglon.HeaderText = "RENGLON"
        Me.dgcRenglon.Name = "dgcRenglon"
        Me.dgcRenglon.ReadOnly = True
        '
        'dgcX_ERROR
        '
        Me.dgcX_ERROR.DataPropertyName = "X_ERRORR"
        Me.dgcX_ERROR.HeaderText = "ERROR"
        Me.dgcX_ERROR.Name = "dgcX_ERROR"
        Me.dgcX_ERROR.ReadOnly = True
        Me.dgcX_ERROR.Width = 50
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "FECHA"
        Me.Column2.HeaderText = "FECHA"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "FECHA_CONTABLE"
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column1.HeaderText = "F. CONTABLE"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "TIPO_COMPROBANTE"
        Me.Column3.HeaderText = "TIPO DE COMPROBANTE"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 150
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "PUNTO_VENTA"
        Me.Column4.HeaderText = "PUNTO DE VENTA"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 130
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "NUMERO"
        Me.Column5.HeaderText = "NUMERO"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.DataPropertyName = "TIPO_DOCUMENTO"
        Me.Column8.HeaderText = "TIPO DOCUMENTO"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.Column9.HeaderText = "NUMERO DOCUMENTO"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "NOMBRE"
        Me.Column10.HeaderText = "NOMBRE"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'Column11
        '
        Me.Column11.DataPropertyName = "TIPO_CAMBIO"
        Me.Column11.HeaderText = "TIPO CAMBIO"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.DataPropertyName = "MONEDA"
        Me.Column12.HeaderText = "MONEDA"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'Column13
        '
        Me.Column13.DataPropertyName = "IMPORTE_GRAVADO"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column13.HeaderText = "GRAVADO"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 130
        '
        'Column18
        '
        Me.Column18.DataPropertyName = "IMPORTE_NO_GRAVADO"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column18.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column18.HeaderText = "NO GRAVADO"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Width = 130
        '
        'Column19
        '
        Me.Column19.DataPropertyName = "IMPORTE_EXENTO"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column19.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column19.HeaderText = "EXENTO"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Width = 130
        '
        'Column20
        '
        Me.Column20.DataPropertyName = "IMPORTE_IVA"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column20.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column20.HeaderText = "IVA"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        '
        'Column21
        '
        Me.Column21.DataPropertyName = "IMPORTE_PERCEPCION_IVA"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "0.00"
        Me.Column21.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column21.HeaderText = "PERCEPCION IVA"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        Me.Column21.Width = 130
        '
        'Column22
        '
        Me.Column22.DataPropertyName = "IMPORTE_PERCEPCION_IIBB"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "0.00"
        Me.Column22.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column22.HeaderText = "PERCEPCION IIBB"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.Width = 130
        '
        'Column17
        '
        Me.Column17.DataPropertyName = "IMPORTE_PERCEPCION_PERCEPCION_NACIONAL"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "0.00"
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column17.HeaderText = "PERCEPCION_NACIONAL"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Width = 130
        '
        'Column23
        '
        Me.Column23.DataPropertyName = "IMPORTE_PERCEPCION_MUNICIPAL"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "0.00"
        Me.Column23.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column23.HeaderText = "IMPUESTO MUNICIPAL"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Width = 130
        '
        'Column24
        '
        Me.Column24.DataPropertyName = "IMPORTE_IMPUESTOS_INTERNOS"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "0.00"
        Me.Column24.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column24.HeaderText = "IMPORTE_IMPUESTOS_INTERNOS"
        Me.Column24.Name = "Column24"
        Me.Column24.ReadOnly = True
        Me.Column24.Width = 200
        '
        'Column28
        '
        Me.Column28.DataPropertyName = "IMPORTE_OTROS_TRIBUTOS"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "0.00"
        Me.Column28.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column28.HeaderText = "IMPORTE_OTROS_TRIBUTOS"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.Width = 200
        '
        'Column26
        '
        Me.Column26.DataPropertyName = "IMPORTE_TOTAL"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "0.00"
        Me.Column26.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column26.HeaderText = "TOTAL"
        Me.Column26.Name = "Column26"
        Me.Column26.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "X_CONTROL"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "0.00"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column6.HeaderText = "CONTROL"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Column27
        '
        Me.Column27.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column27.DataPropertyName = "X_OBSERVACIONES"
        Me.Column27.HeaderText = "OBSERVACIONES"
        Me.Column27.Name = "Column27"
        Me.Column27.ReadOnly = True
        Me.Column27.Width = 123
        '
        'Column15
        '
        Me.Column15.DataPropertyName = "X_EXISTE_PERSONA"
        Me.Column15.HeaderText = "X PERSONA"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column14
        '
        Me.Column14.DataPropertyName = "X_CODIGO_CONCEPTO"
        Me.Column14.HeaderText = "X CODIGO"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        '
        'Column25
        '
        Me.Column25.DataPropertyName = "X_IMPORTE_OTROS_TRIBUTOS"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "0.00"
        Me.Column25.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column25.HeaderText = "X OTROS TRIBUTOS"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        Me.Column25.Width = 130
        '
        'Column16
        '
        Me.Column16.DataPropertyName = "X_CODIGO_JURISDICCION"
        Me.Column16.HeaderText = "X CODIGO JURISDICCION"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 150
        '
        'CancelarToolStrip2
        '
        Me.CancelarToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CancelarToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelarToolStripButton})
        Me.CancelarToolStrip2.Location = New System.Drawing.Point(0, 58)
        Me.CancelarToolStrip2.Name = "CancelarToolStrip2"
        Me.CancelarToolStrip2.Size = New System.Drawing.Size(1150, 25)
        Me.CancelarToolStrip2.TabIndex = 10080
        Me.CancelarToolStrip2.Text = "ToolStrip2"
        Me.CancelarToolStrip2.Visible = False
        '
        'CancelarToolStripButton
        '
        Me.CancelarToolStripButton.Image = My.Resources.Resources.stopp
        Me.CancelarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CancelarToolStripButton.Name = "CancelarToolStripButton"
        Me.CancelarToolStripButton.Size = New System.Drawing.Size(55, 22)
        Me.CancelarToolStripButton.Text = "&Stop"
        '
        'frmLI_Herramientas_compras_importar_libre_iva_afip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1150, 623)
        Me.Controls.Add(Me.CancelarToolStrip2)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.MenuToolStrip1)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmLI_Herramientas_compras_importar_libre_iva_afip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importar libro IVA Compras Arca (.csv)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuToolStrip1.ResumeLayout(False)
        Me.MenuToolStrip1.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CancelarToolStrip2.ResumeLayout(False)
        Me.CancelarToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
