Partial Class frmListados_movimientos_mensual_listado_conceptos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListados_movimientos_mensual_listado_conceptos))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.cmdBuscarConcepto = New System.Windows.Forms.Button()
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.txtTotal_monto = New System.Windows.Forms.Label()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.tc = New System.Windows.Forms.TabControl()
        Me.TabPage = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPagePlanilla = New System.Windows.Forms.TabPage()
        Me.lvPlanillas = New System.Windows.Forms.ListView()
        Me.lvc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcLiquidacion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCodigo_area = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDescripcion_area = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCodigo_particion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDescripcion_particion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcPlanilla = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPageArea = New System.Windows.Forms.TabPage()
        Me.lvAreas = New System.Windows.Forms.ListView()
        Me.lvcAreas = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAreas_codigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAreas_descripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPageCategoria = New System.Windows.Forms.TabPage()
        Me.lvCategorias = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPageSituacion = New System.Windows.Forms.TabPage()
        Me.lvSituacion = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPageLiquidacion = New System.Windows.Forms.TabPage()
        Me.lvLiquidacion = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.PantallaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImpresoraToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExcelToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MailToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeleccionarTodoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeseleccionarTodoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tc.SuspendLayout()
        Me.TabPage.SuspendLayout()
        Me.TabPagePlanilla.SuspendLayout()
        Me.TabPageArea.SuspendLayout()
        Me.TabPageCategoria.SuspendLayout()
        Me.TabPageSituacion.SuspendLayout()
        Me.TabPageLiquidacion.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(15, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "PERIODO"
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(83, 41)
        Me.txtPeriodo.Mask = "00/0000"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(62, 20)
        Me.txtPeriodo.TabIndex = 0
        '
        'cmdBuscarConcepto
        '
        Me.cmdBuscarConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarConcepto.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarConcepto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarConcepto.FlatAppearance.BorderSize = 0
        Me.cmdBuscarConcepto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarConcepto.ImageKey = "CP 09.ico"
        Me.cmdBuscarConcepto.Location = New System.Drawing.Point(337, 42)
        Me.cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        Me.cmdBuscarConcepto.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarConcepto.TabIndex = 13
        Me.cmdBuscarConcepto.TabStop = False
        Me.cmdBuscarConcepto.UseVisualStyleBackColor = False
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripcion.BackColor = System.Drawing.SystemColors.Control
        Me.txtDescripcion.Location = New System.Drawing.Point(368, 41)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(399, 20)
        Me.txtDescripcion.TabIndex = 6
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(261, 41)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "arrow_right_blue.ico")
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(800, 500)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(100, 27)
        Me.cmdSalir.TabIndex = 5
        Me.cmdSalir.Text = "&Salir                "
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'txtTotal_monto
        '
        Me.txtTotal_monto.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_monto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_monto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_monto.ForeColor = System.Drawing.Color.White
        Me.txtTotal_monto.Location = New System.Drawing.Point(883, 526)
        Me.txtTotal_monto.Name = "txtTotal_monto"
        Me.txtTotal_monto.Size = New System.Drawing.Size(90, 24)
        Me.txtTotal_monto.TabIndex = 61
        Me.txtTotal_monto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tc
        '
        Me.tc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tc.Controls.Add(Me.TabPage)
        Me.tc.Controls.Add(Me.TabPagePlanilla)
        Me.tc.Controls.Add(Me.TabPageArea)
        Me.tc.Controls.Add(Me.TabPageCategoria)
        Me.tc.Controls.Add(Me.TabPageSituacion)
        Me.tc.Controls.Add(Me.TabPageLiquidacion)
        Me.tc.Location = New System.Drawing.Point(12, 73)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(762, 362)
        Me.tc.TabIndex = 116
        '
        'TabPage
        '
        Me.TabPage.Controls.Add(Me.Label1)
        Me.TabPage.Location = New System.Drawing.Point(4, 22)
        Me.TabPage.Name = "TabPage"
        Me.TabPage.Size = New System.Drawing.Size(754, 336)
        Me.TabPage.TabIndex = 4
        Me.TabPage.Text = "No agrupado"
        Me.TabPage.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(16, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Lista el padrón incluído en la liquidación sin agruparlos"
        '
        'TabPagePlanilla
        '
        Me.TabPagePlanilla.Controls.Add(Me.lvPlanillas)
        Me.TabPagePlanilla.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePlanilla.Name = "TabPagePlanilla"
        Me.TabPagePlanilla.Size = New System.Drawing.Size(754, 336)
        Me.TabPagePlanilla.TabIndex = 6
        Me.TabPagePlanilla.Text = "Agrupado por planilla"
        Me.TabPagePlanilla.UseVisualStyleBackColor = True
        '
        'lvPlanillas
        '
        Me.lvPlanillas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvPlanillas.CheckBoxes = True
        Me.lvPlanillas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvc, Me.lvcLiquidacion, Me.lvcCodigo_area, Me.lvcDescripcion_area, Me.lvcCodigo_particion, Me.lvcDescripcion_particion, Me.lvcPlanilla})
        Me.lvPlanillas.FullRowSelect = True
        Me.lvPlanillas.GridLines = True
        Me.lvPlanillas.HideSelection = False
        Me.lvPlanillas.Location = New System.Drawing.Point(6, 3)
        Me.lvPlanillas.Name = "lvPlanillas"
        Me.lvPlanillas.Size = New System.Drawing.Size(745, 330)
        Me.lvPlanillas.TabIndex = 89
        Me.lvPlanillas.UseCompatibleStateImageBehavior = False
        Me.lvPlanillas.View = System.Windows.Forms.View.Details
        '
        'lvc
        '
        Me.lvc.Text = ""
        Me.lvc.Width = 30
        '
        'lvcLiquidacion
        '
        Me.lvcLiquidacion.Text = "Nº LIQ."
        Me.lvcLiquidacion.Width = 80
        '
        'lvcCodigo_area
        '
        Me.lvcCodigo_area.Width = 0
        '
        'lvcDescripcion_area
        '
        Me.lvcDescripcion_area.Text = "AREA"
        Me.lvcDescripcion_area.Width = 200
        '
        'lvcCodigo_particion
        '
        Me.lvcCodigo_particion.Text = "PARTICION"
        Me.lvcCodigo_particion.Width = 0
        '
        'lvcDescripcion_particion
        '
        Me.lvcDescripcion_particion.Text = "PARTICION"
        Me.lvcDescripcion_particion.Width = 200
        '
        'lvcPlanilla
        '
        Me.lvcPlanilla.Text = "Nº DE PLANILLA"
        Me.lvcPlanilla.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcPlanilla.Width = 100
        '
        'TabPageArea
        '
        Me.TabPageArea.Controls.Add(Me.lvAreas)
        Me.TabPageArea.Location = New System.Drawing.Point(4, 22)
        Me.TabPageArea.Name = "TabPageArea"
        Me.TabPageArea.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageArea.Size = New System.Drawing.Size(754, 336)
        Me.TabPageArea.TabIndex = 1
        Me.TabPageArea.Text = "Agrupado por área"
        Me.TabPageArea.UseVisualStyleBackColor = True
        '
        'lvAreas
        '
        Me.lvAreas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvAreas.CheckBoxes = True
        Me.lvAreas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcAreas, Me.lvcAreas_codigo, Me.lvcAreas_descripcion})
        Me.lvAreas.FullRowSelect = True
        Me.lvAreas.GridLines = True
        Me.lvAreas.HideSelection = False
        Me.lvAreas.Location = New System.Drawing.Point(9, 6)
        Me.lvAreas.Name = "lvAreas"
        Me.lvAreas.Size = New System.Drawing.Size(736, 324)
        Me.lvAreas.TabIndex = 89
        Me.lvAreas.UseCompatibleStateImageBehavior = False
        Me.lvAreas.View = System.Windows.Forms.View.Details
        '
        'lvcAreas
        '
        Me.lvcAreas.Text = ""
        Me.lvcAreas.Width = 30
        '
        'lvcAreas_codigo
        '
        Me.lvcAreas_codigo.Text = "CODIGO"
        Me.lvcAreas_codigo.Width = 100
        '
        'lvcAreas_descripcion
        '
        Me.lvcAreas_descripcion.Text = "DESCRIPCION"
        Me.lvcAreas_descripcion.Width = 300
        '
        'TabPageCategoria
        '
        Me.TabPageCategoria.Controls.Add(Me.lvCategorias)
        Me.TabPageCategoria.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCategoria.Name = "TabPageCategoria"
        Me.TabPageCategoria.Size = New System.Drawing.Size(754, 336)
        Me.TabPageCategoria.TabIndex = 2
        Me.TabPageCategoria.Text = "Agrupado por categoria"
        Me.TabPageCategoria.UseVisualStyleBackColor = True
        '
        'lvCategorias
        '
        Me.lvCategorias.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvCategorias.CheckBoxes = True
        Me.lvCategorias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvCategorias.FullRowSelect = True
        Me.lvCategorias.GridLines = True
        Me.lvCategorias.HideSelection = False
        Me.lvCategorias.Location = New System.Drawing.Point(9, 6)
        Me.lvCategorias.Name = "lvCategorias"
        Me.lvCategorias.Size = New System.Drawing.Size(736, 324)
        Me.lvCategorias.TabIndex = 90
        Me.lvCategorias.UseCompatibleStateImageBehavior = False
        Me.lvCategorias.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 30
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "CODIGO"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "DESCRIPCION"
        Me.ColumnHeader3.Width = 300
        '
        'TabPageSituacion
        '
        Me.TabPageSituacion.Controls.Add(Me.lvSituacion)
        Me.TabPageSituacion.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSituacion.Name = "TabPageSituacion"
        Me.TabPageSituacion.Size = New System.Drawing.Size(754, 336)
        Me.TabPageSituacion.TabIndex = 3
        Me.TabPageSituacion.Text = "Agrupado por situación de revista"
        Me.TabPageSituacion.UseVisualStyleBackColor = True
        '
        'lvSituacion
        '
        Me.lvSituacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvSituacion.CheckBoxes = True
        Me.lvSituacion.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvSituacion.FullRowSelect = True
        Me.lvSituacion.GridLines = True
        Me.lvSituacion.HideSelection = False
        Me.lvSituacion.Location = New System.Drawing.Point(9, 6)
        Me.lvSituacion.Name = "lvSituacion"
        Me.lvSituacion.Size = New System.Drawing.Size(736, 324)
        Me.lvSituacion.TabIndex = 90
        Me.lvSituacion.UseCompatibleStateImageBehavior = False
        Me.lvSituacion.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = ""
        Me.ColumnHeader4.Width = 30
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "CODIGO"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "DESCRIPCION"
        Me.ColumnHeader6.Width = 300
        '
        'TabPageLiquidacion
        '
        Me.TabPageLiquidacion.Controls.Add(Me.lvLiquidacion)
        Me.TabPageLiquidacion.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLiquidacion.Name = "TabPageLiquidacion"
        Me.TabPageLiquidacion.Size = New System.Drawing.Size(754, 336)
        Me.TabPageLiquidacion.TabIndex = 5
        Me.TabPageLiquidacion.Text = "Agrupado por liquidación"
        Me.TabPageLiquidacion.UseVisualStyleBackColor = True
        '
        'lvLiquidacion
        '
        Me.lvLiquidacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvLiquidacion.CheckBoxes = True
        Me.lvLiquidacion.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.lvLiquidacion.FullRowSelect = True
        Me.lvLiquidacion.GridLines = True
        Me.lvLiquidacion.HideSelection = False
        Me.lvLiquidacion.Location = New System.Drawing.Point(9, 6)
        Me.lvLiquidacion.Name = "lvLiquidacion"
        Me.lvLiquidacion.Size = New System.Drawing.Size(736, 324)
        Me.lvLiquidacion.TabIndex = 90
        Me.lvLiquidacion.UseCompatibleStateImageBehavior = False
        Me.lvLiquidacion.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = ""
        Me.ColumnHeader7.Width = 30
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Nº LIQUIDACION"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "DESCRIPCION"
        Me.ColumnHeader9.Width = 300
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "GRUPO"
        Me.ColumnHeader10.Width = 200
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 440)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 117
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel1.Text = "ESC->Salir"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PantallaToolStripButton, Me.ToolStripSeparator10, Me.ImpresoraToolStripButton, Me.ToolStripSeparator1, Me.ExcelToolStripButton, Me.ToolStripSeparator2, Me.MailToolStripButton1, Me.ToolStripSeparator5, Me.SeleccionarTodoToolStripButton, Me.ToolStripSeparator4, Me.DeseleccionarTodoToolStripButton, Me.ToolStripSeparator3, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip1.TabIndex = 118
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'PantallaToolStripButton
        '
        Me.PantallaToolStripButton.Image = CType(resources.GetObject("PantallaToolStripButton.Image"), System.Drawing.Image)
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
        Me.ExcelToolStripButton.Size = New System.Drawing.Size(107, 22)
        Me.ExcelToolStripButton.Text = "Microsoft Excel"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'MailToolStripButton1
        '
        Me.MailToolStripButton1.Image = My.Resources.Resources.mail2
        Me.MailToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MailToolStripButton1.Name = "MailToolStripButton1"
        Me.MailToolStripButton1.Size = New System.Drawing.Size(50, 22)
        Me.MailToolStripButton1.Text = "Mail"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'SeleccionarTodoToolStripButton
        '
        Me.SeleccionarTodoToolStripButton.Image = My.Resources.Resources.check
        Me.SeleccionarTodoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SeleccionarTodoToolStripButton.Name = "SeleccionarTodoToolStripButton"
        Me.SeleccionarTodoToolStripButton.Size = New System.Drawing.Size(115, 22)
        Me.SeleccionarTodoToolStripButton.Text = "Seleccionar todo"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'DeseleccionarTodoToolStripButton
        '
        Me.DeseleccionarTodoToolStripButton.Image = My.Resources.Resources.selection
        Me.DeseleccionarTodoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeseleccionarTodoToolStripButton.Name = "DeseleccionarTodoToolStripButton"
        Me.DeseleccionarTodoToolStripButton.Size = New System.Drawing.Size(128, 22)
        Me.DeseleccionarTodoToolStripButton.Text = "Deseleccionar todo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(199, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "CODIGO"
        '
        'frmListados_movimientos_mensual_listado_conceptos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(784, 462)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdBuscarConcepto)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.txtTotal_monto)
        Me.Controls.Add(Me.cmdSalir)
        Me.Name = "frmListados_movimientos_mensual_listado_conceptos"
        Me.Text = "Listado por concepto mensual"
        Me.tc.ResumeLayout(False)
        Me.TabPage.ResumeLayout(False)
        Me.TabPage.PerformLayout()
        Me.TabPagePlanilla.ResumeLayout(False)
        Me.TabPageArea.ResumeLayout(False)
        Me.TabPageCategoria.ResumeLayout(False)
        Me.TabPageSituacion.ResumeLayout(False)
        Me.TabPageLiquidacion.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents txtTotal_monto As System.Windows.Forms.Label
End Class
