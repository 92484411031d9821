Partial Class frmSJ_Listados_movimientos_lsd_v41b
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Listados_movimientos_lsd_v41b))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Padrón del mes")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Padrón para exportar")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Padrón con errores")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Observaciones")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Exploradores", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4})
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.GenerarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.CancelarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PeferenciasToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ExcluirLegajoConErroresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CódigosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GrabarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImpresoraToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCantidad_errores = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgResumen = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCantidad_legajos = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPageExploradoes = New System.Windows.Forms.TabPage()
        Me.tv = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtGrupo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtGrupo_descripcion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgResumen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageExploradoes.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.txtTitulo.TabIndex = 10
        Me.txtTitulo.Text = "LIBRO DE SUELDOS DIGITAL"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenerarToolStripButton1, Me.CancelarToolStripButton1, Me.ToolStripSeparator2, Me.PeferenciasToolStripButton1, Me.ToolStripSeparator3, Me.GrabarToolStripButton1, Me.ToolStripSeparator10, Me.ImpresoraToolStripButton, Me.ToolStripSeparator5, Me.ComoToolStripButton1, Me.ToolStripSeparator1, Me.SalirToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 37)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 11
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'GenerarToolStripButton1
        '
        Me.GenerarToolStripButton1.Image = My.Resources.Resources.Media_01
        Me.GenerarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GenerarToolStripButton1.Name = "GenerarToolStripButton1"
        Me.GenerarToolStripButton1.Size = New System.Drawing.Size(93, 22)
        Me.GenerarToolStripButton1.Text = "Comenzar ..."
        '
        'CancelarToolStripButton1
        '
        Me.CancelarToolStripButton1.Image = My.Resources.Resources.stopp
        Me.CancelarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CancelarToolStripButton1.Name = "CancelarToolStripButton1"
        Me.CancelarToolStripButton1.Size = New System.Drawing.Size(73, 22)
        Me.CancelarToolStripButton1.Text = "&Cancelar"
        Me.CancelarToolStripButton1.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'PeferenciasToolStripButton1
        '
        Me.PeferenciasToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExcluirLegajoConErroresToolStripMenuItem, Me.ToolStripSeparator4, Me.CódigosToolStripMenuItem})
        Me.PeferenciasToolStripButton1.Image = My.Resources.Resources.preferences
        Me.PeferenciasToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PeferenciasToolStripButton1.Name = "PeferenciasToolStripButton1"
        Me.PeferenciasToolStripButton1.Size = New System.Drawing.Size(100, 22)
        Me.PeferenciasToolStripButton1.Text = "Preferencias"
        '
        'ExcluirLegajoConErroresToolStripMenuItem
        '
        Me.ExcluirLegajoConErroresToolStripMenuItem.Checked = True
        Me.ExcluirLegajoConErroresToolStripMenuItem.CheckOnClick = True
        Me.ExcluirLegajoConErroresToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ExcluirLegajoConErroresToolStripMenuItem.Name = "ExcluirLegajoConErroresToolStripMenuItem"
        Me.ExcluirLegajoConErroresToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ExcluirLegajoConErroresToolStripMenuItem.Text = "&Excluir si contiene errores"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(204, 6)
        '
        'CódigosToolStripMenuItem
        '
        Me.CódigosToolStripMenuItem.Name = "CódigosToolStripMenuItem"
        Me.CódigosToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.CódigosToolStripMenuItem.Text = "Tabla de códigos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'GrabarToolStripButton1
        '
        Me.GrabarToolStripButton1.Enabled = False
        Me.GrabarToolStripButton1.Image = My.Resources.Resources.disk_blue
        Me.GrabarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrabarToolStripButton1.Name = "GrabarToolStripButton1"
        Me.GrabarToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.GrabarToolStripButton1.Text = "&Grabar"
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ComoToolStripButton1
        '
        Me.ComoToolStripButton1.Image = My.Resources.Resources.help
        Me.ComoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ComoToolStripButton1.Name = "ComoToolStripButton1"
        Me.ComoToolStripButton1.Size = New System.Drawing.Size(99, 22)
        Me.ComoToolStripButton1.Text = "&Cómo trabaja"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton1
        '
        Me.SalirToolStripButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SalirToolStripButton1.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton1.Name = "SalirToolStripButton1"
        Me.SalirToolStripButton1.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton1.Text = "&Salir"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPageExploradoes)
        Me.TabControl1.Location = New System.Drawing.Point(0, 65)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(984, 494)
        Me.TabControl1.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtCantidad_errores)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.dgResumen)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtCantidad_legajos)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(976, 468)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Resumen"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkRed
        Me.Label4.Location = New System.Drawing.Point(346, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(153, 23)
        Me.Label4.TabIndex = 10
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(261, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "EXPORTAR"
        '
        'txtCantidad_errores
        '
        Me.txtCantidad_errores.BackColor = System.Drawing.SystemColors.Control
        Me.txtCantidad_errores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad_errores.ForeColor = System.Drawing.Color.DarkRed
        Me.txtCantidad_errores.Location = New System.Drawing.Point(629, 40)
        Me.txtCantidad_errores.Name = "txtCantidad_errores"
        Me.txtCantidad_errores.Size = New System.Drawing.Size(153, 23)
        Me.txtCantidad_errores.TabIndex = 6
        Me.txtCantidad_errores.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(544, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "ERRORES"
        '
        'dgResumen
        '
        Me.dgResumen.AllowUserToAddRows = False
        Me.dgResumen.AllowUserToDeleteRows = False
        Me.dgResumen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgResumen.BackgroundColor = System.Drawing.Color.White
        Me.dgResumen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgResumen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgResumen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.dgResumen.Location = New System.Drawing.Point(12, 97)
        Me.dgResumen.Name = "dgResumen"
        Me.dgResumen.ReadOnly = True
        Me.dgResumen.Size = New System.Drawing.Size(956, 365)
        Me.dgResumen.TabIndex = 4
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "CONCEPTO"
        Me.Column1.HeaderText = "CONCEPTO"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 750
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "TOTAL"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "#,###,###,##0.00"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column2.HeaderText = "TOTAL"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 150
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(9, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(959, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Resumen liquidación"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCantidad_legajos
        '
        Me.txtCantidad_legajos.BackColor = System.Drawing.SystemColors.Control
        Me.txtCantidad_legajos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad_legajos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtCantidad_legajos.Location = New System.Drawing.Point(92, 38)
        Me.txtCantidad_legajos.Name = "txtCantidad_legajos"
        Me.txtCantidad_legajos.Size = New System.Drawing.Size(153, 23)
        Me.txtCantidad_legajos.TabIndex = 2
        Me.txtCantidad_legajos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "LEGAJOS"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(9, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(959, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Recuento"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageExploradoes
        '
        Me.TabPageExploradoes.Controls.Add(Me.tv)
        Me.TabPageExploradoes.Location = New System.Drawing.Point(4, 22)
        Me.TabPageExploradoes.Name = "TabPageExploradoes"
        Me.TabPageExploradoes.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageExploradoes.Size = New System.Drawing.Size(976, 468)
        Me.TabPageExploradoes.TabIndex = 1
        Me.TabPageExploradoes.Text = "Exploradores"
        Me.TabPageExploradoes.UseVisualStyleBackColor = True
        '
        'tv
        '
        Me.tv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tv.ImageIndex = 0
        Me.tv.ImageList = Me.ImageList1
        Me.tv.Location = New System.Drawing.Point(9, 7)
        Me.tv.Name = "tv"
        TreeNode1.ImageKey = "table_view.ico"
        TreeNode1.Name = "NodoPadron"
        TreeNode1.SelectedImageKey = "table_view.ico"
        TreeNode1.Text = "Padrón del mes"
        TreeNode2.ImageKey = "table_view.ico"
        TreeNode2.Name = "NodoPadronExportar"
        TreeNode2.SelectedImageKey = "table_view.ico"
        TreeNode2.Text = "Padrón para exportar"
        TreeNode3.ImageKey = "table_view.ico"
        TreeNode3.Name = "NodoPadronErrores"
        TreeNode3.SelectedImageKey = "table_view.ico"
        TreeNode3.Text = "Padrón con errores"
        TreeNode4.ImageKey = "table_view.ico"
        TreeNode4.Name = "NodoObservaciones"
        TreeNode4.SelectedImageKey = "table_view.ico"
        TreeNode4.Text = "Observaciones"
        TreeNode5.ImageKey = "folder_closed.ico"
        TreeNode5.Name = "Nodo3"
        TreeNode5.Text = "Exploradores"
        Me.tv.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode5})
        Me.tv.SelectedImageIndex = 0
        Me.tv.Size = New System.Drawing.Size(959, 445)
        Me.tv.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "folder_closed.ico")
        Me.ImageList1.Images.SetKeyName(1, "table_view.ico")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.txtGrupo, Me.txtGrupo_descripcion, Me.ToolStripProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 559)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 25)
        Me.StatusStrip1.TabIndex = 13
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(56, 20)
        Me.ToolStripStatusLabel1.Text = "ESC Salir"
        '
        'txtGrupo
        '
        Me.txtGrupo.BackColor = System.Drawing.SystemColors.Control
        Me.txtGrupo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.txtGrupo.Name = "txtGrupo"
        Me.txtGrupo.Size = New System.Drawing.Size(38, 20)
        Me.txtGrupo.Text = "         "
        Me.txtGrupo.Visible = False
        '
        'txtGrupo_descripcion
        '
        Me.txtGrupo_descripcion.BackColor = System.Drawing.SystemColors.Control
        Me.txtGrupo_descripcion.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.txtGrupo_descripcion.Name = "txtGrupo_descripcion"
        Me.txtGrupo_descripcion.Size = New System.Drawing.Size(50, 20)
        Me.txtGrupo_descripcion.Text = "             "
        '
        'ToolStripProgressBar
        '
        Me.ToolStripProgressBar.AutoSize = False
        Me.ToolStripProgressBar.Name = "ToolStripProgressBar"
        Me.ToolStripProgressBar.Size = New System.Drawing.Size(200, 19)
        '
        'frmSJ_Listados_movimientos_lsd_v41b
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(984, 584)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtTitulo)
        Me.KeyPreview = True
        Me.Name = "frmSJ_Listados_movimientos_lsd_v41b"
        Me.Text = "Libro de Sueldos digital"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgResumen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageExploradoes.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents GenerarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageExploradoes As System.Windows.Forms.TabPage
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCantidad_legajos As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgResumen As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CancelarToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
