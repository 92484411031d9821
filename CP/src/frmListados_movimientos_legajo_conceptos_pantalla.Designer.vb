<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_movimientos_legajo_conceptos_pantalla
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLiquidacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_liquidacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotal_monto = New System.Windows.Forms.Label()
        Me.txtTotal_cantidad = New System.Windows.Forms.Label()
        Me.txtTotal_importe = New System.Windows.Forms.Label()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Status.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(0, 700)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(100, 27)
        Me.cmdSalir.TabIndex = 10061
        Me.cmdSalir.Text = "&Salir                "
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodo, Me.dgcLiquidacion, Me.dgcDescripcion_liquidacion, Me.dgcSituacion, Me.dgcDescripcion_categoria, Me.dgcImporte, Me.dgcPorcentaje, Me.dgcPrecio, Me.dgcCantidad, Me.dgcMonto})
        Me.dg.Location = New System.Drawing.Point(12, 12)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(961, 485)
        Me.dg.TabIndex = 10062
        '
        'dgcPeriodo
        '
        Me.dgcPeriodo.DataPropertyName = "PERIODO"
        Me.dgcPeriodo.HeaderText = "PERIODO"
        Me.dgcPeriodo.Name = "dgcPeriodo"
        Me.dgcPeriodo.ReadOnly = True
        Me.dgcPeriodo.Width = 70
        '
        'dgcLiquidacion
        '
        Me.dgcLiquidacion.DataPropertyName = "LIQUIDACION"
        Me.dgcLiquidacion.HeaderText = "Nº LIQ."
        Me.dgcLiquidacion.Name = "dgcLiquidacion"
        Me.dgcLiquidacion.ReadOnly = True
        Me.dgcLiquidacion.Width = 70
        '
        'dgcDescripcion_liquidacion
        '
        Me.dgcDescripcion_liquidacion.DataPropertyName = "DESCRIPCION_LIQUIDACION"
        Me.dgcDescripcion_liquidacion.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion_liquidacion.Name = "dgcDescripcion_liquidacion"
        Me.dgcDescripcion_liquidacion.ReadOnly = True
        Me.dgcDescripcion_liquidacion.Width = 130
        '
        'dgcSituacion
        '
        Me.dgcSituacion.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacion.HeaderText = "SITUACION"
        Me.dgcSituacion.Name = "dgcSituacion"
        Me.dgcSituacion.ReadOnly = True
        Me.dgcSituacion.Width = 120
        '
        'dgcDescripcion_categoria
        '
        Me.dgcDescripcion_categoria.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcDescripcion_categoria.HeaderText = "CATEGORIA"
        Me.dgcDescripcion_categoria.Name = "dgcDescripcion_categoria"
        Me.dgcDescripcion_categoria.ReadOnly = True
        '
        'dgcImporte
        '
        Me.dgcImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "#,###,##0.00##"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.dgcImporte.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcImporte.HeaderText = "IMPORTE"
        Me.dgcImporte.Name = "dgcImporte"
        Me.dgcImporte.ReadOnly = True
        Me.dgcImporte.Width = 80
        '
        'dgcPorcentaje
        '
        Me.dgcPorcentaje.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "#,###,##0.00##"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.dgcPorcentaje.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcPorcentaje.HeaderText = "PORCENTAJE"
        Me.dgcPorcentaje.Name = "dgcPorcentaje"
        Me.dgcPorcentaje.ReadOnly = True
        Me.dgcPorcentaje.Width = 80
        '
        'dgcPrecio
        '
        Me.dgcPrecio.DataPropertyName = "PRECIO"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "#,###,##0.00##"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.dgcPrecio.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcPrecio.HeaderText = "UNITARIO"
        Me.dgcPrecio.Name = "dgcPrecio"
        Me.dgcPrecio.ReadOnly = True
        Me.dgcPrecio.Width = 80
        '
        'dgcCantidad
        '
        Me.dgcCantidad.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "#,###,##0.00##"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dgcCantidad.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcCantidad.HeaderText = "CANTIDAD"
        Me.dgcCantidad.Name = "dgcCantidad"
        Me.dgcCantidad.ReadOnly = True
        Me.dgcCantidad.Width = 80
        '
        'dgcMonto
        '
        Me.dgcMonto.DataPropertyName = "MONTO"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "#,###,##0.00##"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.dgcMonto.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcMonto.HeaderText = "MONTO"
        Me.dgcMonto.Name = "dgcMonto"
        Me.dgcMonto.ReadOnly = True
        Me.dgcMonto.Width = 80
        '
        'Status
        '
        Me.Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel})
        Me.Status.Location = New System.Drawing.Point(0, 538)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(984, 24)
        Me.Status.TabIndex = 10063
        Me.Status.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtTotal_monto)
        Me.Panel1.Controls.Add(Me.txtTotal_cantidad)
        Me.Panel1.Controls.Add(Me.txtTotal_importe)
        Me.Panel1.Location = New System.Drawing.Point(12, 503)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(961, 29)
        Me.Panel1.TabIndex = 10064
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(4, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "TOTALES"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTotal_monto
        '
        Me.txtTotal_monto.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_monto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_monto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_monto.ForeColor = System.Drawing.Color.White
        Me.txtTotal_monto.Location = New System.Drawing.Point(848, 1)
        Me.txtTotal_monto.Name = "txtTotal_monto"
        Me.txtTotal_monto.Size = New System.Drawing.Size(80, 24)
        Me.txtTotal_monto.TabIndex = 61
        Me.txtTotal_monto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_cantidad
        '
        Me.txtTotal_cantidad.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_cantidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_cantidad.ForeColor = System.Drawing.Color.White
        Me.txtTotal_cantidad.Location = New System.Drawing.Point(767, 1)
        Me.txtTotal_cantidad.Name = "txtTotal_cantidad"
        Me.txtTotal_cantidad.Size = New System.Drawing.Size(80, 24)
        Me.txtTotal_cantidad.TabIndex = 62
        Me.txtTotal_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_importe
        '
        Me.txtTotal_importe.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_importe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_importe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_importe.ForeColor = System.Drawing.Color.White
        Me.txtTotal_importe.Location = New System.Drawing.Point(528, 1)
        Me.txtTotal_importe.Name = "txtTotal_importe"
        Me.txtTotal_importe.Size = New System.Drawing.Size(80, 24)
        Me.txtTotal_importe.TabIndex = 67
        Me.txtTotal_importe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(71, 19)
        Me.RegistrosToolStripStatusLabel.Text = "Registros: 0"
        '
        'frmListadosMovimientosLegajosListadoConceptos_pantalla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.cmdSalir)
        Me.Name = "frmListadosMovimientosLegajosListadoConceptos_pantalla"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Listado por concepto"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Status.ResumeLayout(False)
        Me.Status.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents Status As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_monto As System.Windows.Forms.Label
    Friend WithEvents txtTotal_cantidad As System.Windows.Forms.Label
    Friend WithEvents txtTotal_importe As System.Windows.Forms.Label
    Friend WithEvents dgcPeriodo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLiquidacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_liquidacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSituacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_categoria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMonto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RegistrosToolStripStatusLabel As ToolStripStatusLabel
End Class
