<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Listados_744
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Listados_744))
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcRenglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_comprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero_recibo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtRetenciones = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDevoluciones = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSaldo = New System.Windows.Forms.Label()
        Me.txtSaldos = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ProcesarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.QuitarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ErroresToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(91, 43)
        Me.txtPeriodo.Mask = "00/0000"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(63, 20)
        Me.txtPeriodo.TabIndex = 0
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(659, 168)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(114, 28)
        Me.cmdSalir.TabIndex = 3
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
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
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRenglon, Me.dgcLegajo, Me.dgcNombre, Me.dgcTipo_comprobante, Me.dgcFecha, Me.dgcNumero_recibo, Me.dgcRetencion, Me.Column1})
        Me.dg.Location = New System.Drawing.Point(12, 72)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(869, 414)
        Me.dg.TabIndex = 14
        '
        'dgcRenglon
        '
        Me.dgcRenglon.DataPropertyName = "GRID_RENGLON"
        Me.dgcRenglon.HeaderText = "RENGLON"
        Me.dgcRenglon.Name = "dgcRenglon"
        Me.dgcRenglon.ReadOnly = True
        '
        'dgcLegajo
        '
        Me.dgcLegajo.DataPropertyName = "GRID_LEGAJO"
        Me.dgcLegajo.HeaderText = "LEGAJO"
        Me.dgcLegajo.Name = "dgcLegajo"
        Me.dgcLegajo.ReadOnly = True
        Me.dgcLegajo.Width = 80
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "GRID_NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 200
        '
        'dgcTipo_comprobante
        '
        Me.dgcTipo_comprobante.DataPropertyName = "GRID_TIPO_RETENCION"
        Me.dgcTipo_comprobante.HeaderText = "TIPO"
        Me.dgcTipo_comprobante.Name = "dgcTipo_comprobante"
        Me.dgcTipo_comprobante.ReadOnly = True
        '
        'dgcFecha
        '
        Me.dgcFecha.DataPropertyName = "GRID_FECHA"
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.dgcFecha.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcFecha.HeaderText = "FECHA"
        Me.dgcFecha.Name = "dgcFecha"
        Me.dgcFecha.ReadOnly = True
        '
        'dgcNumero_recibo
        '
        Me.dgcNumero_recibo.DataPropertyName = "GRID_NUMERO_RECIBO"
        Me.dgcNumero_recibo.HeaderText = "Nº RECIBO"
        Me.dgcNumero_recibo.Name = "dgcNumero_recibo"
        Me.dgcNumero_recibo.ReadOnly = True
        '
        'dgcRetencion
        '
        Me.dgcRetencion.DataPropertyName = "GRID_IMPORTE_RETENCION"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.dgcRetencion.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcRetencion.HeaderText = "RETENCION"
        Me.dgcRetencion.Name = "dgcRetencion"
        Me.dgcRetencion.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 1000
        '
        'txtRetenciones
        '
        Me.txtRetenciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRetenciones.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtRetenciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRetenciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetenciones.ForeColor = System.Drawing.Color.White
        Me.txtRetenciones.Location = New System.Drawing.Point(12, 517)
        Me.txtRetenciones.Name = "txtRetenciones"
        Me.txtRetenciones.Size = New System.Drawing.Size(128, 26)
        Me.txtRetenciones.TabIndex = 60
        Me.txtRetenciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(12, 501)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 42)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "RETENCIONES"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDevoluciones
        '
        Me.txtDevoluciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDevoluciones.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtDevoluciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDevoluciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevoluciones.ForeColor = System.Drawing.Color.White
        Me.txtDevoluciones.Location = New System.Drawing.Point(146, 517)
        Me.txtDevoluciones.Name = "txtDevoluciones"
        Me.txtDevoluciones.Size = New System.Drawing.Size(128, 26)
        Me.txtDevoluciones.TabIndex = 62
        Me.txtDevoluciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(146, 501)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 42)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "DEVOLUCIONES"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSaldo
        '
        Me.txtSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSaldo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtSaldo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo.ForeColor = System.Drawing.Color.White
        Me.txtSaldo.Location = New System.Drawing.Point(753, 517)
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.Size = New System.Drawing.Size(128, 26)
        Me.txtSaldo.TabIndex = 64
        Me.txtSaldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSaldos
        '
        Me.txtSaldos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSaldos.BackColor = System.Drawing.Color.White
        Me.txtSaldos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSaldos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldos.ForeColor = System.Drawing.Color.Navy
        Me.txtSaldos.Location = New System.Drawing.Point(753, 501)
        Me.txtSaldos.Name = "txtSaldos"
        Me.txtSaldos.Size = New System.Drawing.Size(128, 42)
        Me.txtSaldos.TabIndex = 65
        Me.txtSaldos.Text = "SALDO"
        Me.txtSaldos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 546)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(894, 24)
        Me.StatusStrip1.TabIndex = 66
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.RegistrosToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(82, 19)
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: 0"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProcesarToolStripButton, Me.QuitarToolStripButton1, Me.ToolStripSeparator3, Me.ExportarToolStripButton, Me.ToolStripSeparator1, Me.ErroresToolStripButton, Me.ToolStripSeparator2, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(894, 25)
        Me.ToolStrip1.TabIndex = 71
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ProcesarToolStripButton
        '
        Me.ProcesarToolStripButton.Image = CType(resources.GetObject("ProcesarToolStripButton.Image"), System.Drawing.Image)
        Me.ProcesarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ProcesarToolStripButton.Name = "ProcesarToolStripButton"
        Me.ProcesarToolStripButton.Size = New System.Drawing.Size(72, 22)
        Me.ProcesarToolStripButton.Text = "&Procesar"
        '
        'QuitarToolStripButton1
        '
        Me.QuitarToolStripButton1.Image = My.Resources.Resources.delete
        Me.QuitarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.QuitarToolStripButton1.Name = "QuitarToolStripButton1"
        Me.QuitarToolStripButton1.Size = New System.Drawing.Size(60, 22)
        Me.QuitarToolStripButton1.Text = "&Quitar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ExportarToolStripButton
        '
        Me.ExportarToolStripButton.Image = My.Resources.Resources.disk_blue
        Me.ExportarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportarToolStripButton.Name = "ExportarToolStripButton"
        Me.ExportarToolStripButton.Size = New System.Drawing.Size(70, 22)
        Me.ExportarToolStripButton.Text = "&Exportar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ErroresToolStripButton
        '
        Me.ErroresToolStripButton.Image = My.Resources.Resources.Alert33
        Me.ErroresToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ErroresToolStripButton.Name = "ErroresToolStripButton"
        Me.ErroresToolStripButton.Size = New System.Drawing.Size(63, 22)
        Me.ErroresToolStripButton.Text = "&Errores"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(12, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "PERIODO"
        '
        'frmSJ_Listados_744
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(894, 570)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtSaldo)
        Me.Controls.Add(Me.txtSaldos)
        Me.Controls.Add(Me.txtDevoluciones)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtRetenciones)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.cmdSalir)
        Me.Name = "frmSJ_Listados_744"
        Me.Text = "Exportar a SICORE"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents txtRetenciones As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDevoluciones As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSaldo As System.Windows.Forms.Label
    Friend WithEvents txtSaldos As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ProcesarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErroresToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuitarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgcRenglon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_comprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_recibo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator

End Class
