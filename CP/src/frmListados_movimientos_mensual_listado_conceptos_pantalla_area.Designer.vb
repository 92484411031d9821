<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_movimientos_mensual_listado_conceptos_pantalla_area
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLiquidacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTotal_importe = New System.Windows.Forms.Label()
        Me.txtTotal_cantidad = New System.Windows.Forms.Label()
        Me.txtTotal_monto = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lv = New System.Windows.Forms.ListView()
        Me.lvc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDescripcion_area = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcLegajo, Me.dgcNombre, Me.dgcCuit, Me.dgcDescripcion_categoria, Me.dgcLiquidacion, Me.dgcImporte, Me.dgcPorcentaje, Me.dgcPrecio, Me.dgcCantidad, Me.dgcMonto})
        Me.dg.Location = New System.Drawing.Point(11, 112)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(961, 387)
        Me.dg.TabIndex = 4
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
        'dgcCuit
        '
        Me.dgcCuit.DataPropertyName = "CUIL"
        Me.dgcCuit.HeaderText = "CUIL"
        Me.dgcCuit.Name = "dgcCuit"
        Me.dgcCuit.ReadOnly = True
        Me.dgcCuit.Width = 80
        '
        'dgcDescripcion_categoria
        '
        Me.dgcDescripcion_categoria.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcDescripcion_categoria.HeaderText = "CATEGORIA"
        Me.dgcDescripcion_categoria.Name = "dgcDescripcion_categoria"
        Me.dgcDescripcion_categoria.ReadOnly = True
        Me.dgcDescripcion_categoria.Width = 130
        '
        'dgcLiquidacion
        '
        Me.dgcLiquidacion.DataPropertyName = "LIQUIDACION"
        Me.dgcLiquidacion.HeaderText = "Nº LIQ."
        Me.dgcLiquidacion.Name = "dgcLiquidacion"
        Me.dgcLiquidacion.ReadOnly = True
        Me.dgcLiquidacion.Width = 80
        '
        'dgcImporte
        '
        Me.dgcImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "#,###,##0.00##"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.dgcImporte.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgcImporte.HeaderText = "IMPORTE"
        Me.dgcImporte.Name = "dgcImporte"
        Me.dgcImporte.ReadOnly = True
        Me.dgcImporte.Width = 80
        '
        'dgcPorcentaje
        '
        Me.dgcPorcentaje.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "#,###,##0.00#"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.dgcPorcentaje.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcPorcentaje.HeaderText = "PORCENTAJE"
        Me.dgcPorcentaje.Name = "dgcPorcentaje"
        Me.dgcPorcentaje.ReadOnly = True
        Me.dgcPorcentaje.Width = 80
        '
        'dgcPrecio
        '
        Me.dgcPrecio.DataPropertyName = "PRECIO"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "#,###,##0.00##"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.dgcPrecio.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcPrecio.HeaderText = "UNITARIO"
        Me.dgcPrecio.Name = "dgcPrecio"
        Me.dgcPrecio.ReadOnly = True
        Me.dgcPrecio.Width = 80
        '
        'dgcCantidad
        '
        Me.dgcCantidad.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "#,###,##0.00##"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.dgcCantidad.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcCantidad.HeaderText = "CANTIDAD"
        Me.dgcCantidad.Name = "dgcCantidad"
        Me.dgcCantidad.ReadOnly = True
        Me.dgcCantidad.Width = 80
        '
        'dgcMonto
        '
        Me.dgcMonto.DataPropertyName = "MONTO"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "#,###,##0.00##"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.dgcMonto.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcMonto.HeaderText = "MONTO"
        Me.dgcMonto.Name = "dgcMonto"
        Me.dgcMonto.ReadOnly = True
        Me.dgcMonto.Width = 80
        '
        'txtTotal_importe
        '
        Me.txtTotal_importe.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_importe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_importe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_importe.ForeColor = System.Drawing.Color.White
        Me.txtTotal_importe.Location = New System.Drawing.Point(517, 0)
        Me.txtTotal_importe.Name = "txtTotal_importe"
        Me.txtTotal_importe.Size = New System.Drawing.Size(90, 20)
        Me.txtTotal_importe.TabIndex = 73
        Me.txtTotal_importe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_cantidad
        '
        Me.txtTotal_cantidad.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_cantidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_cantidad.ForeColor = System.Drawing.Color.White
        Me.txtTotal_cantidad.Location = New System.Drawing.Point(763, 0)
        Me.txtTotal_cantidad.Name = "txtTotal_cantidad"
        Me.txtTotal_cantidad.Size = New System.Drawing.Size(85, 20)
        Me.txtTotal_cantidad.TabIndex = 72
        Me.txtTotal_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_monto
        '
        Me.txtTotal_monto.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_monto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_monto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_monto.ForeColor = System.Drawing.Color.White
        Me.txtTotal_monto.Location = New System.Drawing.Point(844, 0)
        Me.txtTotal_monto.Name = "txtTotal_monto"
        Me.txtTotal_monto.Size = New System.Drawing.Size(90, 20)
        Me.txtTotal_monto.TabIndex = 71
        Me.txtTotal_monto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "TOTALES"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtTotal_cantidad)
        Me.Panel1.Controls.Add(Me.txtTotal_monto)
        Me.Panel1.Controls.Add(Me.txtTotal_importe)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(11, 505)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(961, 24)
        Me.Panel1.TabIndex = 80
        '
        'lv
        '
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvc, Me.lvcCodigo, Me.lvcDescripcion_area})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(11, 12)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(961, 94)
        Me.lv.TabIndex = 158
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'lvc
        '
        Me.lvc.Text = ""
        Me.lvc.Width = 30
        '
        'lvcCodigo
        '
        Me.lvcCodigo.Text = "CODIGO"
        Me.lvcCodigo.Width = 100
        '
        'lvcDescripcion_area
        '
        Me.lvcDescripcion_area.Text = "DESCRIPCION"
        Me.lvcDescripcion_area.Width = 400
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(0, 700)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(114, 27)
        Me.cmdSalir.TabIndex = 160
        Me.cmdSalir.Text = "&Salir                "
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 163
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(62, 19)
        Me.ToolStripStatusLabel1.Text = "ESC->Salir"
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(71, 19)
        Me.RegistrosToolStripStatusLabel.Text = "Registros: 0"
        '
        'frmListados_movimientos_mensual_listado_conceptos_pantalla_area
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.lv)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dg)
        Me.Name = "frmListados_movimientos_mensual_listado_conceptos_pantalla_area"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Listado por concepto agrupado por area"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents txtTotal_importe As System.Windows.Forms.Label
    Friend WithEvents txtTotal_cantidad As System.Windows.Forms.Label
    Friend WithEvents txtTotal_monto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents lvc As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcDescripcion_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgcLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCuit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_categoria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLiquidacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMonto As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
