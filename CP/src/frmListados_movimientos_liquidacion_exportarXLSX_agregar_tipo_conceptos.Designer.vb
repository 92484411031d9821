<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_movimientos_liquidacion_exportarXLSX_agregar_tipo_conceptos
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
        Me.chkTotalizaCantidad = New System.Windows.Forms.CheckBox()
        Me.chkTotalizaPrecio = New System.Windows.Forms.CheckBox()
        Me.chkTotalizaPorcentaje = New System.Windows.Forms.CheckBox()
        Me.chkTotalizaImporte = New System.Windows.Forms.CheckBox()
        Me.chkTotalizaMonto = New System.Windows.Forms.CheckBox()
        Me.chkMonto = New System.Windows.Forms.CheckBox()
        Me.chkImporte = New System.Windows.Forms.CheckBox()
        Me.chkPorcentaje = New System.Windows.Forms.CheckBox()
        Me.chkPrecio = New System.Windows.Forms.CheckBox()
        Me.chkCantidad = New System.Windows.Forms.CheckBox()
        Me.txtTipo = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkTotalizaCantidad
        '
        Me.chkTotalizaCantidad.AutoSize = True
        Me.chkTotalizaCantidad.Location = New System.Drawing.Point(397, 199)
        Me.chkTotalizaCantidad.Name = "chkTotalizaCantidad"
        Me.chkTotalizaCantidad.Size = New System.Drawing.Size(107, 17)
        Me.chkTotalizaCantidad.TabIndex = 13
        Me.chkTotalizaCantidad.Text = "Totaliza cantidad"
        Me.chkTotalizaCantidad.UseVisualStyleBackColor = True
        '
        'chkTotalizaPrecio
        '
        Me.chkTotalizaPrecio.AutoSize = True
        Me.chkTotalizaPrecio.Location = New System.Drawing.Point(397, 176)
        Me.chkTotalizaPrecio.Name = "chkTotalizaPrecio"
        Me.chkTotalizaPrecio.Size = New System.Drawing.Size(95, 17)
        Me.chkTotalizaPrecio.TabIndex = 12
        Me.chkTotalizaPrecio.Text = "Totaliza precio"
        Me.chkTotalizaPrecio.UseVisualStyleBackColor = True
        '
        'chkTotalizaPorcentaje
        '
        Me.chkTotalizaPorcentaje.AutoSize = True
        Me.chkTotalizaPorcentaje.Location = New System.Drawing.Point(397, 153)
        Me.chkTotalizaPorcentaje.Name = "chkTotalizaPorcentaje"
        Me.chkTotalizaPorcentaje.Size = New System.Drawing.Size(116, 17)
        Me.chkTotalizaPorcentaje.TabIndex = 11
        Me.chkTotalizaPorcentaje.Text = "Totaliza porcentaje"
        Me.chkTotalizaPorcentaje.UseVisualStyleBackColor = True
        '
        'chkTotalizaImporte
        '
        Me.chkTotalizaImporte.AutoSize = True
        Me.chkTotalizaImporte.Location = New System.Drawing.Point(397, 130)
        Me.chkTotalizaImporte.Name = "chkTotalizaImporte"
        Me.chkTotalizaImporte.Size = New System.Drawing.Size(100, 17)
        Me.chkTotalizaImporte.TabIndex = 10
        Me.chkTotalizaImporte.Text = "Totaliza importe"
        Me.chkTotalizaImporte.UseVisualStyleBackColor = True
        '
        'chkTotalizaMonto
        '
        Me.chkTotalizaMonto.AutoSize = True
        Me.chkTotalizaMonto.Location = New System.Drawing.Point(397, 107)
        Me.chkTotalizaMonto.Name = "chkTotalizaMonto"
        Me.chkTotalizaMonto.Size = New System.Drawing.Size(95, 17)
        Me.chkTotalizaMonto.TabIndex = 9
        Me.chkTotalizaMonto.Text = "Totaliza monto"
        Me.chkTotalizaMonto.UseVisualStyleBackColor = True
        '
        'chkMonto
        '
        Me.chkMonto.AutoSize = True
        Me.chkMonto.Location = New System.Drawing.Point(18, 111)
        Me.chkMonto.Name = "chkMonto"
        Me.chkMonto.Size = New System.Drawing.Size(56, 17)
        Me.chkMonto.TabIndex = 0
        Me.chkMonto.Text = "Monto"
        Me.chkMonto.UseVisualStyleBackColor = True
        '
        'chkImporte
        '
        Me.chkImporte.AutoSize = True
        Me.chkImporte.Location = New System.Drawing.Point(18, 134)
        Me.chkImporte.Name = "chkImporte"
        Me.chkImporte.Size = New System.Drawing.Size(61, 17)
        Me.chkImporte.TabIndex = 2
        Me.chkImporte.Text = "Importe"
        Me.chkImporte.UseVisualStyleBackColor = True
        '
        'chkPorcentaje
        '
        Me.chkPorcentaje.AutoSize = True
        Me.chkPorcentaje.Location = New System.Drawing.Point(18, 157)
        Me.chkPorcentaje.Name = "chkPorcentaje"
        Me.chkPorcentaje.Size = New System.Drawing.Size(77, 17)
        Me.chkPorcentaje.TabIndex = 4
        Me.chkPorcentaje.Text = "Porcentaje"
        Me.chkPorcentaje.UseVisualStyleBackColor = True
        '
        'chkPrecio
        '
        Me.chkPrecio.AutoSize = True
        Me.chkPrecio.Location = New System.Drawing.Point(18, 180)
        Me.chkPrecio.Name = "chkPrecio"
        Me.chkPrecio.Size = New System.Drawing.Size(56, 17)
        Me.chkPrecio.TabIndex = 6
        Me.chkPrecio.Text = "Precio"
        Me.chkPrecio.UseVisualStyleBackColor = True
        '
        'chkCantidad
        '
        Me.chkCantidad.AutoSize = True
        Me.chkCantidad.Location = New System.Drawing.Point(18, 203)
        Me.chkCantidad.Name = "chkCantidad"
        Me.chkCantidad.Size = New System.Drawing.Size(68, 17)
        Me.chkCantidad.TabIndex = 8
        Me.chkCantidad.Text = "Cantidad"
        Me.chkCantidad.UseVisualStyleBackColor = True
        '
        'txtTipo
        '
        Me.txtTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo.FormattingEnabled = True
        Me.txtTipo.Location = New System.Drawing.Point(12, 42)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(501, 21)
        Me.txtTipo.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdAceptar)
        Me.Panel2.Location = New System.Drawing.Point(0, 254)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(520, 50)
        Me.Panel2.TabIndex = 69
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(418, 12)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.cmdAceptar.Location = New System.Drawing.Point(322, 12)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(90, 28)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 305)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(520, 22)
        Me.StatusStrip1.TabIndex = 70
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(92, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Cancelar"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(498, 18)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Indique el tipo de los conceptos a incluir"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(9, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(498, 18)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = "Indique el campo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmListadosMovimientosExportarLiquidacionXLSX_AgregarTipoConceptos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(520, 327)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTipo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkTotalizaCantidad)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.chkTotalizaPrecio)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.chkTotalizaPorcentaje)
        Me.Controls.Add(Me.chkTotalizaImporte)
        Me.Controls.Add(Me.chkTotalizaMonto)
        Me.Controls.Add(Me.chkMonto)
        Me.Controls.Add(Me.chkCantidad)
        Me.Controls.Add(Me.chkImporte)
        Me.Controls.Add(Me.chkPrecio)
        Me.Controls.Add(Me.chkPorcentaje)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmListadosMovimientosExportarLiquidacionXLSX_AgregarTipoConceptos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Agregar grupo"
        Me.Panel2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkTotalizaCantidad As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalizaPrecio As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalizaPorcentaje As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalizaImporte As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalizaMonto As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonto As System.Windows.Forms.CheckBox
    Friend WithEvents chkImporte As System.Windows.Forms.CheckBox
    Friend WithEvents chkPorcentaje As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrecio As System.Windows.Forms.CheckBox
    Friend WithEvents chkCantidad As System.Windows.Forms.CheckBox
    Friend WithEvents txtTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
