<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHerramientas_importar_ventasRG3685_grabar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHerramientas_importar_ventasRG3685_grabar))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtJurisdiccion = New System.Windows.Forms.Label()
        Me.txtPorcentaje_percepcion_iibb = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdPorcentaje_automatico = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.opImporte_gravado_mas_iva = New System.Windows.Forms.RadioButton()
        Me.opImporte_gravado_unicamente = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 475)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(744, 24)
        Me.StatusStrip1.TabIndex = 10139
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(52, 19)
        Me.ToolStripStatusLabel1.Text = "ESC Salir"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(20, 19)
        Me.ToolStripStatusLabel3.Text = "   "
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdGrabar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 428)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(744, 47)
        Me.Panel1.TabIndex = 10170
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(627, 10)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(105, 28)
        Me.cmdCancelar.TabIndex = 11
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGrabar.Location = New System.Drawing.Point(516, 10)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(105, 28)
        Me.cmdGrabar.TabIndex = 10
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(16, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 10146
        Me.Label1.Text = "JURISDICCION"
        '
        'txtJurisdiccion
        '
        Me.txtJurisdiccion.BackColor = System.Drawing.SystemColors.Control
        Me.txtJurisdiccion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtJurisdiccion.Location = New System.Drawing.Point(104, 122)
        Me.txtJurisdiccion.Name = "txtJurisdiccion"
        Me.txtJurisdiccion.Size = New System.Drawing.Size(625, 23)
        Me.txtJurisdiccion.TabIndex = 10147
        Me.txtJurisdiccion.Text = "La jurisdicción se extrae de la configuración de las tablas de puntos de venta."
        Me.txtJurisdiccion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPorcentaje_percepcion_iibb
        '
        Me.txtPorcentaje_percepcion_iibb.Location = New System.Drawing.Point(173, 247)
        Me.txtPorcentaje_percepcion_iibb.MaxLength = 12
        Me.txtPorcentaje_percepcion_iibb.Name = "txtPorcentaje_percepcion_iibb"
        Me.txtPorcentaje_percepcion_iibb.Size = New System.Drawing.Size(108, 20)
        Me.txtPorcentaje_percepcion_iibb.TabIndex = 10146
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(16, 250)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 10149
        Me.Label2.Text = "PORCENTAJE"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 158)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(713, 30)
        Me.Label3.TabIndex = 10150
        Me.Label3.Text = "Alícuota de Percepción de Ingresos Brutos"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdPorcentaje_automatico
        '
        Me.cmdPorcentaje_automatico.Location = New System.Drawing.Point(590, 247)
        Me.cmdPorcentaje_automatico.Name = "cmdPorcentaje_automatico"
        Me.cmdPorcentaje_automatico.Size = New System.Drawing.Size(142, 29)
        Me.cmdPorcentaje_automatico.TabIndex = 10151
        Me.cmdPorcentaje_automatico.TabStop = False
        Me.cmdPorcentaje_automatico.Text = "Porcentaje automático"
        Me.cmdPorcentaje_automatico.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPorcentaje_automatico.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(720, 35)
        Me.Label4.TabIndex = 10152
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 284)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(709, 30)
        Me.Label5.TabIndex = 10153
        Me.Label5.Text = "Facturas B: Mi cliente calcula la base de la percepción en facturas B conforme a " &
    "la siguiente fórmula"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'opImporte_gravado_mas_iva
        '
        Me.opImporte_gravado_mas_iva.AutoSize = True
        Me.opImporte_gravado_mas_iva.Location = New System.Drawing.Point(16, 368)
        Me.opImporte_gravado_mas_iva.Name = "opImporte_gravado_mas_iva"
        Me.opImporte_gravado_mas_iva.Size = New System.Drawing.Size(144, 17)
        Me.opImporte_gravado_mas_iva.TabIndex = 10150
        Me.opImporte_gravado_mas_iva.TabStop = True
        Me.opImporte_gravado_mas_iva.Text = "Importe gravado mas IVA"
        Me.opImporte_gravado_mas_iva.UseVisualStyleBackColor = True
        '
        'opImporte_gravado_unicamente
        '
        Me.opImporte_gravado_unicamente.AutoSize = True
        Me.opImporte_gravado_unicamente.Location = New System.Drawing.Point(16, 399)
        Me.opImporte_gravado_unicamente.Name = "opImporte_gravado_unicamente"
        Me.opImporte_gravado_unicamente.Size = New System.Drawing.Size(160, 17)
        Me.opImporte_gravado_unicamente.TabIndex = 10160
        Me.opImporte_gravado_unicamente.TabStop = True
        Me.opImporte_gravado_unicamente.Text = "Importe gravado únicamente"
        Me.opImporte_gravado_unicamente.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(713, 30)
        Me.Label6.TabIndex = 10156
        Me.Label6.Text = "Parámetros de importación"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 323)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(720, 35)
        Me.Label7.TabIndex = 10157
        Me.Label7.Text = "Se ha encontrado que diferentes contribuyentes pueden aplicar criterios diferente" &
    "s al establecer la base para la percepción de Ingresos Brutos. Por favor establez" &
    "ca el que se ajusta a esta CUIT."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(488, 13)
        Me.Label8.TabIndex = 10171
        Me.Label8.Text = "Por favor establezca el concepto en el punto de venta. La actividad será tomada d" &
    "esde dicho código."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(19, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 10172
        Me.Label9.Text = "CONCEPTO"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(104, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(625, 23)
        Me.Label10.TabIndex = 10173
        Me.Label10.Text = "Por favor establezca el concepto en el punto de venta."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(104, 93)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(625, 23)
        Me.Label11.TabIndex = 10175
        Me.Label11.Text = "Por favor establezca el concepto en el punto de venta. La actividad será tomada de" &
    "sde dicho código."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(19, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 13)
        Me.Label12.TabIndex = 10174
        Me.Label12.Text = "ACTIVIDAD"
        '
        'frmHerramientas_importar_ventasRG3685_grabar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(744, 499)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.opImporte_gravado_unicamente)
        Me.Controls.Add(Me.opImporte_gravado_mas_iva)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdPorcentaje_automatico)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPorcentaje_percepcion_iibb)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtJurisdiccion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHerramientas_importar_ventasRG3685_grabar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Grabar"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdGrabar As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txtJurisdiccion As Label
    Friend WithEvents txtPorcentaje_percepcion_iibb As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdPorcentaje_automatico As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents opImporte_gravado_mas_iva As RadioButton
    Friend WithEvents opImporte_gravado_unicamente As RadioButton
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
End Class
