<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientos_listas_pago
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lv = New System.Windows.Forms.ListView()
        Me.lvc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcNumero = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcGenerado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDetalle = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcForma_pago = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcFecha_pago = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcFecha_generado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcLegajos = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTotal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcNumero_convenio = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcComentarios = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTotal = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRegistros = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcRenglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.NuevoToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AgregarGrupoToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ErroresToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotal_macro = New System.Windows.Forms.Label()
        Me.txtTotal_ventanilla = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTotal_pagos = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTotal_neto = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTotal_pendiente = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarPeriodo = New System.Windows.Forms.Button()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.txtDescripcion_periodo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.AnularToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GrabarTXTToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExcelToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.FormatoArchivoToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox1.Controls.Add(Me.lv)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 85)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(968, 144)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "LISTAS DE ACREDITACION DE SUELDOS MACRO"
        '
        'lv
        '
        Me.lv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvc, Me.lvcNumero, Me.lvcGenerado, Me.lvcDetalle, Me.lvcForma_pago, Me.lvcFecha_pago, Me.lvcFecha_generado, Me.lvcLegajos, Me.lvcTotal, Me.lvcNumero_convenio, Me.lvcComentarios})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(7, 20)
        Me.lv.MultiSelect = False
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(955, 117)
        Me.lv.TabIndex = 0
        Me.lv.TabStop = False
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'lvc
        '
        Me.lvc.Text = ""
        Me.lvc.Width = 30
        '
        'lvcNumero
        '
        Me.lvcNumero.Text = "Nº LISTA"
        Me.lvcNumero.Width = 100
        '
        'lvcGenerado
        '
        Me.lvcGenerado.Text = "GENERADO"
        Me.lvcGenerado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvcGenerado.Width = 90
        '
        'lvcDetalle
        '
        Me.lvcDetalle.Text = "DETALLE"
        Me.lvcDetalle.Width = 200
        '
        'lvcForma_pago
        '
        Me.lvcForma_pago.Text = "FORMA DE PAGO"
        Me.lvcForma_pago.Width = 150
        '
        'lvcFecha_pago
        '
        Me.lvcFecha_pago.Text = "FECHA PAGO"
        Me.lvcFecha_pago.Width = 100
        '
        'lvcFecha_generado
        '
        Me.lvcFecha_generado.Text = "F.GENERACION"
        Me.lvcFecha_generado.Width = 102
        '
        'lvcLegajos
        '
        Me.lvcLegajos.Text = "LEGAJOS"
        Me.lvcLegajos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcLegajos.Width = 80
        '
        'lvcTotal
        '
        Me.lvcTotal.Text = "TOTAL"
        Me.lvcTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcTotal.Width = 100
        '
        'lvcNumero_convenio
        '
        Me.lvcNumero_convenio.Text = "Nº DE CONVENIO"
        Me.lvcNumero_convenio.Width = 120
        '
        'lvcComentarios
        '
        Me.lvcComentarios.Text = "COMENTARIOS"
        Me.lvcComentarios.Width = 300
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.txtTotal)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtRegistros)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.dg)
        Me.GroupBox2.Controls.Add(Me.ToolStrip2)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 230)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(961, 275)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Detalle"
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal.ForeColor = System.Drawing.Color.White
        Me.txtTotal.Location = New System.Drawing.Point(841, 245)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(114, 20)
        Me.txtTotal.TabIndex = 13
        Me.txtTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(744, 245)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 20)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "TOTAL"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegistros
        '
        Me.txtRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRegistros.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtRegistros.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRegistros.ForeColor = System.Drawing.Color.White
        Me.txtRegistros.Location = New System.Drawing.Point(104, 242)
        Me.txtRegistros.Name = "txtRegistros"
        Me.txtRegistros.Size = New System.Drawing.Size(114, 20)
        Me.txtRegistros.TabIndex = 11
        Me.txtRegistros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(7, 242)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 20)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "REGISTROS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRenglon, Me.dgcLegajo, Me.dgcNombre, Me.dgcNumero_documento, Me.dgcCuit, Me.dgcCuenta, Me.dgcImporte, Me.dgcGrupo})
        Me.dg.Location = New System.Drawing.Point(6, 44)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersWidth = 25
        Me.dg.Size = New System.Drawing.Size(949, 195)
        Me.dg.TabIndex = 0
        '
        'dgcRenglon
        '
        Me.dgcRenglon.DataPropertyName = "RENGLON"
        Me.dgcRenglon.HeaderText = "RENGLON"
        Me.dgcRenglon.Name = "dgcRenglon"
        Me.dgcRenglon.ReadOnly = True
        Me.dgcRenglon.Width = 80
        '
        'dgcLegajo
        '
        Me.dgcLegajo.DataPropertyName = "LEGAJO"
        Me.dgcLegajo.HeaderText = "LEGAJO"
        Me.dgcLegajo.Name = "dgcLegajo"
        Me.dgcLegajo.ReadOnly = True
        Me.dgcLegajo.Width = 80
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 200
        '
        'dgcNumero_documento
        '
        Me.dgcNumero_documento.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgcNumero_documento.HeaderText = "Nº DOCUMENTO"
        Me.dgcNumero_documento.Name = "dgcNumero_documento"
        Me.dgcNumero_documento.ReadOnly = True
        Me.dgcNumero_documento.Width = 120
        '
        'dgcCuit
        '
        Me.dgcCuit.DataPropertyName = "CUIL"
        Me.dgcCuit.HeaderText = "CUIL"
        Me.dgcCuit.Name = "dgcCuit"
        Me.dgcCuit.ReadOnly = True
        '
        'dgcCuenta
        '
        Me.dgcCuenta.DataPropertyName = "NUMERO_CUENTA"
        Me.dgcCuenta.HeaderText = "CUENTA"
        Me.dgcCuenta.Name = "dgcCuenta"
        Me.dgcCuenta.ReadOnly = True
        Me.dgcCuenta.Width = 120
        '
        'dgcImporte
        '
        Me.dgcImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "#,###,##0.00"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.dgcImporte.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcImporte.HeaderText = "IMPORTE"
        Me.dgcImporte.Name = "dgcImporte"
        Me.dgcImporte.ReadOnly = True
        '
        'dgcGrupo
        '
        Me.dgcGrupo.DataPropertyName = "DESCRIPCION_GRUPO"
        Me.dgcGrupo.HeaderText = "GRUPO"
        Me.dgcGrupo.Name = "dgcGrupo"
        Me.dgcGrupo.ReadOnly = True
        Me.dgcGrupo.Width = 250
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton2, Me.ToolStripSeparator7, Me.BorrarToolStripButton2, Me.ToolStripSeparator8, Me.AgregarGrupoToolStripButton5, Me.ToolStripSeparator10, Me.ErroresToolStripButton1, Me.ToolStripSeparator9, Me.ToolStripButton8})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 16)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(955, 25)
        Me.ToolStrip2.TabIndex = 26
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'NuevoToolStripButton2
        '
        Me.NuevoToolStripButton2.Image = My.Resources.Resources.document_new
        Me.NuevoToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton2.Name = "NuevoToolStripButton2"
        Me.NuevoToolStripButton2.Size = New System.Drawing.Size(62, 22)
        Me.NuevoToolStripButton2.Text = "&Nuevo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarToolStripButton2
        '
        Me.BorrarToolStripButton2.Image = My.Resources.Resources.Cancelar
        Me.BorrarToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton2.Name = "BorrarToolStripButton2"
        Me.BorrarToolStripButton2.Size = New System.Drawing.Size(59, 22)
        Me.BorrarToolStripButton2.Text = "&Borrar"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'AgregarGrupoToolStripButton5
        '
        Me.AgregarGrupoToolStripButton5.Image = My.Resources.Resources.users4
        Me.AgregarGrupoToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AgregarGrupoToolStripButton5.Name = "AgregarGrupoToolStripButton5"
        Me.AgregarGrupoToolStripButton5.Size = New System.Drawing.Size(104, 22)
        Me.AgregarGrupoToolStripButton5.Text = "&Agregar grupo"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ErroresToolStripButton1
        '
        Me.ErroresToolStripButton1.Image = My.Resources.Resources.warning
        Me.ErroresToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ErroresToolStripButton1.Name = "ErroresToolStripButton1"
        Me.ErroresToolStripButton1.Size = New System.Drawing.Size(82, 22)
        Me.ErroresToolStripButton1.Text = "&Ver errores"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.shell32_2211
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripButton8.Text = "&Salir"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(528, 512)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 38)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "PAGOS MACRO"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_macro
        '
        Me.txtTotal_macro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_macro.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_macro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_macro.ForeColor = System.Drawing.Color.White
        Me.txtTotal_macro.Location = New System.Drawing.Point(528, 530)
        Me.txtTotal_macro.Name = "txtTotal_macro"
        Me.txtTotal_macro.Size = New System.Drawing.Size(144, 20)
        Me.txtTotal_macro.TabIndex = 14
        Me.txtTotal_macro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_ventanilla
        '
        Me.txtTotal_ventanilla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_ventanilla.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_ventanilla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_ventanilla.ForeColor = System.Drawing.Color.White
        Me.txtTotal_ventanilla.Location = New System.Drawing.Point(378, 530)
        Me.txtTotal_ventanilla.Name = "txtTotal_ventanilla"
        Me.txtTotal_ventanilla.Size = New System.Drawing.Size(144, 20)
        Me.txtTotal_ventanilla.TabIndex = 16
        Me.txtTotal_ventanilla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(378, 512)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 38)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "PAGOS VENTANILLA"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_pagos
        '
        Me.txtTotal_pagos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_pagos.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_pagos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_pagos.ForeColor = System.Drawing.Color.White
        Me.txtTotal_pagos.Location = New System.Drawing.Point(678, 530)
        Me.txtTotal_pagos.Name = "txtTotal_pagos"
        Me.txtTotal_pagos.Size = New System.Drawing.Size(144, 20)
        Me.txtTotal_pagos.TabIndex = 18
        Me.txtTotal_pagos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(678, 512)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 38)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "TOTAL PAGOS"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_neto
        '
        Me.txtTotal_neto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_neto.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_neto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_neto.ForeColor = System.Drawing.Color.White
        Me.txtTotal_neto.Location = New System.Drawing.Point(19, 530)
        Me.txtTotal_neto.Name = "txtTotal_neto"
        Me.txtTotal_neto.Size = New System.Drawing.Size(144, 20)
        Me.txtTotal_neto.TabIndex = 20
        Me.txtTotal_neto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(19, 512)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(144, 38)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "TOTAL NETO"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_pendiente
        '
        Me.txtTotal_pendiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_pendiente.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_pendiente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_pendiente.ForeColor = System.Drawing.Color.White
        Me.txtTotal_pendiente.Location = New System.Drawing.Point(828, 530)
        Me.txtTotal_pendiente.Name = "txtTotal_pendiente"
        Me.txtTotal_pendiente.Size = New System.Drawing.Size(144, 20)
        Me.txtTotal_pendiente.TabIndex = 22
        Me.txtTotal_pendiente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(828, 512)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(144, 38)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "PAGOS PENDIENTES"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.cmdBuscarPeriodo)
        Me.GroupBox3.Controls.Add(Me.txtPeriodo)
        Me.GroupBox3.Controls.Add(Me.txtDescripcion_periodo)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 35)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(967, 42)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'cmdBuscarPeriodo
        '
        Me.cmdBuscarPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarPeriodo.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarPeriodo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarPeriodo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarPeriodo.ImageKey = "(ninguno)"
        Me.cmdBuscarPeriodo.Location = New System.Drawing.Point(169, 15)
        Me.cmdBuscarPeriodo.Name = "cmdBuscarPeriodo"
        Me.cmdBuscarPeriodo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarPeriodo.TabIndex = 14
        Me.cmdBuscarPeriodo.TabStop = False
        Me.cmdBuscarPeriodo.UseVisualStyleBackColor = False
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(95, 14)
        Me.txtPeriodo.Mask = "00/0000-00"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(70, 20)
        Me.txtPeriodo.TabIndex = 0
        '
        'txtDescripcion_periodo
        '
        Me.txtDescripcion_periodo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtDescripcion_periodo.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtDescripcion_periodo.Location = New System.Drawing.Point(201, 14)
        Me.txtDescripcion_periodo.Name = "txtDescripcion_periodo"
        Me.txtDescripcion_periodo.Size = New System.Drawing.Size(754, 20)
        Me.txtDescripcion_periodo.TabIndex = 3
        Me.txtDescripcion_periodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(7, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "LIQUIDACION"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.FormatoArchivoToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 551)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 24
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton1, Me.ToolStripSeparator1, Me.ModificarToolStripButton1, Me.ToolStripSeparator2, Me.BorrarToolStripButton1, Me.AnularToolStripButton1, Me.ToolStripSeparator3, Me.GrabarTXTToolStripButton1, Me.ToolStripSeparator4, Me.ExcelToolStripButton1, Me.ToolStripSeparator5, Me.ImprimirToolStripButton1, Me.ToolStripSeparator6, Me.SalirToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NuevoToolStripButton1
        '
        Me.NuevoToolStripButton1.Image = My.Resources.Resources.document_new
        Me.NuevoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton1.Name = "NuevoToolStripButton1"
        Me.NuevoToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.NuevoToolStripButton1.Text = "&Nuevo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarToolStripButton1
        '
        Me.ModificarToolStripButton1.Image = My.Resources.Resources.pencil
        Me.ModificarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarToolStripButton1.Name = "ModificarToolStripButton1"
        Me.ModificarToolStripButton1.Size = New System.Drawing.Size(78, 22)
        Me.ModificarToolStripButton1.Text = "&Modificar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarToolStripButton1
        '
        Me.BorrarToolStripButton1.Image = My.Resources.Resources.Cancelar
        Me.BorrarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton1.Name = "BorrarToolStripButton1"
        Me.BorrarToolStripButton1.Size = New System.Drawing.Size(59, 22)
        Me.BorrarToolStripButton1.Text = "&Borrar"
        '
        'AnularToolStripButton1
        '
        Me.AnularToolStripButton1.Image = My.Resources.Resources.document_error1
        Me.AnularToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AnularToolStripButton1.Name = "AnularToolStripButton1"
        Me.AnularToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.AnularToolStripButton1.Text = "&Anular"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'GrabarTXTToolStripButton1
        '
        Me.GrabarTXTToolStripButton1.Image = My.Resources.Resources.disk_blue
        Me.GrabarTXTToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrabarTXTToolStripButton1.Name = "GrabarTXTToolStripButton1"
        Me.GrabarTXTToolStripButton1.Size = New System.Drawing.Size(93, 22)
        Me.GrabarTXTToolStripButton1.Text = "&Generar .TXT"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ExcelToolStripButton1
        '
        Me.ExcelToolStripButton1.Image = My.Resources.Resources.Excel
        Me.ExcelToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExcelToolStripButton1.Name = "ExcelToolStripButton1"
        Me.ExcelToolStripButton1.Size = New System.Drawing.Size(164, 22)
        Me.ExcelToolStripButton1.Text = "&Exportar a Microsoft Excel"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ImprimirToolStripButton1
        '
        Me.ImprimirToolStripButton1.Image = My.Resources.Resources.Print
        Me.ImprimirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImprimirToolStripButton1.Name = "ImprimirToolStripButton1"
        Me.ImprimirToolStripButton1.Size = New System.Drawing.Size(73, 22)
        Me.ImprimirToolStripButton1.Text = "&Imprimir"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton1
        '
        Me.SalirToolStripButton1.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton1.Name = "SalirToolStripButton1"
        Me.SalirToolStripButton1.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton1.Text = "&Salir"
        '
        'FormatoArchivoToolStripStatusLabel2
        '
        Me.FormatoArchivoToolStripStatusLabel2.BackColor = System.Drawing.Color.Transparent
        Me.FormatoArchivoToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.FormatoArchivoToolStripStatusLabel2.Name = "FormatoArchivoToolStripStatusLabel2"
        Me.FormatoArchivoToolStripStatusLabel2.Size = New System.Drawing.Size(158, 19)
        Me.FormatoArchivoToolStripStatusLabel2.Text = "Macro Nuevo Formato 2021"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(63, 19)
        Me.ToolStripStatusLabel1.Text = "ESC > Salir"
        '
        'frmMovimientos_listas_pago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(984, 575)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.txtTotal_pendiente)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtTotal_neto)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtTotal_pagos)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTotal_ventanilla)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTotal_macro)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "frmMovimientos_listas_pago"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Listas de pago de sueldos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents lvcDetalle As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcLegajos As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTotal As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcNumero As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcComentarios As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents lvcNumero_convenio As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcFecha_generado As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtRegistros As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lvcGenerado As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtTotal As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lvc As System.Windows.Forms.ColumnHeader
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_macro As System.Windows.Forms.Label
    Friend WithEvents txtTotal_ventanilla As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_pagos As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_neto As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_pendiente As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBuscarPeriodo As System.Windows.Forms.Button
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDescripcion_periodo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lvcFecha_pago As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcForma_pago As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NuevoToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ModificarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents AnularToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GrabarTXTToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExcelToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimirToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents NuevoToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents AgregarGrupoToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ErroresToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dgcRenglon As DataGridViewTextBoxColumn
    Friend WithEvents dgcLegajo As DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_documento As DataGridViewTextBoxColumn
    Friend WithEvents dgcCuit As DataGridViewTextBoxColumn
    Friend WithEvents dgcCuenta As DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte As DataGridViewTextBoxColumn
    Friend WithEvents dgcGrupo As DataGridViewTextBoxColumn
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents FormatoArchivoToolStripStatusLabel2 As ToolStripStatusLabel
End Class
