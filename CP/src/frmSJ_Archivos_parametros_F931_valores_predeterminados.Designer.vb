<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Archivos_parametros_F931_valores_predeterminados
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
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtCodigo_modalidad_contrtacion = New System.Windows.Forms.TextBox()
        Me.txtCodigo_actvidad = New System.Windows.Forms.TextBox()
        Me.txtCodigo_siniestrado = New System.Windows.Forms.TextBox()
        Me.txtCodigo_condicion = New System.Windows.Forms.TextBox()
        Me.txtLocalidad = New System.Windows.Forms.TextBox()
        Me.txtCodigo_obra_social = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTrabajador_convencionado = New System.Windows.Forms.CheckBox()
        Me.txtSCVO = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(97, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(336, 25)
        Me.Label7.TabIndex = 10143
        Me.Label7.Text = "F931 VALORES POR DEFECTO"
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(99, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(513, 19)
        Me.Label8.TabIndex = 10144
        Me.Label8.Text = "Ingresse los valores que deben ser exportados a F931."
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.DarkGray
        Me.Panel5.Location = New System.Drawing.Point(12, 73)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(596, 1)
        Me.Panel5.TabIndex = 10145
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 432)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(624, 24)
        Me.StatusStrip1.TabIndex = 10146
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdGrabar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 384)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(624, 48)
        Me.Panel1.TabIndex = 10147
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(512, 11)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(100, 28)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGrabar.Location = New System.Drawing.Point(406, 11)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(100, 28)
        Me.cmdGrabar.TabIndex = 0
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(9, 351)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(513, 19)
        Me.Label2.TabIndex = 10150
        Me.Label2.Text = "IMPORTANTE: Antes de indicar un valor para los datos consulte el manual de SICOSS" & _
    "."
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = My.Resources.Resources.Window_35
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Location = New System.Drawing.Point(12, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(68, 54)
        Me.Panel4.TabIndex = 10142
        '
        'txtCodigo_modalidad_contrtacion
        '
        Me.txtCodigo_modalidad_contrtacion.Location = New System.Drawing.Point(220, 202)
        Me.txtCodigo_modalidad_contrtacion.Name = "txtCodigo_modalidad_contrtacion"
        Me.txtCodigo_modalidad_contrtacion.Size = New System.Drawing.Size(100, 20)
        Me.txtCodigo_modalidad_contrtacion.TabIndex = 4
        '
        'txtCodigo_actvidad
        '
        Me.txtCodigo_actvidad.Location = New System.Drawing.Point(220, 176)
        Me.txtCodigo_actvidad.Name = "txtCodigo_actvidad"
        Me.txtCodigo_actvidad.Size = New System.Drawing.Size(100, 20)
        Me.txtCodigo_actvidad.TabIndex = 3
        '
        'txtCodigo_siniestrado
        '
        Me.txtCodigo_siniestrado.Location = New System.Drawing.Point(220, 150)
        Me.txtCodigo_siniestrado.Name = "txtCodigo_siniestrado"
        Me.txtCodigo_siniestrado.Size = New System.Drawing.Size(100, 20)
        Me.txtCodigo_siniestrado.TabIndex = 2
        '
        'txtCodigo_condicion
        '
        Me.txtCodigo_condicion.Location = New System.Drawing.Point(220, 124)
        Me.txtCodigo_condicion.Name = "txtCodigo_condicion"
        Me.txtCodigo_condicion.Size = New System.Drawing.Size(100, 20)
        Me.txtCodigo_condicion.TabIndex = 1
        '
        'txtLocalidad
        '
        Me.txtLocalidad.Location = New System.Drawing.Point(220, 228)
        Me.txtLocalidad.MaxLength = 50
        Me.txtLocalidad.Name = "txtLocalidad"
        Me.txtLocalidad.Size = New System.Drawing.Size(344, 20)
        Me.txtLocalidad.TabIndex = 5
        '
        'txtCodigo_obra_social
        '
        Me.txtCodigo_obra_social.Location = New System.Drawing.Point(220, 254)
        Me.txtCodigo_obra_social.MaxLength = 6
        Me.txtCodigo_obra_social.Name = "txtCodigo_obra_social"
        Me.txtCodigo_obra_social.Size = New System.Drawing.Size(100, 20)
        Me.txtCodigo_obra_social.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(12, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 10157
        Me.Label3.Text = "COD. CONDICION"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(12, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 13)
        Me.Label4.TabIndex = 10158
        Me.Label4.Text = "COD. SINIESTRADO"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(12, 179)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 10159
        Me.Label5.Text = "COD. ACTIVIDAD"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(12, 205)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(177, 13)
        Me.Label6.TabIndex = 10160
        Me.Label6.Text = "MODALIDAD DE CONTRATACION"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(12, 231)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 10161
        Me.Label9.Text = "LOCALIDAD"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(12, 257)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 13)
        Me.Label10.TabIndex = 10162
        Me.Label10.Text = "COD. OBRA SOCIAL"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(12, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(599, 23)
        Me.Label18.TabIndex = 10180
        Me.Label18.Text = "Datos predeterminados en legajos"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTrabajador_convencionado
        '
        Me.txtTrabajador_convencionado.AutoSize = True
        Me.txtTrabajador_convencionado.ForeColor = System.Drawing.Color.Navy
        Me.txtTrabajador_convencionado.Location = New System.Drawing.Point(15, 289)
        Me.txtTrabajador_convencionado.Name = "txtTrabajador_convencionado"
        Me.txtTrabajador_convencionado.Size = New System.Drawing.Size(154, 17)
        Me.txtTrabajador_convencionado.TabIndex = 7
        Me.txtTrabajador_convencionado.Text = "Trabajador convencionado"
        Me.txtTrabajador_convencionado.UseVisualStyleBackColor = True
        '
        'txtSCVO
        '
        Me.txtSCVO.AutoSize = True
        Me.txtSCVO.ForeColor = System.Drawing.Color.Navy
        Me.txtSCVO.Location = New System.Drawing.Point(15, 312)
        Me.txtSCVO.Name = "txtSCVO"
        Me.txtSCVO.Size = New System.Drawing.Size(232, 17)
        Me.txtSCVO.TabIndex = 8
        Me.txtSCVO.Text = "Con cobertura de seguro de vida obligatorio"
        Me.txtSCVO.UseVisualStyleBackColor = True
        '
        'frmSJ_Archivos_parametros_F931_valores_predeterminados
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(624, 456)
        Me.Controls.Add(Me.txtTrabajador_convencionado)
        Me.Controls.Add(Me.txtSCVO)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodigo_obra_social)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtLocalidad)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.txtCodigo_condicion)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtCodigo_siniestrado)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCodigo_actvidad)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCodigo_modalidad_contrtacion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSJ_Archivos_parametros_F931_valores_predeterminados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "F931"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_modalidad_contrtacion As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo_actvidad As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo_siniestrado As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo_condicion As System.Windows.Forms.TextBox
    Friend WithEvents txtLocalidad As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo_obra_social As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtTrabajador_convencionado As CheckBox
    Friend WithEvents txtSCVO As CheckBox
End Class
