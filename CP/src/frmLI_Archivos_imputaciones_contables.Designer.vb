<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Archivos_imputaciones_contables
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
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ToolStripVentas = New System.Windows.Forms.ToolStrip()
        Me.GrabarVentasToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.dgVentas = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo_cuenta_ventas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_imputacion_ventas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgCompras = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo_cuenta_compra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_imputacion_compras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStripCompras = New System.Windows.Forms.ToolStrip()
        Me.AplicarComprasToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.GrabarRetencionesSufridasToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.dgRetencioenes_sufridas = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.GrabarRetencionesPracticadasToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.dgRetenciones_practicadas = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ToolStripVentas.SuspendLayout()
        CType(Me.dgVentas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgCompras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripCompras.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.dgRetencioenes_sufridas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.dgRetenciones_practicadas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.txtTitulo.Size = New System.Drawing.Size(984, 37)
        Me.txtTitulo.TabIndex = 18
        Me.txtTitulo.Text = "IMPUTACIONES CONTABLES"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 19
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 37)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'SalirToolStripButton1
        '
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
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(0, 65)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(984, 470)
        Me.TabControl1.TabIndex = 21
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ToolStripVentas)
        Me.TabPage1.Controls.Add(Me.dgVentas)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(976, 444)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Comprobantes de venta"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ToolStripVentas
        '
        Me.ToolStripVentas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrabarVentasToolStripButton1})
        Me.ToolStripVentas.Location = New System.Drawing.Point(3, 3)
        Me.ToolStripVentas.Name = "ToolStripVentas"
        Me.ToolStripVentas.Size = New System.Drawing.Size(970, 25)
        Me.ToolStripVentas.TabIndex = 1
        Me.ToolStripVentas.Text = "ToolStrip1"
        '
        'GrabarVentasToolStripButton1
        '
        Me.GrabarVentasToolStripButton1.Image = My.Resources.Resources.disk_blue
        Me.GrabarVentasToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrabarVentasToolStripButton1.Name = "GrabarVentasToolStripButton1"
        Me.GrabarVentasToolStripButton1.Size = New System.Drawing.Size(64, 22)
        Me.GrabarVentasToolStripButton1.Text = "&Aplicar"
        '
        'dgVentas
        '
        Me.dgVentas.AllowUserToAddRows = False
        Me.dgVentas.AllowUserToDeleteRows = False
        Me.dgVentas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgVentas.BackgroundColor = System.Drawing.Color.White
        Me.dgVentas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgVentas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVentas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.dgcCodigo_cuenta_ventas, Me.dgcDescripcion_imputacion_ventas, Me.Column4})
        Me.dgVentas.Location = New System.Drawing.Point(7, 31)
        Me.dgVentas.Name = "dgVentas"
        Me.dgVentas.Size = New System.Drawing.Size(963, 407)
        Me.dgVentas.TabIndex = 0
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "DESCRIPCION_TIPO"
        Me.Column2.HeaderText = "TIPO"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 200
        '
        'dgcCodigo_cuenta_ventas
        '
        Me.dgcCodigo_cuenta_ventas.DataPropertyName = "CODIGO_IMPUTACION"
        Me.dgcCodigo_cuenta_ventas.HeaderText = "CODIGO"
        Me.dgcCodigo_cuenta_ventas.Name = "dgcCodigo_cuenta_ventas"
        Me.dgcCodigo_cuenta_ventas.Width = 130
        '
        'dgcDescripcion_imputacion_ventas
        '
        Me.dgcDescripcion_imputacion_ventas.DataPropertyName = "DESCRIPCION_TIPO"
        Me.dgcDescripcion_imputacion_ventas.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion_imputacion_ventas.Name = "dgcDescripcion_imputacion_ventas"
        Me.dgcDescripcion_imputacion_ventas.ReadOnly = True
        Me.dgcDescripcion_imputacion_ventas.Width = 300
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "COMENTARIOS_TIPO"
        Me.Column4.HeaderText = "COMENTARIOS"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 1800
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgCompras)
        Me.TabPage2.Controls.Add(Me.ToolStripCompras)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(976, 444)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Comprobantes de compra"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgCompras
        '
        Me.dgCompras.AllowUserToAddRows = False
        Me.dgCompras.AllowUserToDeleteRows = False
        Me.dgCompras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgCompras.BackgroundColor = System.Drawing.Color.White
        Me.dgCompras.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgCompras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCompras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.dgcCodigo_cuenta_compra, Me.dgcDescripcion_imputacion_compras, Me.DataGridViewTextBoxColumn4})
        Me.dgCompras.Location = New System.Drawing.Point(8, 30)
        Me.dgCompras.Name = "dgCompras"
        Me.dgCompras.Size = New System.Drawing.Size(965, 408)
        Me.dgCompras.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "DESCRIPCION_TIPO"
        Me.DataGridViewTextBoxColumn1.HeaderText = "TIPO"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 200
        '
        'dgcCodigo_cuenta_compra
        '
        Me.dgcCodigo_cuenta_compra.DataPropertyName = "CODIGO_IMPUTACION"
        Me.dgcCodigo_cuenta_compra.HeaderText = "CODIGO"
        Me.dgcCodigo_cuenta_compra.Name = "dgcCodigo_cuenta_compra"
        Me.dgcCodigo_cuenta_compra.Width = 130
        '
        'dgcDescripcion_imputacion_compras
        '
        Me.dgcDescripcion_imputacion_compras.DataPropertyName = "DESCRIPCION_TIPO"
        Me.dgcDescripcion_imputacion_compras.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion_imputacion_compras.Name = "dgcDescripcion_imputacion_compras"
        Me.dgcDescripcion_imputacion_compras.ReadOnly = True
        Me.dgcDescripcion_imputacion_compras.Width = 300
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "COMENTARIOS_TIPO"
        Me.DataGridViewTextBoxColumn4.HeaderText = "COMENTARIOS"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 800
        '
        'ToolStripCompras
        '
        Me.ToolStripCompras.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AplicarComprasToolStripButton1})
        Me.ToolStripCompras.Location = New System.Drawing.Point(3, 3)
        Me.ToolStripCompras.Name = "ToolStripCompras"
        Me.ToolStripCompras.Size = New System.Drawing.Size(970, 25)
        Me.ToolStripCompras.TabIndex = 2
        Me.ToolStripCompras.Text = "ToolStrip1"
        '
        'AplicarComprasToolStripButton1
        '
        Me.AplicarComprasToolStripButton1.Image = My.Resources.Resources.disk_blue
        Me.AplicarComprasToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AplicarComprasToolStripButton1.Name = "AplicarComprasToolStripButton1"
        Me.AplicarComprasToolStripButton1.Size = New System.Drawing.Size(64, 22)
        Me.AplicarComprasToolStripButton1.Text = "&Aplicar"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ToolStrip2)
        Me.TabPage3.Controls.Add(Me.dgRetencioenes_sufridas)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(976, 444)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Retenciones sufridas"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrabarRetencionesSufridasToolStripButton1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(976, 25)
        Me.ToolStrip2.TabIndex = 2
        Me.ToolStrip2.Text = "ToolStrip1"
        '
        'GrabarRetencionesSufridasToolStripButton1
        '
        Me.GrabarRetencionesSufridasToolStripButton1.Image = My.Resources.Resources.disk_blue
        Me.GrabarRetencionesSufridasToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrabarRetencionesSufridasToolStripButton1.Name = "GrabarRetencionesSufridasToolStripButton1"
        Me.GrabarRetencionesSufridasToolStripButton1.Size = New System.Drawing.Size(64, 22)
        Me.GrabarRetencionesSufridasToolStripButton1.Text = "&Aplicar"
        '
        'dgRetencioenes_sufridas
        '
        Me.dgRetencioenes_sufridas.AllowUserToAddRows = False
        Me.dgRetencioenes_sufridas.AllowUserToDeleteRows = False
        Me.dgRetencioenes_sufridas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgRetencioenes_sufridas.BackgroundColor = System.Drawing.Color.White
        Me.dgRetencioenes_sufridas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgRetencioenes_sufridas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRetencioenes_sufridas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.dgRetencioenes_sufridas.Location = New System.Drawing.Point(5, 28)
        Me.dgRetencioenes_sufridas.Name = "dgRetencioenes_sufridas"
        Me.dgRetencioenes_sufridas.Size = New System.Drawing.Size(963, 413)
        Me.dgRetencioenes_sufridas.TabIndex = 1
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "DESCRIPCION_TIPO"
        Me.DataGridViewTextBoxColumn2.HeaderText = "TIPO"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "CODIGO_IMPUTACION"
        Me.DataGridViewTextBoxColumn3.HeaderText = "CODIGO"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 130
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "DESCRIPCION_TIPO"
        Me.DataGridViewTextBoxColumn5.HeaderText = "DESCRIPCION"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 300
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "COMENTARIOS_TIPO"
        Me.DataGridViewTextBoxColumn6.HeaderText = "COMENTARIOS"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 1800
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ToolStrip3)
        Me.TabPage4.Controls.Add(Me.dgRetenciones_practicadas)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(976, 444)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Retenciones practicadas"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrabarRetencionesPracticadasToolStripButton1})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(976, 25)
        Me.ToolStrip3.TabIndex = 33
        Me.ToolStrip3.Text = "ToolStrip1"
        '
        'GrabarRetencionesPracticadasToolStripButton1
        '
        Me.GrabarRetencionesPracticadasToolStripButton1.Image = My.Resources.Resources.disk_blue
        Me.GrabarRetencionesPracticadasToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrabarRetencionesPracticadasToolStripButton1.Name = "GrabarRetencionesPracticadasToolStripButton1"
        Me.GrabarRetencionesPracticadasToolStripButton1.Size = New System.Drawing.Size(64, 22)
        Me.GrabarRetencionesPracticadasToolStripButton1.Text = "&Aplicar"
        '
        'dgRetenciones_practicadas
        '
        Me.dgRetenciones_practicadas.AllowUserToAddRows = False
        Me.dgRetenciones_practicadas.AllowUserToDeleteRows = False
        Me.dgRetenciones_practicadas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgRetenciones_practicadas.BackgroundColor = System.Drawing.Color.White
        Me.dgRetenciones_practicadas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgRetenciones_practicadas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRetenciones_practicadas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.dgRetenciones_practicadas.Location = New System.Drawing.Point(5, 28)
        Me.dgRetenciones_practicadas.Name = "dgRetenciones_practicadas"
        Me.dgRetenciones_practicadas.Size = New System.Drawing.Size(963, 413)
        Me.dgRetenciones_practicadas.TabIndex = 32
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "DESCRIPCION_TIPO"
        Me.DataGridViewTextBoxColumn7.HeaderText = "TIPO"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 200
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "CODIGO_IMPUTACION"
        Me.DataGridViewTextBoxColumn8.HeaderText = "CODIGO"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 130
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "DESCRIPCION_TIPO"
        Me.DataGridViewTextBoxColumn9.HeaderText = "DESCRIPCION"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 300
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "COMENTARIOS_TIPO"
        Me.DataGridViewTextBoxColumn10.HeaderText = "COMENTARIOS"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 1800
        '
        'frmLI_Archivos_imputaciones_contables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtTitulo)
        Me.KeyPreview = True
        Me.Name = "frmLI_Archivos_imputaciones_contables"
        Me.Text = "Imputaciones contables"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ToolStripVentas.ResumeLayout(False)
        Me.ToolStripVentas.PerformLayout()
        CType(Me.dgVentas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgCompras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripCompras.ResumeLayout(False)
        Me.ToolStripCompras.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.dgRetencioenes_sufridas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.dgRetenciones_practicadas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SalirToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripVentas As System.Windows.Forms.ToolStrip
    Friend WithEvents GrabarVentasToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgVentas As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgCompras As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripCompras As System.Windows.Forms.ToolStrip
    Friend WithEvents AplicarComprasToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo_cuenta_ventas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_imputacion_ventas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo_cuenta_compra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_imputacion_compras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents GrabarRetencionesSufridasToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgRetencioenes_sufridas As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents GrabarRetencionesPracticadasToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgRetenciones_practicadas As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
