<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_movimientos_liquidacion_exportarXLSX_agregar_campos_opcion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListados_movimientos_liquidacion_exportarXLSX_agregar_campos_opcion))
        Me.chkMonto = New System.Windows.Forms.CheckBox()
        Me.chkImporte = New System.Windows.Forms.CheckBox()
        Me.chkPorcentaje = New System.Windows.Forms.CheckBox()
        Me.chkPrecio = New System.Windows.Forms.CheckBox()
        Me.chkCantidad = New System.Windows.Forms.CheckBox()
        Me.chkTipos = New System.Windows.Forms.CheckedListBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.TodoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.NadaToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkMonto
        '
        Me.chkMonto.AutoSize = True
        Me.chkMonto.Checked = True
        Me.chkMonto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonto.Location = New System.Drawing.Point(4, 281)
        Me.chkMonto.Name = "chkMonto"
        Me.chkMonto.Size = New System.Drawing.Size(56, 17)
        Me.chkMonto.TabIndex = 1
        Me.chkMonto.Text = "Monto"
        Me.chkMonto.UseVisualStyleBackColor = True
        '
        'chkImporte
        '
        Me.chkImporte.AutoSize = True
        Me.chkImporte.Location = New System.Drawing.Point(4, 304)
        Me.chkImporte.Name = "chkImporte"
        Me.chkImporte.Size = New System.Drawing.Size(61, 17)
        Me.chkImporte.TabIndex = 2
        Me.chkImporte.Text = "Importe"
        Me.chkImporte.UseVisualStyleBackColor = True
        '
        'chkPorcentaje
        '
        Me.chkPorcentaje.AutoSize = True
        Me.chkPorcentaje.Location = New System.Drawing.Point(4, 327)
        Me.chkPorcentaje.Name = "chkPorcentaje"
        Me.chkPorcentaje.Size = New System.Drawing.Size(77, 17)
        Me.chkPorcentaje.TabIndex = 3
        Me.chkPorcentaje.Text = "Porcentaje"
        Me.chkPorcentaje.UseVisualStyleBackColor = True
        '
        'chkPrecio
        '
        Me.chkPrecio.AutoSize = True
        Me.chkPrecio.Location = New System.Drawing.Point(4, 350)
        Me.chkPrecio.Name = "chkPrecio"
        Me.chkPrecio.Size = New System.Drawing.Size(56, 17)
        Me.chkPrecio.TabIndex = 4
        Me.chkPrecio.Text = "Precio"
        Me.chkPrecio.UseVisualStyleBackColor = True
        '
        'chkCantidad
        '
        Me.chkCantidad.AutoSize = True
        Me.chkCantidad.Location = New System.Drawing.Point(4, 373)
        Me.chkCantidad.Name = "chkCantidad"
        Me.chkCantidad.Size = New System.Drawing.Size(68, 17)
        Me.chkCantidad.TabIndex = 5
        Me.chkCantidad.Text = "Cantidad"
        Me.chkCantidad.UseVisualStyleBackColor = True
        '
        'chkTipos
        '
        Me.chkTipos.CheckOnClick = True
        Me.chkTipos.FormattingEnabled = True
        Me.chkTipos.Items.AddRange(New Object() {"1 - REMUNERATIVOS", "2 - DESCUENTOS", "3 - SAC", "4 - NO REMUNERATIVOS", "5 - REDONDEO", "6 - ASIGNACIONES FAMILIARES", "7 - RETENCIONES", "8 - CONTRIBUCIONES", "9 - PROVISION SAC", "10 - NETO", "11 - OTROS"})
        Me.chkTipos.Location = New System.Drawing.Point(4, 55)
        Me.chkTipos.Name = "chkTipos"
        Me.chkTipos.Size = New System.Drawing.Size(431, 184)
        Me.chkTipos.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdAceptar)
        Me.Panel2.Location = New System.Drawing.Point(0, 400)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(448, 50)
        Me.Panel2.TabIndex = 98
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(346, 12)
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
        Me.cmdAceptar.Location = New System.Drawing.Point(250, 12)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(90, 28)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 448)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(448, 22)
        Me.StatusStrip1.TabIndex = 99
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(79, 17)
        Me.ToolStripStatusLabel2.Text = "F12 -> Grabar"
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
        Me.Label1.Location = New System.Drawing.Point(4, 251)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(431, 20)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Seleccione el campo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.TodoToolStripButton1, Me.ToolStripSeparator4, Me.NadaToolStripButton1})
        Me.ToolStrip2.Location = New System.Drawing.Point(4, 27)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(434, 25)
        Me.ToolStrip2.TabIndex = 101
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(63, 22)
        Me.ToolStripLabel1.Text = "Seleccióna"
        '
        'TodoToolStripButton1
        '
        Me.TodoToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TodoToolStripButton1.Image = CType(resources.GetObject("TodoToolStripButton1.Image"), System.Drawing.Image)
        Me.TodoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TodoToolStripButton1.Name = "TodoToolStripButton1"
        Me.TodoToolStripButton1.Size = New System.Drawing.Size(39, 22)
        Me.TodoToolStripButton1.Text = "&Todo"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'NadaToolStripButton1
        '
        Me.NadaToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NadaToolStripButton1.Image = CType(resources.GetObject("NadaToolStripButton1.Image"), System.Drawing.Image)
        Me.NadaToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NadaToolStripButton1.Name = "NadaToolStripButton1"
        Me.NadaToolStripButton1.Size = New System.Drawing.Size(39, 22)
        Me.NadaToolStripButton1.Text = "&Nada"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(4, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(434, 20)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "Seleccione los tipos de concepto"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmListadosMovimientosExportarLiquidacionXLSX_AgregarCampos_Opciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(448, 470)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.chkTipos)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkMonto)
        Me.Controls.Add(Me.chkImporte)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.chkPorcentaje)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.chkPrecio)
        Me.Controls.Add(Me.chkCantidad)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmListadosMovimientosExportarLiquidacionXLSX_AgregarCampos_Opciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opciones de campo"
        Me.Panel2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkMonto As System.Windows.Forms.CheckBox
    Friend WithEvents chkImporte As System.Windows.Forms.CheckBox
    Friend WithEvents chkPorcentaje As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrecio As System.Windows.Forms.CheckBox
    Friend WithEvents chkCantidad As System.Windows.Forms.CheckBox
    Friend WithEvents chkTipos As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TodoToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NadaToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
