<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAyudaInformacionSistema
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAyudaInformacionSistema))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtNombre_producto = New System.Windows.Forms.Label()
        Me.txtProgramador = New System.Windows.Forms.Label()
        Me.txtVersion_instalada = New System.Windows.Forms.Label()
        Me.txtVersion_reciente = New System.Windows.Forms.Label()
        Me.txtFecha_version_instalada = New System.Windows.Forms.Label()
        Me.txtFecha_version_reciente = New System.Windows.Forms.Label()
        Me.txtHardkey_tipo_conexion = New System.Windows.Forms.Label()
        Me.txtFecha_soporte = New System.Windows.Forms.Label()
        Me.txtCantidad_licencias_red_hardkey = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtEstado_conexion_hardkey = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtComentarios_version_reciente = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSerial = New System.Windows.Forms.Label()
        Me.txtEstado_version = New System.Windows.Forms.Label()
        Me.txtFecha_vence_licencia_uso = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkOpcionalesIVA = New System.Windows.Forms.CheckBox()
        Me.chkOpcionalesSueldos = New System.Windows.Forms.CheckBox()
        Me.chkOpcionalesContabilidad = New System.Windows.Forms.CheckBox()
        Me.txtHardkey_ip = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtFingerprint = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(95, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(830, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre y versión del producto"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(95, 141)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Producto:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label3.Location = New System.Drawing.Point(95, 172)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Versión instalada"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label4.Location = New System.Drawing.Point(95, 250)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Versión más reciente diponible"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label5.Location = New System.Drawing.Point(526, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Fecha de lanzamiento:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label6.Location = New System.Drawing.Point(697, 247)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Fecha de lanzamiento:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label8.Location = New System.Drawing.Point(95, 386)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Tipo de conexión"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label10.Location = New System.Drawing.Point(95, 323)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(143, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Período de soporte abonado"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.cmdSalir)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 543)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(949, 48)
        Me.Panel3.TabIndex = 10114
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(836, 8)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(100, 28)
        Me.cmdSalir.TabIndex = 1
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label11.Location = New System.Drawing.Point(526, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 10116
        Me.Label11.Text = "Programador:"
        '
        'txtNombre_producto
        '
        Me.txtNombre_producto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNombre_producto.Location = New System.Drawing.Point(259, 141)
        Me.txtNombre_producto.Name = "txtNombre_producto"
        Me.txtNombre_producto.Size = New System.Drawing.Size(254, 20)
        Me.txtNombre_producto.TabIndex = 10118
        Me.txtNombre_producto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtProgramador
        '
        Me.txtProgramador.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtProgramador.Location = New System.Drawing.Point(665, 138)
        Me.txtProgramador.Name = "txtProgramador"
        Me.txtProgramador.Size = New System.Drawing.Size(255, 20)
        Me.txtProgramador.TabIndex = 10119
        Me.txtProgramador.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVersion_instalada
        '
        Me.txtVersion_instalada.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtVersion_instalada.Location = New System.Drawing.Point(259, 172)
        Me.txtVersion_instalada.Name = "txtVersion_instalada"
        Me.txtVersion_instalada.Size = New System.Drawing.Size(197, 20)
        Me.txtVersion_instalada.TabIndex = 10120
        Me.txtVersion_instalada.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVersion_reciente
        '
        Me.txtVersion_reciente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtVersion_reciente.Location = New System.Drawing.Point(259, 246)
        Me.txtVersion_reciente.Name = "txtVersion_reciente"
        Me.txtVersion_reciente.Size = New System.Drawing.Size(421, 20)
        Me.txtVersion_reciente.TabIndex = 10121
        Me.txtVersion_reciente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFecha_version_instalada
        '
        Me.txtFecha_version_instalada.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFecha_version_instalada.Location = New System.Drawing.Point(665, 168)
        Me.txtFecha_version_instalada.Name = "txtFecha_version_instalada"
        Me.txtFecha_version_instalada.Size = New System.Drawing.Size(122, 20)
        Me.txtFecha_version_instalada.TabIndex = 10122
        Me.txtFecha_version_instalada.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFecha_version_reciente
        '
        Me.txtFecha_version_reciente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFecha_version_reciente.Location = New System.Drawing.Point(817, 243)
        Me.txtFecha_version_reciente.Name = "txtFecha_version_reciente"
        Me.txtFecha_version_reciente.Size = New System.Drawing.Size(103, 20)
        Me.txtFecha_version_reciente.TabIndex = 10123
        Me.txtFecha_version_reciente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHardkey_tipo_conexion
        '
        Me.txtHardkey_tipo_conexion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtHardkey_tipo_conexion.Location = New System.Drawing.Point(259, 382)
        Me.txtHardkey_tipo_conexion.Name = "txtHardkey_tipo_conexion"
        Me.txtHardkey_tipo_conexion.Size = New System.Drawing.Size(197, 20)
        Me.txtHardkey_tipo_conexion.TabIndex = 10124
        Me.txtHardkey_tipo_conexion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFecha_soporte
        '
        Me.txtFecha_soporte.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFecha_soporte.Location = New System.Drawing.Point(259, 319)
        Me.txtFecha_soporte.Name = "txtFecha_soporte"
        Me.txtFecha_soporte.Size = New System.Drawing.Size(661, 20)
        Me.txtFecha_soporte.TabIndex = 10126
        Me.txtFecha_soporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCantidad_licencias_red_hardkey
        '
        Me.txtCantidad_licencias_red_hardkey.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCantidad_licencias_red_hardkey.Location = New System.Drawing.Point(259, 440)
        Me.txtCantidad_licencias_red_hardkey.Name = "txtCantidad_licencias_red_hardkey"
        Me.txtCantidad_licencias_red_hardkey.Size = New System.Drawing.Size(197, 20)
        Me.txtCantidad_licencias_red_hardkey.TabIndex = 10128
        Me.txtCantidad_licencias_red_hardkey.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label13.Location = New System.Drawing.Point(95, 444)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(137, 13)
        Me.Label13.TabIndex = 10127
        Me.Label13.Text = "Licencias de usuario en red"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BackgroundImage = My.Resources.book_blue_view
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel4.Location = New System.Drawing.Point(12, 13)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(57, 45)
        Me.Panel4.TabIndex = 10130
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label14.Location = New System.Drawing.Point(95, 414)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 13)
        Me.Label14.TabIndex = 10131
        Me.Label14.Text = "Estado de conexion"
        '
        'txtEstado_conexion_hardkey
        '
        Me.txtEstado_conexion_hardkey.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtEstado_conexion_hardkey.Location = New System.Drawing.Point(259, 410)
        Me.txtEstado_conexion_hardkey.Name = "txtEstado_conexion_hardkey"
        Me.txtEstado_conexion_hardkey.Size = New System.Drawing.Size(197, 20)
        Me.txtEstado_conexion_hardkey.TabIndex = 10132
        Me.txtEstado_conexion_hardkey.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(95, 211)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(830, 21)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Conexión con Web service Melrilia"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtComentarios_version_reciente
        '
        Me.txtComentarios_version_reciente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtComentarios_version_reciente.Location = New System.Drawing.Point(259, 283)
        Me.txtComentarios_version_reciente.Name = "txtComentarios_version_reciente"
        Me.txtComentarios_version_reciente.Size = New System.Drawing.Size(661, 20)
        Me.txtComentarios_version_reciente.TabIndex = 10134
        Me.txtComentarios_version_reciente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label17.Location = New System.Drawing.Point(95, 283)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(128, 13)
        Me.Label17.TabIndex = 10133
        Me.Label17.Text = "Comentarios de la versión"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightGray
        Me.Panel6.Location = New System.Drawing.Point(12, 70)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(915, 1)
        Me.Panel6.TabIndex = 10135
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(91, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(234, 24)
        Me.Label16.TabIndex = 10136
        Me.Label16.Text = "Información del Sistema"
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label12.Location = New System.Drawing.Point(95, 37)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(620, 21)
        Me.Label12.TabIndex = 10137
        Me.Label12.Text = "Completo informe de su Software. Versión, actualización disponible, estado de la " &
    "llave HARDKey."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label18.Location = New System.Drawing.Point(95, 82)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(101, 13)
        Me.Label18.TabIndex = 10138
        Me.Label18.Text = "Su número de serie:"
        '
        'txtSerial
        '
        Me.txtSerial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSerial.Location = New System.Drawing.Point(259, 78)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Size = New System.Drawing.Size(120, 20)
        Me.txtSerial.TabIndex = 10139
        Me.txtSerial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEstado_version
        '
        Me.txtEstado_version.AutoSize = True
        Me.txtEstado_version.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstado_version.ForeColor = System.Drawing.Color.Maroon
        Me.txtEstado_version.Location = New System.Drawing.Point(803, 172)
        Me.txtEstado_version.Name = "txtEstado_version"
        Me.txtEstado_version.Size = New System.Drawing.Size(117, 13)
        Me.txtEstado_version.TabIndex = 10145
        Me.txtEstado_version.Text = "DESACTUALIZADA"
        '
        'txtFecha_vence_licencia_uso
        '
        Me.txtFecha_vence_licencia_uso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFecha_vence_licencia_uso.Location = New System.Drawing.Point(259, 471)
        Me.txtFecha_vence_licencia_uso.Name = "txtFecha_vence_licencia_uso"
        Me.txtFecha_vence_licencia_uso.Size = New System.Drawing.Size(197, 20)
        Me.txtFecha_vence_licencia_uso.TabIndex = 10148
        Me.txtFecha_vence_licencia_uso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label19.Location = New System.Drawing.Point(95, 471)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(82, 13)
        Me.Label19.TabIndex = 10147
        Me.Label19.Text = "Licencia de uso"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(95, 352)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(372, 21)
        Me.Label7.TabIndex = 10149
        Me.Label7.Text = "HARDKey"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(491, 352)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(434, 21)
        Me.Label21.TabIndex = 10157
        Me.Label21.Text = "Licencia"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkOpcionalesIVA
        '
        Me.chkOpcionalesIVA.AutoSize = True
        Me.chkOpcionalesIVA.Location = New System.Drawing.Point(494, 382)
        Me.chkOpcionalesIVA.Name = "chkOpcionalesIVA"
        Me.chkOpcionalesIVA.Size = New System.Drawing.Size(145, 17)
        Me.chkOpcionalesIVA.TabIndex = 10158
        Me.chkOpcionalesIVA.Text = "Melrilia Liquiadción de IVA"
        Me.chkOpcionalesIVA.UseVisualStyleBackColor = True
        '
        'chkOpcionalesSueldos
        '
        Me.chkOpcionalesSueldos.AutoSize = True
        Me.chkOpcionalesSueldos.Location = New System.Drawing.Point(494, 413)
        Me.chkOpcionalesSueldos.Name = "chkOpcionalesSueldos"
        Me.chkOpcionalesSueldos.Size = New System.Drawing.Size(216, 17)
        Me.chkOpcionalesSueldos.TabIndex = 10159
        Me.chkOpcionalesSueldos.Text = "Melrilia Liquiadción de Sueldos y Jornales"
        Me.chkOpcionalesSueldos.UseVisualStyleBackColor = True
        '
        'chkOpcionalesContabilidad
        '
        Me.chkOpcionalesContabilidad.AutoSize = True
        Me.chkOpcionalesContabilidad.Location = New System.Drawing.Point(494, 444)
        Me.chkOpcionalesContabilidad.Name = "chkOpcionalesContabilidad"
        Me.chkOpcionalesContabilidad.Size = New System.Drawing.Size(154, 17)
        Me.chkOpcionalesContabilidad.TabIndex = 10160
        Me.chkOpcionalesContabilidad.Text = "Melrilia Contabilidad General"
        Me.chkOpcionalesContabilidad.UseVisualStyleBackColor = True
        '
        'txtHardkey_ip
        '
        Me.txtHardkey_ip.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtHardkey_ip.Location = New System.Drawing.Point(259, 500)
        Me.txtHardkey_ip.Name = "txtHardkey_ip"
        Me.txtHardkey_ip.Size = New System.Drawing.Size(197, 20)
        Me.txtHardkey_ip.TabIndex = 10162
        Me.txtHardkey_ip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label9.Location = New System.Drawing.Point(95, 504)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(158, 35)
        Me.Label9.TabIndex = 10161
        Me.Label9.Text = "Número IP del servidor HARDKey NET"
        '
        'txtFingerprint
        '
        Me.txtFingerprint.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFingerprint.Location = New System.Drawing.Point(447, 78)
        Me.txtFingerprint.Name = "txtFingerprint"
        Me.txtFingerprint.Size = New System.Drawing.Size(473, 20)
        Me.txtFingerprint.TabIndex = 10164
        Me.txtFingerprint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label20.Location = New System.Drawing.Point(385, 82)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 13)
        Me.Label20.TabIndex = 10163
        Me.Label20.Text = "Fingerprint"
        '
        'frmAyudaInformacionSistema
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(949, 591)
        Me.Controls.Add(Me.txtFingerprint)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtHardkey_ip)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkOpcionalesContabilidad)
        Me.Controls.Add(Me.chkOpcionalesSueldos)
        Me.Controls.Add(Me.chkOpcionalesIVA)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtFecha_vence_licencia_uso)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtEstado_version)
        Me.Controls.Add(Me.txtSerial)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.txtComentarios_version_reciente)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtEstado_conexion_hardkey)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.txtCantidad_licencias_red_hardkey)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtHardkey_tipo_conexion)
        Me.Controls.Add(Me.txtFecha_version_reciente)
        Me.Controls.Add(Me.txtFecha_version_instalada)
        Me.Controls.Add(Me.txtVersion_reciente)
        Me.Controls.Add(Me.txtVersion_instalada)
        Me.Controls.Add(Me.txtProgramador)
        Me.Controls.Add(Me.txtNombre_producto)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFecha_soporte)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label15)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAyudaInformacionSistema"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Información del Sistema"
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtNombre_producto As System.Windows.Forms.Label
    Friend WithEvents txtProgramador As System.Windows.Forms.Label
    Friend WithEvents txtVersion_instalada As System.Windows.Forms.Label
    Friend WithEvents txtVersion_reciente As System.Windows.Forms.Label
    Friend WithEvents txtFecha_version_instalada As System.Windows.Forms.Label
    Friend WithEvents txtFecha_version_reciente As System.Windows.Forms.Label
    Friend WithEvents txtHardkey_tipo_conexion As System.Windows.Forms.Label
    Friend WithEvents txtFecha_soporte As System.Windows.Forms.Label
    Friend WithEvents txtCantidad_licencias_red_hardkey As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtEstado_conexion_hardkey As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtComentarios_version_reciente As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtSerial As System.Windows.Forms.Label
    Friend WithEvents txtEstado_version As System.Windows.Forms.Label
    Friend WithEvents txtFecha_vence_licencia_uso As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label21 As Windows.Forms.Label
    Friend WithEvents chkOpcionalesIVA As Windows.Forms.CheckBox
    Friend WithEvents chkOpcionalesSueldos As Windows.Forms.CheckBox
    Friend WithEvents chkOpcionalesContabilidad As Windows.Forms.CheckBox
    Friend WithEvents txtHardkey_ip As Windows.Forms.Label
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents txtFingerprint As Windows.Forms.Label
    Friend WithEvents Label20 As Windows.Forms.Label
End Class
