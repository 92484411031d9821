<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Herramientas_ventas_importar_mis_comprobantes_afip_parametros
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rbtTodo_iibb0 = New System.Windows.Forms.RadioButton()
        Me.rbtPercepcion_iva1 = New System.Windows.Forms.RadioButton()
        Me.rbtOtros_impuestos2 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbtParametros_porcentaje3 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 277)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(682, 22)
        Me.StatusStrip1.TabIndex = 10209
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(52, 17)
        Me.ToolStripStatusLabel1.Text = "ESC Salir"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdAceptar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 230)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(682, 47)
        Me.Panel1.TabIndex = 10210
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(566, 8)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(105, 28)
        Me.cmdCancelar.TabIndex = 11
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAceptar.Location = New System.Drawing.Point(455, 8)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(105, 28)
        Me.cmdAceptar.TabIndex = 10
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(15, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(647, 25)
        Me.Label5.TabIndex = 10215
        Me.Label5.Text = "Seleccione el campo donde desea cargar la diferencia de TOTAL con NETO + IVA."
        '
        'rbtTodo_iibb0
        '
        Me.rbtTodo_iibb0.AutoSize = True
        Me.rbtTodo_iibb0.Location = New System.Drawing.Point(15, 81)
        Me.rbtTodo_iibb0.Name = "rbtTodo_iibb0"
        Me.rbtTodo_iibb0.Size = New System.Drawing.Size(206, 17)
        Me.rbtTodo_iibb0.TabIndex = 1020
        Me.rbtTodo_iibb0.Text = "Todo a percepción de Ingresos Brutos"
        Me.rbtTodo_iibb0.UseVisualStyleBackColor = True
        '
        'rbtPercepcion_iva1
        '
        Me.rbtPercepcion_iva1.AutoSize = True
        Me.rbtPercepcion_iva1.Location = New System.Drawing.Point(15, 106)
        Me.rbtPercepcion_iva1.Name = "rbtPercepcion_iva1"
        Me.rbtPercepcion_iva1.Size = New System.Drawing.Size(114, 17)
        Me.rbtPercepcion_iva1.TabIndex = 1030
        Me.rbtPercepcion_iva1.Text = "Percepción de IVA"
        Me.rbtPercepcion_iva1.UseVisualStyleBackColor = True
        '
        'rbtOtros_impuestos2
        '
        Me.rbtOtros_impuestos2.AutoSize = True
        Me.rbtOtros_impuestos2.Location = New System.Drawing.Point(15, 132)
        Me.rbtOtros_impuestos2.Name = "rbtOtros_impuestos2"
        Me.rbtOtros_impuestos2.Size = New System.Drawing.Size(100, 17)
        Me.rbtOtros_impuestos2.TabIndex = 1040
        Me.rbtOtros_impuestos2.Text = "Otros impuestos"
        Me.rbtOtros_impuestos2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(650, 23)
        Me.Label3.TabIndex = 10211
        Me.Label3.Text = "Percepciones y otros tributos"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbtParametros_porcentaje3
        '
        Me.rbtParametros_porcentaje3.AutoSize = True
        Me.rbtParametros_porcentaje3.Checked = True
        Me.rbtParametros_porcentaje3.Location = New System.Drawing.Point(15, 159)
        Me.rbtParametros_porcentaje3.Name = "rbtParametros_porcentaje3"
        Me.rbtParametros_porcentaje3.Size = New System.Drawing.Size(558, 17)
        Me.rbtParametros_porcentaje3.TabIndex = 1050
        Me.rbtParametros_porcentaje3.TabStop = True
        Me.rbtParametros_porcentaje3.Text = "Utilizar los parámetros de porcentajes de percepción de Ingresos Brutos e IVA exis" & _
    "tentes en cada punto de venta"
        Me.rbtParametros_porcentaje3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(16, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(435, 13)
        Me.Label4.TabIndex = 10216
        Me.Label4.Text = "Recuerde parametrizar las alicuotas de percepción en cada punto de venta"
        '
        'frmLI_Herramientas_ventas_importar_mis_comprobantes_afip_parametros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(682, 299)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.rbtParametros_porcentaje3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.rbtTodo_iibb0)
        Me.Controls.Add(Me.rbtPercepcion_iva1)
        Me.Controls.Add(Me.rbtOtros_impuestos2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmLI_Herramientas_ventas_importar_mis_comprobantes_afip_parametros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Parámetros de importación de Mis comprobantes de venta"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rbtTodo_iibb0 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtPercepcion_iva1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtOtros_impuestos2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbtParametros_porcentaje3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
