<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonal_legajos_familiares_datos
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPersonal_legajos_familiares_datos))
        Me.txtGrupo_familiar = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTipo_constancia_escolar = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtEdad = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkActivo = New System.Windows.Forms.CheckBox()
        Me.txtAnio_lectivo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkAdherente_SF = New System.Windows.Forms.CheckBox()
        Me.chkAdherente_OS = New System.Windows.Forms.CheckBox()
        Me.txtTipo_salud = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTipo_parentesco = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTipo_nivel_escolar = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNacionalidad = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTipo_sexo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNumero_documento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTipo_documento = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNacimiento = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtApellido_casado = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtGrupo_familiar
        '
        Me.txtGrupo_familiar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtGrupo_familiar.FormattingEnabled = True
        Me.txtGrupo_familiar.Items.AddRange(New Object() {"", "1 - GRUPO FAMILIAR 1", "2 - GRUPO FAMILIAR 2", "3 - GRUPO FAMILIAR 3", "4 - GRUPO FAMILIAR 4", "5 - GRUPO FAMILIAR 5"})
        Me.txtGrupo_familiar.Location = New System.Drawing.Point(198, 346)
        Me.txtGrupo_familiar.Name = "txtGrupo_familiar"
        Me.txtGrupo_familiar.Size = New System.Drawing.Size(327, 21)
        Me.txtGrupo_familiar.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.txtGrupo_familiar, resources.GetString("txtGrupo_familiar.ToolTip"))
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(20, 351)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "GRUPO FAMILIAR"
        '
        'txtTipo_constancia_escolar
        '
        Me.txtTipo_constancia_escolar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_constancia_escolar.FormattingEnabled = True
        Me.txtTipo_constancia_escolar.Location = New System.Drawing.Point(198, 264)
        Me.txtTipo_constancia_escolar.Name = "txtTipo_constancia_escolar"
        Me.txtTipo_constancia_escolar.Size = New System.Drawing.Size(327, 21)
        Me.txtTipo_constancia_escolar.TabIndex = 12
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(20, 269)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(143, 13)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "CONSTANCIA DE ALUMNO"
        '
        'txtEdad
        '
        Me.txtEdad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtEdad.Location = New System.Drawing.Point(460, 127)
        Me.txtEdad.Name = "txtEdad"
        Me.txtEdad.Size = New System.Drawing.Size(65, 20)
        Me.txtEdad.TabIndex = 40
        Me.txtEdad.Text = "0"
        Me.txtEdad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(396, 131)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "Edad:"
        '
        'chkActivo
        '
        Me.chkActivo.AutoSize = True
        Me.chkActivo.Location = New System.Drawing.Point(460, 385)
        Me.chkActivo.Name = "chkActivo"
        Me.chkActivo.Size = New System.Drawing.Size(65, 17)
        Me.chkActivo.TabIndex = 38
        Me.chkActivo.TabStop = False
        Me.chkActivo.Text = "ACTIVO"
        Me.chkActivo.UseVisualStyleBackColor = True
        '
        'txtAnio_lectivo
        '
        Me.txtAnio_lectivo.Location = New System.Drawing.Point(198, 292)
        Me.txtAnio_lectivo.MaxLength = 4
        Me.txtAnio_lectivo.Name = "txtAnio_lectivo"
        Me.txtAnio_lectivo.Size = New System.Drawing.Size(77, 20)
        Me.txtAnio_lectivo.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(20, 295)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 13)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "AÑO LECTIVO"
        '
        'chkAdherente_SF
        '
        Me.chkAdherente_SF.AutoSize = True
        Me.chkAdherente_SF.Location = New System.Drawing.Point(198, 385)
        Me.chkAdherente_SF.Name = "chkAdherente_SF"
        Me.chkAdherente_SF.Size = New System.Drawing.Size(200, 17)
        Me.chkAdherente_SF.TabIndex = 16
        Me.chkAdherente_SF.TabStop = False
        Me.chkAdherente_SF.Text = "ADHERENTE SERVICIO FUNEBRE"
        Me.chkAdherente_SF.UseVisualStyleBackColor = True
        '
        'chkAdherente_OS
        '
        Me.chkAdherente_OS.AutoSize = True
        Me.chkAdherente_OS.ForeColor = System.Drawing.Color.Navy
        Me.chkAdherente_OS.Location = New System.Drawing.Point(23, 385)
        Me.chkAdherente_OS.Name = "chkAdherente_OS"
        Me.chkAdherente_OS.Size = New System.Drawing.Size(167, 17)
        Me.chkAdherente_OS.TabIndex = 15
        Me.chkAdherente_OS.TabStop = False
        Me.chkAdherente_OS.Text = "ADHERENTE OBRA SOCIAL"
        Me.chkAdherente_OS.UseVisualStyleBackColor = True
        '
        'txtTipo_salud
        '
        Me.txtTipo_salud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_salud.FormattingEnabled = True
        Me.txtTipo_salud.Location = New System.Drawing.Point(198, 319)
        Me.txtTipo_salud.Name = "txtTipo_salud"
        Me.txtTipo_salud.Size = New System.Drawing.Size(327, 21)
        Me.txtTipo_salud.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(20, 324)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "SALUD"
        '
        'txtTipo_parentesco
        '
        Me.txtTipo_parentesco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_parentesco.FormattingEnabled = True
        Me.txtTipo_parentesco.Location = New System.Drawing.Point(198, 206)
        Me.txtTipo_parentesco.Name = "txtTipo_parentesco"
        Me.txtTipo_parentesco.Size = New System.Drawing.Size(327, 21)
        Me.txtTipo_parentesco.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(20, 209)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 13)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "PARENTESCO"
        '
        'txtTipo_nivel_escolar
        '
        Me.txtTipo_nivel_escolar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_nivel_escolar.FormattingEnabled = True
        Me.txtTipo_nivel_escolar.Location = New System.Drawing.Point(198, 237)
        Me.txtTipo_nivel_escolar.Name = "txtTipo_nivel_escolar"
        Me.txtTipo_nivel_escolar.Size = New System.Drawing.Size(327, 21)
        Me.txtTipo_nivel_escolar.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(20, 240)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "ESTUDIO"
        '
        'txtNacionalidad
        '
        Me.txtNacionalidad.Location = New System.Drawing.Point(198, 180)
        Me.txtNacionalidad.MaxLength = 40
        Me.txtNacionalidad.Name = "txtNacionalidad"
        Me.txtNacionalidad.Size = New System.Drawing.Size(327, 20)
        Me.txtNacionalidad.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(20, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "NACIONALIDAD"
        '
        'txtTipo_sexo
        '
        Me.txtTipo_sexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_sexo.FormattingEnabled = True
        Me.txtTipo_sexo.Items.AddRange(New Object() {"MASCULINO", "FEMENINO"})
        Me.txtTipo_sexo.Location = New System.Drawing.Point(198, 153)
        Me.txtTipo_sexo.Name = "txtTipo_sexo"
        Me.txtTipo_sexo.Size = New System.Drawing.Size(327, 21)
        Me.txtTipo_sexo.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(20, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "SEXO"
        '
        'txtNumero_documento
        '
        Me.txtNumero_documento.Location = New System.Drawing.Point(198, 101)
        Me.txtNumero_documento.MaxLength = 8
        Me.txtNumero_documento.Name = "txtNumero_documento"
        Me.txtNumero_documento.Size = New System.Drawing.Size(119, 20)
        Me.txtNumero_documento.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(20, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(146, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "NUMERO DE DOCUMENTO"
        '
        'txtTipo_documento
        '
        Me.txtTipo_documento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_documento.FormattingEnabled = True
        Me.txtTipo_documento.Items.AddRange(New Object() {"DNI", "CI", "LC", "LE", "PASAPORTE", "NN"})
        Me.txtTipo_documento.Location = New System.Drawing.Point(198, 74)
        Me.txtTipo_documento.Name = "txtTipo_documento"
        Me.txtTipo_documento.Size = New System.Drawing.Size(327, 21)
        Me.txtTipo_documento.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(20, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "TIPO DE DOCUMENTO"
        '
        'txtNacimiento
        '
        Me.txtNacimiento.Location = New System.Drawing.Point(198, 127)
        Me.txtNacimiento.Mask = "00/00/0000"
        Me.txtNacimiento.Name = "txtNacimiento"
        Me.txtNacimiento.Size = New System.Drawing.Size(86, 20)
        Me.txtNacimiento.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(20, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "FEC. NACIMIENTO"
        '
        'txtApellido_casado
        '
        Me.txtApellido_casado.Location = New System.Drawing.Point(198, 48)
        Me.txtApellido_casado.MaxLength = 40
        Me.txtApellido_casado.Name = "txtApellido_casado"
        Me.txtApellido_casado.Size = New System.Drawing.Size(327, 20)
        Me.txtApellido_casado.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(20, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "APELLIDO DE CASADA"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(198, 22)
        Me.txtNombre.MaxLength = 40
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(327, 20)
        Me.txtNombre.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(20, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "NOMBRE"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 466)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(543, 22)
        Me.StatusStrip1.TabIndex = 45
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(92, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Cancelar"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdGrabar)
        Me.Panel2.Location = New System.Drawing.Point(0, 415)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(543, 50)
        Me.Panel2.TabIndex = 46
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelar.Location = New System.Drawing.Point(441, 10)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancelar.TabIndex = 2
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.ForeColor = System.Drawing.Color.Black
        Me.cmdGrabar.Location = New System.Drawing.Point(345, 10)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(90, 28)
        Me.cmdGrabar.TabIndex = 1
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'frmPersonal_legajos_familiares_datos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(543, 488)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtGrupo_familiar)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.txtEdad)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkActivo)
        Me.Controls.Add(Me.txtApellido_casado)
        Me.Controls.Add(Me.txtAnio_lectivo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtNacimiento)
        Me.Controls.Add(Me.chkAdherente_SF)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkAdherente_OS)
        Me.Controls.Add(Me.txtTipo_documento)
        Me.Controls.Add(Me.txtTipo_salud)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtNumero_documento)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTipo_sexo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtTipo_parentesco)
        Me.Controls.Add(Me.txtNacionalidad)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtTipo_nivel_escolar)
        Me.Controls.Add(Me.txtTipo_constancia_escolar)
        Me.Controls.Add(Me.Label16)
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPersonalLegajosFamiliares_datos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Familiares"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtApellido_casado As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNacimiento As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumero_documento As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_documento As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_sexo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNacionalidad As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_nivel_escolar As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_salud As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkAdherente_SF As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdherente_OS As System.Windows.Forms.CheckBox
    Friend WithEvents txtTipo_parentesco As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtAnio_lectivo As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkActivo As System.Windows.Forms.CheckBox
    Friend WithEvents txtEdad As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_constancia_escolar As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtGrupo_familiar As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
End Class
