<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Listados_movimientos_ventas_por_tipo_debito_fiscal_pantalla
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
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dgc1Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Neto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dgcRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_comprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc1Letra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc2Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_gravado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImpote_total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TituloToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        Me.dg1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgc1Tipo, Me.dgc1Descripcion, Me.dgc1Neto, Me.IVA, Me.dgc1Total})
        Me.dg1.Location = New System.Drawing.Point(0, 59)
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(984, 209)
        Me.dg1.TabIndex = 0
        '
        'dgc1Tipo
        '
        Me.dgc1Tipo.DataPropertyName = "TIPO"
        Me.dgc1Tipo.Frozen = True
        Me.dgc1Tipo.HeaderText = "TIPO"
        Me.dgc1Tipo.Name = "dgc1Tipo"
        Me.dgc1Tipo.ReadOnly = True
        '
        'dgc1Descripcion
        '
        Me.dgc1Descripcion.DataPropertyName = "DESCRIPCION"
        Me.dgc1Descripcion.DividerWidth = 1
        Me.dgc1Descripcion.Frozen = True
        Me.dgc1Descripcion.HeaderText = "DESCRIPCION"
        Me.dgc1Descripcion.Name = "dgc1Descripcion"
        Me.dgc1Descripcion.ReadOnly = True
        Me.dgc1Descripcion.Width = 300
        '
        'dgc1Neto
        '
        Me.dgc1Neto.DataPropertyName = "SUM_NETO"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "###,###,##0.00"
        Me.dgc1Neto.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgc1Neto.HeaderText = "NETO"
        Me.dgc1Neto.Name = "dgc1Neto"
        Me.dgc1Neto.ReadOnly = True
        '
        'IVA
        '
        Me.IVA.DataPropertyName = "SUM_IVA"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "###,###,##0.00"
        Me.IVA.DefaultCellStyle = DataGridViewCellStyle2
        Me.IVA.HeaderText = "IVA"
        Me.IVA.Name = "IVA"
        Me.IVA.ReadOnly = True
        '
        'dgc1Total
        '
        Me.dgc1Total.DataPropertyName = "SUM_TOTAL"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "###,###,##0.00"
        Me.dgc1Total.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgc1Total.HeaderText = "TOTAL"
        Me.dgc1Total.Name = "dgc1Total"
        Me.dgc1Total.ReadOnly = True
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        Me.dg2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRegistro, Me.dgcFecha, Me.dgcTipo_comprobante, Me.dgc1Letra, Me.dgcNumero1, Me.dgcNumero2, Me.dgcNombre, Me.dgc2Descripcion, Me.dgcImporte_gravado, Me.dgcImporte_iva, Me.dgcImpote_total})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg2.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg2.Location = New System.Drawing.Point(0, 292)
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dg2.Size = New System.Drawing.Size(984, 243)
        Me.dg2.TabIndex = 1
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
        'dgcFecha
        '
        Me.dgcFecha.DataPropertyName = "FECHA_CONTABLE"
        DataGridViewCellStyle7.Format = "d"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.dgcFecha.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcFecha.Frozen = True
        Me.dgcFecha.HeaderText = "FECHA CONTABLE"
        Me.dgcFecha.Name = "dgcFecha"
        Me.dgcFecha.ReadOnly = True
        Me.dgcFecha.Width = 120
        '
        'dgcTipo_comprobante
        '
        Me.dgcTipo_comprobante.DataPropertyName = "DESCRIPCION_TIPO_COMPROBANTE"
        Me.dgcTipo_comprobante.Frozen = True
        Me.dgcTipo_comprobante.HeaderText = "TIPO COMPROBANTE"
        Me.dgcTipo_comprobante.Name = "dgcTipo_comprobante"
        Me.dgcTipo_comprobante.ReadOnly = True
        Me.dgcTipo_comprobante.Width = 140
        '
        'dgc1Letra
        '
        Me.dgc1Letra.DataPropertyName = "LETRA"
        Me.dgc1Letra.Frozen = True
        Me.dgc1Letra.HeaderText = "LETRA"
        Me.dgc1Letra.Name = "dgc1Letra"
        Me.dgc1Letra.ReadOnly = True
        '
        'dgcNumero1
        '
        Me.dgcNumero1.DataPropertyName = "NUMERO1"
        DataGridViewCellStyle8.Format = "00000"
        Me.dgcNumero1.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcNumero1.Frozen = True
        Me.dgcNumero1.HeaderText = "PUNTO DE VENTA"
        Me.dgcNumero1.Name = "dgcNumero1"
        Me.dgcNumero1.ReadOnly = True
        Me.dgcNumero1.Width = 120
        '
        'dgcNumero2
        '
        Me.dgcNumero2.DataPropertyName = "NUMERO2"
        DataGridViewCellStyle9.Format = "00000000"
        Me.dgcNumero2.DefaultCellStyle = DataGridViewCellStyle9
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
        'dgc2Descripcion
        '
        Me.dgc2Descripcion.DataPropertyName = "DESCRIPCION"
        Me.dgc2Descripcion.Frozen = True
        Me.dgc2Descripcion.HeaderText = "DESCRIPCION"
        Me.dgc2Descripcion.Name = "dgc2Descripcion"
        Me.dgc2Descripcion.ReadOnly = True
        Me.dgc2Descripcion.Width = 250
        '
        'dgcImporte_gravado
        '
        Me.dgcImporte_gravado.DataPropertyName = "IMPORTE_NETO"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "###,###,##0.00"
        Me.dgcImporte_gravado.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcImporte_gravado.HeaderText = "NETO"
        Me.dgcImporte_gravado.Name = "dgcImporte_gravado"
        Me.dgcImporte_gravado.ReadOnly = True
        '
        'dgcImporte_iva
        '
        Me.dgcImporte_iva.DataPropertyName = "IMPORTE_IVA"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "###,###,##0.00"
        Me.dgcImporte_iva.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgcImporte_iva.HeaderText = "IVA"
        Me.dgcImporte_iva.Name = "dgcImporte_iva"
        Me.dgcImporte_iva.ReadOnly = True
        '
        'dgcImpote_total
        '
        Me.dgcImpote_total.DataPropertyName = "IMPORTE_TOTAL"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "#,###,##0.00"
        Me.dgcImpote_total.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcImpote_total.HeaderText = "TOTAL"
        Me.dgcImpote_total.Name = "dgcImpote_total"
        Me.dgcImpote_total.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(0, 270)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(984, 23)
        Me.Label8.TabIndex = 10128
        Me.Label8.Text = "COMPROBANTES"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(984, 23)
        Me.Label1.TabIndex = 10129
        Me.Label1.Text = "CONCEPTOS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.txtTitulo.TabIndex = 10130
        Me.txtTitulo.Text = "LISTADO DE COMPROBANTES DE VENTA POR TIPO DEBITO FISCAL"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel, Me.TituloToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 10131
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(62, 19)
        Me.ToolStripStatusLabel1.Text = "ESC->Salir"
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.RegistrosToolStripStatusLabel.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(75, 19)
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: "
        '
        'TituloToolStripStatusLabel
        '
        Me.TituloToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.TituloToolStripStatusLabel.Name = "TituloToolStripStatusLabel"
        Me.TituloToolStripStatusLabel.Size = New System.Drawing.Size(235, 19)
        Me.TituloToolStripStatusLabel.Text = "                                                                            "
        '
        'frmLI_Listados_movimientos_ventas_por_tipo_debito_fiscal_pantalla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label8)
        Me.KeyPreview = True
        Me.Name = "frmLI_Listados_movimientos_ventas_facturas_por_tipo_debito_fiscal_pantalla"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Listado de comprobantes de venta por tipo débito fiscal"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TituloToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgcRegistro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_comprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Letra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte_gravado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImpote_total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Neto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Total As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
