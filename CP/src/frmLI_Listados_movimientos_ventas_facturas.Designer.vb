Partial Class frmLI_Listados_movimientos_ventas_facturas
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLI_Listados_movimientos_ventas_facturas))
		Me.tc = New System.Windows.Forms.TabControl()
		Me.TabPageNoAgrupado = New System.Windows.Forms.TabPage()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.TabPagePorPersona = New System.Windows.Forms.TabPage()
		Me.lvPersonas = New System.Windows.Forms.ListView()
		Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.lvcNombre = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.lvcTipo_documento = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.lvcDescripcion_tipo_documento = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.lvcNumero_documento = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.TabPagePorPuntoVenta = New System.Windows.Forms.TabPage()
		Me.lvPuntosDeVenta = New System.Windows.Forms.ListView()
		Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.TabPagePorCondicionIVA = New System.Windows.Forms.TabPage()
		Me.lvCondicionIVA = New System.Windows.Forms.ListView()
		Me.lvcAreas = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.lvcCondicion_iva_tipo = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.lvcCondicion_iva_descripcion = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.TabPagePorCondicionVenta = New System.Windows.Forms.TabPage()
		Me.lvCondicionVenta = New System.Windows.Forms.ListView()
		Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.TabPagePorMes = New System.Windows.Forms.TabPage()
		Me.lvPorMes = New System.Windows.Forms.ListView()
		Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.TabPagePorProvincia = New System.Windows.Forms.TabPage()
		Me.lvPorProvincia = New System.Windows.Forms.ListView()
		Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
		Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
		Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
		Me.txtFecha_hasta = New System.Windows.Forms.MaskedTextBox()
		Me.txtFecha_desde = New System.Windows.Forms.MaskedTextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
		Me.TituloFiltroToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
		Me.ProcesandoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
		Me.PantallaToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.ImpresoraToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.ExcelToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.BuscarToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
		Me.FiltroHoyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FiltroEstaSemanaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FiltroEsteMesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FiltroEsteAñoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
		Me.BuscarParametrizadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.SeleccionarTodoToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.DeseleccionarTodoToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.TabPagePorJurisdiccion = New System.Windows.Forms.TabPage()
		Me.LvPorJurisdiccion = New System.Windows.Forms.ListView()
		Me.ColumnHeader12 = DirectCast(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader13 = DirectCast(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader14 = DirectCast(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
		Me.tc.SuspendLayout
		Me.TabPageNoAgrupado.SuspendLayout
		Me.TabPagePorPersona.SuspendLayout
		Me.TabPagePorPuntoVenta.SuspendLayout
		Me.TabPagePorCondicionIVA.SuspendLayout
		Me.TabPagePorCondicionVenta.SuspendLayout
		Me.TabPagePorMes.SuspendLayout
		Me.TabPagePorProvincia.SuspendLayout
		Me.ToolStrip1.SuspendLayout
		Me.StatusStrip1.SuspendLayout
		Me.TabPagePorJurisdiccion.SuspendLayout
		Me.SuspendLayout
		'
		'tc
		'
		Me.tc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)),System.Windows.Forms.AnchorStyles)
		Me.tc.Controls.Add(Me.TabPageNoAgrupado)
		Me.tc.Controls.Add(Me.TabPagePorPersona)
		Me.tc.Controls.Add(Me.TabPagePorPuntoVenta)
		Me.tc.Controls.Add(Me.TabPagePorCondicionIVA)
		Me.tc.Controls.Add(Me.TabPagePorCondicionVenta)
		Me.tc.Controls.Add(Me.TabPagePorMes)
		Me.tc.Controls.Add(Me.TabPagePorProvincia)
		Me.tc.Controls.Add(Me.TabPagePorJurisdiccion)
		Me.tc.Location = New System.Drawing.Point(8, 112)
		Me.tc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.tc.Name = "tc"
		Me.tc.SelectedIndex = 0
		Me.tc.Size = New System.Drawing.Size(1296, 510)
		Me.tc.TabIndex = 92
		'
		'TabPageNoAgrupado
		'
		Me.TabPageNoAgrupado.Controls.Add(Me.Label2)
		Me.TabPageNoAgrupado.Location = New System.Drawing.Point(4, 25)
		Me.TabPageNoAgrupado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TabPageNoAgrupado.Name = "TabPageNoAgrupado"
		Me.TabPageNoAgrupado.Size = New System.Drawing.Size(1288, 481)
		Me.TabPageNoAgrupado.TabIndex = 4
		Me.TabPageNoAgrupado.Text = "No Agrupado"
		Me.TabPageNoAgrupado.UseVisualStyleBackColor = true
		'
		'Label2
		'
		Me.Label2.AutoSize = true
		Me.Label2.ForeColor = System.Drawing.Color.Navy
		Me.Label2.Location = New System.Drawing.Point(23, 34)
		Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(593, 17)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "No hay agrupamiento. El listado se imprime por fecha y orden de aparición de comp"& _ 
    "robantes"
		'
		'TabPagePorPersona
		'
		Me.TabPagePorPersona.Controls.Add(Me.lvPersonas)
		Me.TabPagePorPersona.Location = New System.Drawing.Point(4, 25)
		Me.TabPagePorPersona.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TabPagePorPersona.Name = "TabPagePorPersona"
		Me.TabPagePorPersona.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TabPagePorPersona.Size = New System.Drawing.Size(1288, 481)
		Me.TabPagePorPersona.TabIndex = 6
		Me.TabPagePorPersona.Text = "Por persona"
		Me.TabPagePorPersona.UseVisualStyleBackColor = true
		'
		'lvPersonas
		'
		Me.lvPersonas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)),System.Windows.Forms.AnchorStyles)
		Me.lvPersonas.CheckBoxes = true
		Me.lvPersonas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.lvcNombre, Me.lvcTipo_documento, Me.lvcDescripcion_tipo_documento, Me.lvcNumero_documento})
		Me.lvPersonas.FullRowSelect = true
		Me.lvPersonas.GridLines = true
		Me.lvPersonas.HideSelection = false
		Me.lvPersonas.Location = New System.Drawing.Point(11, 5)
		Me.lvPersonas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.lvPersonas.Name = "lvPersonas"
		Me.lvPersonas.Size = New System.Drawing.Size(1264, 474)
		Me.lvPersonas.Sorting = System.Windows.Forms.SortOrder.Ascending
		Me.lvPersonas.TabIndex = 91
		Me.lvPersonas.UseCompatibleStateImageBehavior = false
		Me.lvPersonas.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader8
		'
		Me.ColumnHeader8.Text = ""
		Me.ColumnHeader8.Width = 20
		'
		'lvcNombre
		'
		Me.lvcNombre.Text = "NOMBRE"
		Me.lvcNombre.Width = 400
		'
		'lvcTipo_documento
		'
		Me.lvcTipo_documento.Width = 0
		'
		'lvcDescripcion_tipo_documento
		'
		Me.lvcDescripcion_tipo_documento.Text = "TIPO DOCUMENTO"
		Me.lvcDescripcion_tipo_documento.Width = 150
		'
		'lvcNumero_documento
		'
		Me.lvcNumero_documento.Text = "NUMERO DCUMENTO"
		Me.lvcNumero_documento.Width = 150
		'
		'TabPagePorPuntoVenta
		'
		Me.TabPagePorPuntoVenta.Controls.Add(Me.lvPuntosDeVenta)
		Me.TabPagePorPuntoVenta.Location = New System.Drawing.Point(4, 25)
		Me.TabPagePorPuntoVenta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TabPagePorPuntoVenta.Name = "TabPagePorPuntoVenta"
		Me.TabPagePorPuntoVenta.Size = New System.Drawing.Size(1288, 481)
		Me.TabPagePorPuntoVenta.TabIndex = 5
		Me.TabPagePorPuntoVenta.Text = "Por punto de venta"
		Me.TabPagePorPuntoVenta.UseVisualStyleBackColor = true
		'
		'lvPuntosDeVenta
		'
		Me.lvPuntosDeVenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)),System.Windows.Forms.AnchorStyles)
		Me.lvPuntosDeVenta.CheckBoxes = true
		Me.lvPuntosDeVenta.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader11})
		Me.lvPuntosDeVenta.FullRowSelect = true
		Me.lvPuntosDeVenta.GridLines = true
		Me.lvPuntosDeVenta.HideSelection = false
		Me.lvPuntosDeVenta.Location = New System.Drawing.Point(11, 7)
		Me.lvPuntosDeVenta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.lvPuntosDeVenta.Name = "lvPuntosDeVenta"
		Me.lvPuntosDeVenta.Size = New System.Drawing.Size(1264, 461)
		Me.lvPuntosDeVenta.TabIndex = 90
		Me.lvPuntosDeVenta.UseCompatibleStateImageBehavior = false
		Me.lvPuntosDeVenta.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader7
		'
		Me.ColumnHeader7.Text = ""
		Me.ColumnHeader7.Width = 30
		'
		'ColumnHeader11
		'
		Me.ColumnHeader11.Text = "PUNTO DE VENTA"
		Me.ColumnHeader11.Width = 150
		'
		'TabPagePorCondicionIVA
		'
		Me.TabPagePorCondicionIVA.Controls.Add(Me.lvCondicionIVA)
		Me.TabPagePorCondicionIVA.Location = New System.Drawing.Point(4, 25)
		Me.TabPagePorCondicionIVA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TabPagePorCondicionIVA.Name = "TabPagePorCondicionIVA"
		Me.TabPagePorCondicionIVA.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TabPagePorCondicionIVA.Size = New System.Drawing.Size(1288, 481)
		Me.TabPagePorCondicionIVA.TabIndex = 1
		Me.TabPagePorCondicionIVA.Text = "Por condición en IVA"
		Me.TabPagePorCondicionIVA.UseVisualStyleBackColor = true
		'
		'lvCondicionIVA
		'
		Me.lvCondicionIVA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)),System.Windows.Forms.AnchorStyles)
		Me.lvCondicionIVA.CheckBoxes = true
		Me.lvCondicionIVA.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcAreas, Me.lvcCondicion_iva_tipo, Me.lvcCondicion_iva_descripcion})
		Me.lvCondicionIVA.FullRowSelect = true
		Me.lvCondicionIVA.GridLines = true
		Me.lvCondicionIVA.HideSelection = false
		Me.lvCondicionIVA.Location = New System.Drawing.Point(12, 7)
		Me.lvCondicionIVA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.lvCondicionIVA.Name = "lvCondicionIVA"
		Me.lvCondicionIVA.Size = New System.Drawing.Size(1264, 472)
		Me.lvCondicionIVA.TabIndex = 89
		Me.lvCondicionIVA.UseCompatibleStateImageBehavior = false
		Me.lvCondicionIVA.View = System.Windows.Forms.View.Details
		'
		'lvcAreas
		'
		Me.lvcAreas.Text = ""
		Me.lvcAreas.Width = 30
		'
		'lvcCondicion_iva_tipo
		'
		Me.lvcCondicion_iva_tipo.Text = "CODIGO"
		Me.lvcCondicion_iva_tipo.Width = 100
		'
		'lvcCondicion_iva_descripcion
		'
		Me.lvcCondicion_iva_descripcion.Text = "DESCRIPCION"
		Me.lvcCondicion_iva_descripcion.Width = 300
		'
		'TabPagePorCondicionVenta
		'
		Me.TabPagePorCondicionVenta.Controls.Add(Me.lvCondicionVenta)
		Me.TabPagePorCondicionVenta.Location = New System.Drawing.Point(4, 25)
		Me.TabPagePorCondicionVenta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TabPagePorCondicionVenta.Name = "TabPagePorCondicionVenta"
		Me.TabPagePorCondicionVenta.Size = New System.Drawing.Size(1288, 481)
		Me.TabPagePorCondicionVenta.TabIndex = 2
		Me.TabPagePorCondicionVenta.Text = "Por condición de venta"
		Me.TabPagePorCondicionVenta.UseVisualStyleBackColor = true
		'
		'lvCondicionVenta
		'
		Me.lvCondicionVenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)),System.Windows.Forms.AnchorStyles)
		Me.lvCondicionVenta.CheckBoxes = true
		Me.lvCondicionVenta.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
		Me.lvCondicionVenta.FullRowSelect = true
		Me.lvCondicionVenta.GridLines = true
		Me.lvCondicionVenta.HideSelection = false
		Me.lvCondicionVenta.Location = New System.Drawing.Point(12, 7)
		Me.lvCondicionVenta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.lvCondicionVenta.Name = "lvCondicionVenta"
		Me.lvCondicionVenta.Size = New System.Drawing.Size(1264, 464)
		Me.lvCondicionVenta.TabIndex = 90
		Me.lvCondicionVenta.UseCompatibleStateImageBehavior = false
		Me.lvCondicionVenta.View = System.Windows.Forms.View.Details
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
		'TabPagePorMes
		'
		Me.TabPagePorMes.Controls.Add(Me.lvPorMes)
		Me.TabPagePorMes.Location = New System.Drawing.Point(4, 25)
		Me.TabPagePorMes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TabPagePorMes.Name = "TabPagePorMes"
		Me.TabPagePorMes.Size = New System.Drawing.Size(1288, 481)
		Me.TabPagePorMes.TabIndex = 7
		Me.TabPagePorMes.Text = "Por mes"
		Me.TabPagePorMes.UseVisualStyleBackColor = true
		'
		'lvPorMes
		'
		Me.lvPorMes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)),System.Windows.Forms.AnchorStyles)
		Me.lvPorMes.CheckBoxes = true
		Me.lvPorMes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader9})
		Me.lvPorMes.FullRowSelect = true
		Me.lvPorMes.GridLines = true
		Me.lvPorMes.HideSelection = false
		Me.lvPorMes.Location = New System.Drawing.Point(11, 11)
		Me.lvPorMes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.lvPorMes.Name = "lvPorMes"
		Me.lvPorMes.Size = New System.Drawing.Size(1264, 464)
		Me.lvPorMes.TabIndex = 91
		Me.lvPorMes.UseCompatibleStateImageBehavior = false
		Me.lvPorMes.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader6
		'
		Me.ColumnHeader6.Text = ""
		Me.ColumnHeader6.Width = 30
		'
		'ColumnHeader9
		'
		Me.ColumnHeader9.Text = "MES"
		Me.ColumnHeader9.Width = 100
		'
		'TabPagePorProvincia
		'
		Me.TabPagePorProvincia.Controls.Add(Me.lvPorProvincia)
		Me.TabPagePorProvincia.Location = New System.Drawing.Point(4, 25)
		Me.TabPagePorProvincia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TabPagePorProvincia.Name = "TabPagePorProvincia"
		Me.TabPagePorProvincia.Size = New System.Drawing.Size(1288, 481)
		Me.TabPagePorProvincia.TabIndex = 8
		Me.TabPagePorProvincia.Text = "Por provincia"
		Me.TabPagePorProvincia.UseVisualStyleBackColor = true
		'
		'lvPorProvincia
		'
		Me.lvPorProvincia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)),System.Windows.Forms.AnchorStyles)
		Me.lvPorProvincia.CheckBoxes = true
		Me.lvPorProvincia.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader10})
		Me.lvPorProvincia.FullRowSelect = true
		Me.lvPorProvincia.GridLines = true
		Me.lvPorProvincia.HideSelection = false
		Me.lvPorProvincia.Location = New System.Drawing.Point(11, 4)
		Me.lvPorProvincia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.lvPorProvincia.Name = "lvPorProvincia"
		Me.lvPorProvincia.Size = New System.Drawing.Size(1264, 472)
		Me.lvPorProvincia.TabIndex = 91
		Me.lvPorProvincia.UseCompatibleStateImageBehavior = false
		Me.lvPorProvincia.View = System.Windows.Forms.View.Details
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
		'ColumnHeader10
		'
		Me.ColumnHeader10.Text = "DESCRIPCION"
		Me.ColumnHeader10.Width = 300
		'
		'ToolStrip1
		'
		Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.ToolStrip1.AutoSize = false
		Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
		Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PantallaToolStripButton, Me.ToolStripSeparator10, Me.ImpresoraToolStripButton, Me.ToolStripSeparator1, Me.ExcelToolStripButton, Me.ToolStripSeparator2, Me.BuscarToolStripDropDownButton, Me.ToolStripSeparator3, Me.SeleccionarTodoToolStripButton, Me.ToolStripSeparator4, Me.DeseleccionarTodoToolStripButton, Me.ToolStripSeparator5, Me.SalirToolStripButton})
		Me.ToolStrip1.Location = New System.Drawing.Point(-1, 41)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(1313, 31)
		Me.ToolStrip1.TabIndex = 93
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'ToolStripSeparator10
		'
		Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
		Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 31)
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
		'
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
		'
		'ToolStripSeparator5
		'
		Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
		Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
		'
		'dtpDesde
		'
		Me.dtpDesde.CustomFormat = "dd/MM/yyyy"
		Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtpDesde.Location = New System.Drawing.Point(192, 79)
		Me.dtpDesde.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.dtpDesde.Name = "dtpDesde"
		Me.dtpDesde.Size = New System.Drawing.Size(24, 22)
		Me.dtpDesde.TabIndex = 3
		'
		'dtpHasta
		'
		Me.dtpHasta.CustomFormat = "dd/MM/yyyy"
		Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtpHasta.Location = New System.Drawing.Point(524, 79)
		Me.dtpHasta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.dtpHasta.Name = "dtpHasta"
		Me.dtpHasta.Size = New System.Drawing.Size(24, 22)
		Me.dtpHasta.TabIndex = 2
		'
		'txtFecha_hasta
		'
		Me.txtFecha_hasta.Location = New System.Drawing.Point(427, 79)
		Me.txtFecha_hasta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.txtFecha_hasta.Mask = "00/00/0000"
		Me.txtFecha_hasta.Name = "txtFecha_hasta"
		Me.txtFecha_hasta.Size = New System.Drawing.Size(121, 22)
		Me.txtFecha_hasta.TabIndex = 1
		'
		'txtFecha_desde
		'
		Me.txtFecha_desde.Location = New System.Drawing.Point(95, 79)
		Me.txtFecha_desde.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.txtFecha_desde.Mask = "00/00/0000"
		Me.txtFecha_desde.Name = "txtFecha_desde"
		Me.txtFecha_desde.Size = New System.Drawing.Size(121, 22)
		Me.txtFecha_desde.TabIndex = 0
		'
		'Label1
		'
		Me.Label1.AutoSize = true
		Me.Label1.ForeColor = System.Drawing.Color.Navy
		Me.Label1.Location = New System.Drawing.Point(344, 82)
		Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(54, 17)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "HASTA"
		'
		'Label4
		'
		Me.Label4.AutoSize = true
		Me.Label4.ForeColor = System.Drawing.Color.Navy
		Me.Label4.Location = New System.Drawing.Point(5, 82)
		Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(55, 17)
		Me.Label4.TabIndex = 0
		Me.Label4.Text = "DESDE"
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.Color.SteelBlue
		Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label19.Dock = System.Windows.Forms.DockStyle.Top
		Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label19.ForeColor = System.Drawing.Color.White
		Me.Label19.Location = New System.Drawing.Point(0, 0)
		Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(1312, 41)
		Me.Label19.TabIndex = 10075
		Me.Label19.Text = "LISTADO DE FACTURAS DE VENTA"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'StatusStrip1
		'
		Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.TituloFiltroToolStripStatusLabel, Me.ProcesandoToolStripStatusLabel})
		Me.StatusStrip1.Location = New System.Drawing.Point(0, 626)
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
		Me.StatusStrip1.Size = New System.Drawing.Size(1312, 29)
		Me.StatusStrip1.TabIndex = 10133
		Me.StatusStrip1.Text = "StatusStrip1"
		'
		'ToolStripStatusLabel
		'
		Me.ToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
		Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
		Me.ToolStripStatusLabel.Size = New System.Drawing.Size(79, 24)
		Me.ToolStripStatusLabel.Text = "ESC->Salir"
		'
		'TituloFiltroToolStripStatusLabel
		'
		Me.TituloFiltroToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
		Me.TituloFiltroToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
		Me.TituloFiltroToolStripStatusLabel.Name = "TituloFiltroToolStripStatusLabel"
		Me.TituloFiltroToolStripStatusLabel.Size = New System.Drawing.Size(345, 24)
		Me.TituloFiltroToolStripStatusLabel.Text = "                                                                                   "
		'
		'ProcesandoToolStripStatusLabel
		'
		Me.ProcesandoToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
		Me.ProcesandoToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
		Me.ProcesandoToolStripStatusLabel.Name = "ProcesandoToolStripStatusLabel"
		Me.ProcesandoToolStripStatusLabel.Size = New System.Drawing.Size(133, 24)
		Me.ProcesandoToolStripStatusLabel.Text = "                              "
		'
		'PantallaToolStripButton
		'
		Me.PantallaToolStripButton.Image = CType(resources.GetObject("PantallaToolStripButton.Image"),System.Drawing.Image)
		Me.PantallaToolStripButton.ImageTransparentColor = System.Drawing.Color.Linen
		Me.PantallaToolStripButton.Name = "PantallaToolStripButton"
		Me.PantallaToolStripButton.Size = New System.Drawing.Size(85, 28)
		Me.PantallaToolStripButton.Text = "&Pantalla"
		Me.PantallaToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ImpresoraToolStripButton
		'
		Me.ImpresoraToolStripButton.Image = CType(resources.GetObject("ImpresoraToolStripButton.Image"),System.Drawing.Image)
		Me.ImpresoraToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ImpresoraToolStripButton.Name = "ImpresoraToolStripButton"
		Me.ImpresoraToolStripButton.Size = New System.Drawing.Size(100, 28)
		Me.ImpresoraToolStripButton.Text = "&Impresora"
		'
		'ExcelToolStripButton
		'
		Me.ExcelToolStripButton.Image = CType(resources.GetObject("ExcelToolStripButton.Image"),System.Drawing.Image)
		Me.ExcelToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ExcelToolStripButton.Name = "ExcelToolStripButton"
		Me.ExcelToolStripButton.Size = New System.Drawing.Size(134, 28)
		Me.ExcelToolStripButton.Text = "Microsoft Excel"
		'
		'BuscarToolStripDropDownButton
		'
		Me.BuscarToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FiltroHoyToolStripMenuItem, Me.FiltroEstaSemanaToolStripMenuItem, Me.FiltroEsteMesToolStripMenuItem, Me.FiltroEsteAñoToolStripMenuItem, Me.ToolStripSeparator7, Me.BuscarParametrizadoToolStripMenuItem})
		Me.BuscarToolStripDropDownButton.Image = My.Resources.Resources.CP_09
		Me.BuscarToolStripDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.BuscarToolStripDropDownButton.Name = "BuscarToolStripDropDownButton"
		Me.BuscarToolStripDropDownButton.Size = New System.Drawing.Size(86, 28)
		Me.BuscarToolStripDropDownButton.Text = "&Buscar"
		'
		'FiltroHoyToolStripMenuItem
		'
		Me.FiltroHoyToolStripMenuItem.Name = "FiltroHoyToolStripMenuItem"
		Me.FiltroHoyToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
		Me.FiltroHoyToolStripMenuItem.Text = "&Hoy"
		'
		'FiltroEstaSemanaToolStripMenuItem
		'
		Me.FiltroEstaSemanaToolStripMenuItem.Name = "FiltroEstaSemanaToolStripMenuItem"
		Me.FiltroEstaSemanaToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
		Me.FiltroEstaSemanaToolStripMenuItem.Text = "&Esta semana"
		'
		'FiltroEsteMesToolStripMenuItem
		'
		Me.FiltroEsteMesToolStripMenuItem.Name = "FiltroEsteMesToolStripMenuItem"
		Me.FiltroEsteMesToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
		Me.FiltroEsteMesToolStripMenuItem.Text = "&Este mes"
		'
		'FiltroEsteAñoToolStripMenuItem
		'
		Me.FiltroEsteAñoToolStripMenuItem.Name = "FiltroEsteAñoToolStripMenuItem"
		Me.FiltroEsteAñoToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
		Me.FiltroEsteAñoToolStripMenuItem.Text = "&Este año"
		'
		'ToolStripSeparator7
		'
		Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
		Me.ToolStripSeparator7.Size = New System.Drawing.Size(177, 6)
		'
		'BuscarParametrizadoToolStripMenuItem
		'
		Me.BuscarParametrizadoToolStripMenuItem.Name = "BuscarParametrizadoToolStripMenuItem"
		Me.BuscarParametrizadoToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
		Me.BuscarParametrizadoToolStripMenuItem.Text = "&Parametrizado"
		'
		'SeleccionarTodoToolStripButton
		'
		Me.SeleccionarTodoToolStripButton.Image = My.Resources.Resources.check
		Me.SeleccionarTodoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.SeleccionarTodoToolStripButton.Name = "SeleccionarTodoToolStripButton"
		Me.SeleccionarTodoToolStripButton.Size = New System.Drawing.Size(145, 28)
		Me.SeleccionarTodoToolStripButton.Text = "Seleccionar todo"
		'
		'DeseleccionarTodoToolStripButton
		'
		Me.DeseleccionarTodoToolStripButton.Image = My.Resources.Resources.selection
		Me.DeseleccionarTodoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.DeseleccionarTodoToolStripButton.Name = "DeseleccionarTodoToolStripButton"
		Me.DeseleccionarTodoToolStripButton.Size = New System.Drawing.Size(167, 28)
		Me.DeseleccionarTodoToolStripButton.Text = "Seleccionar ninguno"
		'
		'SalirToolStripButton
		'
		Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
		Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.SalirToolStripButton.Name = "SalirToolStripButton"
		Me.SalirToolStripButton.Size = New System.Drawing.Size(62, 28)
		Me.SalirToolStripButton.Text = "&Salir"
		'
		'TabPagePorJurisdiccion
		'
		Me.TabPagePorJurisdiccion.Controls.Add(Me.LvPorJurisdiccion)
		Me.TabPagePorJurisdiccion.Location = New System.Drawing.Point(4, 25)
		Me.TabPagePorJurisdiccion.Name = "TabPagePorJurisdiccion"
		Me.TabPagePorJurisdiccion.Size = New System.Drawing.Size(1288, 481)
		Me.TabPagePorJurisdiccion.TabIndex = 9
		Me.TabPagePorJurisdiccion.Text = "Por jurisdiccion"
		Me.TabPagePorJurisdiccion.UseVisualStyleBackColor = true
		'
		'LvPorJurisdiccion
		'
		Me.LvPorJurisdiccion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)),System.Windows.Forms.AnchorStyles)
		Me.LvPorJurisdiccion.CheckBoxes = true
		Me.LvPorJurisdiccion.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
		Me.LvPorJurisdiccion.FullRowSelect = true
		Me.LvPorJurisdiccion.GridLines = true
		Me.LvPorJurisdiccion.HideSelection = false
		Me.LvPorJurisdiccion.Location = New System.Drawing.Point(4, 5)
		Me.LvPorJurisdiccion.Margin = New System.Windows.Forms.Padding(4)
		Me.LvPorJurisdiccion.Name = "LvPorJurisdiccion"
		Me.LvPorJurisdiccion.Size = New System.Drawing.Size(1280, 472)
		Me.LvPorJurisdiccion.TabIndex = 92
		Me.LvPorJurisdiccion.UseCompatibleStateImageBehavior = false
		Me.LvPorJurisdiccion.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader12
		'
		Me.ColumnHeader12.Text = ""
		Me.ColumnHeader12.Width = 30
		'
		'ColumnHeader13
		'
		Me.ColumnHeader13.Text = "CODIGO"
		Me.ColumnHeader13.Width = 100
		'
		'ColumnHeader14
		'
		Me.ColumnHeader14.Text = "DESCRIPCION"
		Me.ColumnHeader14.Width = 300
		'
		'frmLI_Listados_movimientos_ventas_facturas
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(1312, 655)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Controls.Add(Me.dtpDesde)
		Me.Controls.Add(Me.Label19)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.txtFecha_desde)
		Me.Controls.Add(Me.tc)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.dtpHasta)
		Me.Controls.Add(Me.txtFecha_hasta)
		Me.KeyPreview = true
		Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.Name = "frmLI_Listados_movimientos_ventas_facturas"
		Me.Text = "Listado de facturas de venta"
		Me.tc.ResumeLayout(false)
		Me.TabPageNoAgrupado.ResumeLayout(false)
		Me.TabPageNoAgrupado.PerformLayout
		Me.TabPagePorPersona.ResumeLayout(false)
		Me.TabPagePorPuntoVenta.ResumeLayout(false)
		Me.TabPagePorCondicionIVA.ResumeLayout(false)
		Me.TabPagePorCondicionVenta.ResumeLayout(false)
		Me.TabPagePorMes.ResumeLayout(false)
		Me.TabPagePorProvincia.ResumeLayout(false)
		Me.ToolStrip1.ResumeLayout(false)
		Me.ToolStrip1.PerformLayout
		Me.StatusStrip1.ResumeLayout(false)
		Me.StatusStrip1.PerformLayout
		Me.TabPagePorJurisdiccion.ResumeLayout(false)
		Me.ResumeLayout(false)
		Me.PerformLayout

End Sub
End Class
