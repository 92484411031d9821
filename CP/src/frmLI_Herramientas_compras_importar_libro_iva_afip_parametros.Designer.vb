<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Herramientas_compras_importar_libro_iva_afip_parametros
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkHistorico = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo_concepto = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDescripcion_concepto = New System.Windows.Forms.Label()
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdBuscarConcepto = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkLeerImpuestosInternos = New System.Windows.Forms.CheckBox()
        Me.chkLeerOtrosTributos = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 7)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(494, 18)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Usar los datos históricos más recientes para completar códigos de concepto y juri" & _
    "sdicción"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkHistorico
        '
        Me.chkHistorico.AutoSize = True
        Me.chkHistorico.Checked = True
        Me.chkHistorico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHistorico.ForeColor = System.Drawing.Color.Navy
        Me.chkHistorico.Location = New System.Drawing.Point(11, 54)
        Me.chkHistorico.Margin = New System.Windows.Forms.Padding(2)
        Me.chkHistorico.Name = "chkHistorico"
        Me.chkHistorico.Size = New System.Drawing.Size(447, 17)
        Me.chkHistorico.TabIndex = 1000
        Me.chkHistorico.Text = "Usar los datos históricos más recientes para completar códigos de concepto y juri" & _
    "sdicción"
        Me.chkHistorico.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 104)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(307, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Código predeterminado que se utilizará para completar los datos"
        '
        'txtCodigo_concepto
        '
        Me.txtCodigo_concepto.Location = New System.Drawing.Point(146, 129)
        Me.txtCodigo_concepto.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCodigo_concepto.MaxLength = 12
        Me.txtCodigo_concepto.Name = "txtCodigo_concepto"
        Me.txtCodigo_concepto.Size = New System.Drawing.Size(76, 20)
        Me.txtCodigo_concepto.TabIndex = 1010
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(10, 133)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(129, 13)
        Me.Label12.TabIndex = 10206
        Me.Label12.Text = "CODIGO DE CONCEPTO"
        '
        'txtDescripcion_concepto
        '
        Me.txtDescripcion_concepto.Location = New System.Drawing.Point(244, 123)
        Me.txtDescripcion_concepto.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtDescripcion_concepto.Name = "txtDescripcion_concepto"
        Me.txtDescripcion_concepto.Size = New System.Drawing.Size(254, 18)
        Me.txtDescripcion_concepto.TabIndex = 10208
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 474)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(512, 22)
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
        Me.Panel1.Location = New System.Drawing.Point(0, 433)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(512, 41)
        Me.Panel1.TabIndex = 10210
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(424, 6)
        Me.cmdCancelar.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(79, 21)
        Me.cmdCancelar.TabIndex = 11
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAceptar.Location = New System.Drawing.Point(341, 6)
        Me.cmdAceptar.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(79, 21)
        Me.cmdAceptar.TabIndex = 10
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(9, 182)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(485, 19)
        Me.Label5.TabIndex = 10215
        Me.Label5.Text = "Seleccione el campo donde desea cargar la diferencia de TOTAL con NETO + IVA."
        '
        'rbtTodo_iibb0
        '
        Me.rbtTodo_iibb0.AutoSize = True
        Me.rbtTodo_iibb0.Location = New System.Drawing.Point(9, 213)
        Me.rbtTodo_iibb0.Margin = New System.Windows.Forms.Padding(2)
        Me.rbtTodo_iibb0.Name = "rbtTodo_iibb0"
        Me.rbtTodo_iibb0.Size = New System.Drawing.Size(206, 17)
        Me.rbtTodo_iibb0.TabIndex = 1020
        Me.rbtTodo_iibb0.Text = "Todo a percepción de Ingresos Brutos"
        Me.rbtTodo_iibb0.UseVisualStyleBackColor = True
        '
        'rbtPercepcion_iva1
        '
        Me.rbtPercepcion_iva1.AutoSize = True
        Me.rbtPercepcion_iva1.Location = New System.Drawing.Point(9, 232)
        Me.rbtPercepcion_iva1.Margin = New System.Windows.Forms.Padding(2)
        Me.rbtPercepcion_iva1.Name = "rbtPercepcion_iva1"
        Me.rbtPercepcion_iva1.Size = New System.Drawing.Size(114, 17)
        Me.rbtPercepcion_iva1.TabIndex = 1030
        Me.rbtPercepcion_iva1.Text = "Percepción de IVA"
        Me.rbtPercepcion_iva1.UseVisualStyleBackColor = True
        '
        'rbtOtros_impuestos2
        '
        Me.rbtOtros_impuestos2.AutoSize = True
        Me.rbtOtros_impuestos2.Location = New System.Drawing.Point(9, 252)
        Me.rbtOtros_impuestos2.Margin = New System.Windows.Forms.Padding(2)
        Me.rbtOtros_impuestos2.Name = "rbtOtros_impuestos2"
        Me.rbtOtros_impuestos2.Size = New System.Drawing.Size(87, 17)
        Me.rbtOtros_impuestos2.TabIndex = 1040
        Me.rbtOtros_impuestos2.Text = "Otros tributos"
        Me.rbtOtros_impuestos2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 158)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(488, 18)
        Me.Label3.TabIndex = 10211
        Me.Label3.Text = "Percepciones y otros tributos"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbtParametros_porcentaje3
        '
        Me.rbtParametros_porcentaje3.AutoSize = True
        Me.rbtParametros_porcentaje3.Checked = True
        Me.rbtParametros_porcentaje3.Location = New System.Drawing.Point(9, 272)
        Me.rbtParametros_porcentaje3.Margin = New System.Windows.Forms.Padding(2)
        Me.rbtParametros_porcentaje3.Name = "rbtParametros_porcentaje3"
        Me.rbtParametros_porcentaje3.Size = New System.Drawing.Size(391, 17)
        Me.rbtParametros_porcentaje3.TabIndex = 1050
        Me.rbtParametros_porcentaje3.TabStop = True
        Me.rbtParametros_porcentaje3.Text = "Utilizar los parámetros de porcentajes de percepción de Ingresos Brutos e IVA"
        Me.rbtParametros_porcentaje3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(10, 297)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(380, 13)
        Me.Label4.TabIndex = 10216
        Me.Label4.Text = "Recuerde parametrizar las alicuotas de percepción en Parámetros"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 76)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(494, 18)
        Me.Label6.TabIndex = 10217
        Me.Label6.Text = "Código de concepto"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 34)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(479, 13)
        Me.Label7.TabIndex = 10218
        Me.Label7.Text = "El sistema consulta el registro más reciente que dispone y copia los códigos de c" & _
    "oncepto y provincia"
        '
        'cmdBuscarConcepto
        '
        Me.cmdBuscarConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarConcepto.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarConcepto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarConcepto.FlatAppearance.BorderSize = 0
        Me.cmdBuscarConcepto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarConcepto.ImageKey = "CP 09.ico"
        Me.cmdBuscarConcepto.Location = New System.Drawing.Point(225, 131)
        Me.cmdBuscarConcepto.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        Me.cmdBuscarConcepto.Size = New System.Drawing.Size(15, 14)
        Me.cmdBuscarConcepto.TabIndex = 10207
        Me.cmdBuscarConcepto.TabStop = False
        Me.cmdBuscarConcepto.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 320)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(488, 18)
        Me.Label8.TabIndex = 10219
        Me.Label8.Text = "Percepciones y otros tributos"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkLeerImpuestosInternos
        '
        Me.chkLeerImpuestosInternos.AutoSize = True
        Me.chkLeerImpuestosInternos.Checked = True
        Me.chkLeerImpuestosInternos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLeerImpuestosInternos.ForeColor = System.Drawing.Color.Navy
        Me.chkLeerImpuestosInternos.Location = New System.Drawing.Point(16, 382)
        Me.chkLeerImpuestosInternos.Margin = New System.Windows.Forms.Padding(2)
        Me.chkLeerImpuestosInternos.Name = "chkLeerImpuestosInternos"
        Me.chkLeerImpuestosInternos.Size = New System.Drawing.Size(137, 17)
        Me.chkLeerImpuestosInternos.TabIndex = 10220
        Me.chkLeerImpuestosInternos.Text = "Leer impuestos internos"
        Me.chkLeerImpuestosInternos.UseVisualStyleBackColor = True
        '
        'chkLeerOtrosTributos
        '
        Me.chkLeerOtrosTributos.AutoSize = True
        Me.chkLeerOtrosTributos.Checked = True
        Me.chkLeerOtrosTributos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLeerOtrosTributos.ForeColor = System.Drawing.Color.Navy
        Me.chkLeerOtrosTributos.Location = New System.Drawing.Point(268, 382)
        Me.chkLeerOtrosTributos.Margin = New System.Windows.Forms.Padding(2)
        Me.chkLeerOtrosTributos.Name = "chkLeerOtrosTributos"
        Me.chkLeerOtrosTributos.Size = New System.Drawing.Size(110, 17)
        Me.chkLeerOtrosTributos.TabIndex = 10221
        Me.chkLeerOtrosTributos.Text = "Leer otros tributos"
        Me.chkLeerOtrosTributos.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 344)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(432, 13)
        Me.Label9.TabIndex = 10222
        Me.Label9.Text = "Seleccione los campos que desea leer omitiendo aquellos que duplican su valor en a" & _
    "mbos"
        '
        'frmLI_Herramientas_compras_importar_libro_iva_afip_parametros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(512, 496)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkLeerOtrosTributos)
        Me.Controls.Add(Me.chkLeerImpuestosInternos)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.rbtParametros_porcentaje3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.rbtTodo_iibb0)
        Me.Controls.Add(Me.rbtPercepcion_iva1)
        Me.Controls.Add(Me.rbtOtros_impuestos2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtDescripcion_concepto)
        Me.Controls.Add(Me.cmdBuscarConcepto)
        Me.Controls.Add(Me.txtCodigo_concepto)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkHistorico)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmLI_Herramientas_compras_importar_libro_iva_afip_parametros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Parámetros de importación de Mis comprobantes de compra"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label2 As Label
    Friend WithEvents chkHistorico As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdBuscarConcepto As Button
    Friend WithEvents txtCodigo_concepto As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtDescripcion_concepto As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents rbtTodo_iibb0 As RadioButton
    Friend WithEvents rbtPercepcion_iva1 As RadioButton
    Friend WithEvents rbtOtros_impuestos2 As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents rbtParametros_porcentaje3 As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents chkLeerImpuestosInternos As CheckBox
    Friend WithEvents chkLeerOtrosTributos As CheckBox
    Friend WithEvents Label9 As Label
End Class
