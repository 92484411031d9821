<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Buscar_compras_factura2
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAnulado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_comprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero_proveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_condicion_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre_jurisdiccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCondicion_venta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRegistro, Me.dgcAnulado, Me.dgcFecha, Me.dgcTipo_comprobante, Me.dgcNumero1, Me.dgcNumero2, Me.dgcNombre, Me.dgcNumero_proveedor, Me.dgcTipo_condicion_iva, Me.dgcTipo_documento, Me.dgcNumero_documento, Me.dgcNombre_jurisdiccion, Me.dgcCondicion_venta, Me.dgcTotal, Me.dgcDescripcion})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle2
        Me.dg.Location = New System.Drawing.Point(0, 4)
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
        Me.dg.Size = New System.Drawing.Size(984, 457)
        Me.dg.TabIndex = 0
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
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.dgcFecha.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcFecha.HeaderText = "FECHA"
        Me.dgcFecha.Name = "dgcFecha"
        Me.dgcFecha.ReadOnly = True
        '
        'dgcTipo_comprobante
        '
        Me.dgcTipo_comprobante.DataPropertyName = "TIPO_COMPROBANTE"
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
        Me.dgcNumero1.HeaderText = "PUNTO VENTA"
        Me.dgcNumero1.Name = "dgcNumero1"
        Me.dgcNumero1.ReadOnly = True
        Me.dgcNumero1.Width = 70
        '
        'dgcNumero2
        '
        Me.dgcNumero2.DataPropertyName = "NUMERO2"
        DataGridViewCellStyle6.Format = "00000000"
        Me.dgcNumero2.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcNumero2.HeaderText = "NUMERO"
        Me.dgcNumero2.Name = "dgcNumero2"
        Me.dgcNumero2.ReadOnly = True
        Me.dgcNumero2.Width = 80
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 200
        '
        'dgcNumero_proveedor
        '
        Me.dgcNumero_proveedor.DataPropertyName = "NUMERO_PROVEEDOR"
        Me.dgcNumero_proveedor.HeaderText = "Nº PROVEEDOR"
        Me.dgcNumero_proveedor.Name = "dgcNumero_proveedor"
        Me.dgcNumero_proveedor.ReadOnly = True
        '
        'dgcTipo_condicion_iva
        '
        Me.dgcTipo_condicion_iva.DataPropertyName = "DESCRIPCION_TIPO_CONDICION_IVA"
        Me.dgcTipo_condicion_iva.HeaderText = "CONDICION IVA"
        Me.dgcTipo_condicion_iva.Name = "dgcTipo_condicion_iva"
        Me.dgcTipo_condicion_iva.ReadOnly = True
        Me.dgcTipo_condicion_iva.Width = 200
        '
        'dgcTipo_documento
        '
        Me.dgcTipo_documento.DataPropertyName = "TIPO_DOCUMENTO"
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
        'dgcNombre_jurisdiccion
        '
        Me.dgcNombre_jurisdiccion.DataPropertyName = "NOMBRE_JURISDICCION"
        Me.dgcNombre_jurisdiccion.HeaderText = "JURISDICCION"
        Me.dgcNombre_jurisdiccion.Name = "dgcNombre_jurisdiccion"
        Me.dgcNombre_jurisdiccion.ReadOnly = True
        Me.dgcNombre_jurisdiccion.Width = 170
        '
        'dgcCondicion_venta
        '
        Me.dgcCondicion_venta.DataPropertyName = "DESCRIPCION_TIPO_CONDICION_VENTA"
        Me.dgcCondicion_venta.HeaderText = "CONDICION VENTA"
        Me.dgcCondicion_venta.Name = "dgcCondicion_venta"
        Me.dgcCondicion_venta.ReadOnly = True
        Me.dgcCondicion_venta.Width = 130
        '
        'dgcTotal
        '
        Me.dgcTotal.DataPropertyName = "IMPORTE_TOTAL"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "#,###,##0.00"
        Me.dgcTotal.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcTotal.HeaderText = "TOTAL"
        Me.dgcTotal.Name = "dgcTotal"
        Me.dgcTotal.ReadOnly = True
        '
        'dgcDescripcion
        '
        Me.dgcDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion.Name = "dgcDescripcion"
        Me.dgcDescripcion.ReadOnly = True
        Me.dgcDescripcion.Width = 3000
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 508)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(867, 473)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(105, 28)
        Me.cmdCancelar.TabIndex = 15
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAceptar.Location = New System.Drawing.Point(756, 473)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(105, 28)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'frmBuscar_compras_factura2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(984, 532)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.dg)
        Me.KeyPreview = True
        Me.Name = "frmBuscar_compras_factura2"
        Me.Text = "Buscar comprobante"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents dgcRegistro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAnulado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_comprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_proveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_condicion_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre_jurisdiccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCondicion_venta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
