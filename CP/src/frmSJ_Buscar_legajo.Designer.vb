<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Buscar_legajo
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtTipo_sexo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNumero_documento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTipo_estado_civil = New System.Windows.Forms.ComboBox()
        Me.txtCuil = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCodigo_categoria = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCodigo_situacion_revista = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCodigo_condicion = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtFuncion = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtIngreso_desde = New System.Windows.Forms.MaskedTextBox()
        Me.txtIngreso_hasta = New System.Windows.Forms.MaskedTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEgreso_hasta = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEgreso_desde = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkActivos = New System.Windows.Forms.CheckBox()
        Me.chkBajas = New System.Windows.Forms.CheckBox()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcArchivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcCUIL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNacimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSexo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcEstado_civil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTitulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcEgreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCondicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAntiguedad_reconocida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(994, 53)
        Me.Panel1.TabIndex = 10176
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = My.Resources.Resources.CP_09
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Location = New System.Drawing.Point(4, 8)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(36, 33)
        Me.Panel4.TabIndex = 10117
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(47, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(198, 25)
        Me.Label3.TabIndex = 10122
        Me.Label3.Text = "BUSCAR LEGAJO"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Image = My.Resources.Resources.check2
        Me.cmdAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.Location = New System.Drawing.Point(705, 560)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(171, 38)
        Me.cmdAceptar.TabIndex = 10177
        Me.cmdAceptar.Text = "&Seleccionar F12"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(882, 560)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(100, 38)
        Me.cmdCancelar.TabIndex = 10178
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'txtNombre
        '
        Me.txtNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.txtNombre.Location = New System.Drawing.Point(4, 84)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(315, 23)
        Me.txtNombre.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(4, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(315, 25)
        Me.Label1.TabIndex = 10180
        Me.Label1.Text = "NOMBRE"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(325, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(198, 25)
        Me.Label2.TabIndex = 10182
        Me.Label2.Text = "Nº DE DOCUMENTO"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 609)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(994, 24)
        Me.StatusStrip1.TabIndex = 10183
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(177, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir | F12 -> Seleccionar "
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.RegistrosToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(71, 19)
        Me.RegistrosToolStripStatusLabel.Text = "Registros: 0"
        '
        'txtTipo_sexo
        '
        Me.txtTipo_sexo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipo_sexo.FormattingEnabled = True
        Me.txtTipo_sexo.Location = New System.Drawing.Point(527, 84)
        Me.txtTipo_sexo.Name = "txtTipo_sexo"
        Me.txtTipo_sexo.Size = New System.Drawing.Size(209, 24)
        Me.txtTipo_sexo.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(4, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 25)
        Me.Label4.TabIndex = 10185
        Me.Label4.Text = "CUIT"
        '
        'txtNumero_documento
        '
        Me.txtNumero_documento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.txtNumero_documento.Location = New System.Drawing.Point(325, 84)
        Me.txtNumero_documento.Name = "txtNumero_documento"
        Me.txtNumero_documento.Size = New System.Drawing.Size(198, 23)
        Me.txtNumero_documento.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(527, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(209, 25)
        Me.Label5.TabIndex = 10188
        Me.Label5.Text = "SEXO"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(741, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(249, 25)
        Me.Label6.TabIndex = 10190
        Me.Label6.Text = "ESTADO CIVIL"
        '
        'txtTipo_estado_civil
        '
        Me.txtTipo_estado_civil.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipo_estado_civil.FormattingEnabled = True
        Me.txtTipo_estado_civil.Location = New System.Drawing.Point(741, 84)
        Me.txtTipo_estado_civil.Name = "txtTipo_estado_civil"
        Me.txtTipo_estado_civil.Size = New System.Drawing.Size(249, 24)
        Me.txtTipo_estado_civil.TabIndex = 3
        '
        'txtCuil
        '
        Me.txtCuil.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.txtCuil.Location = New System.Drawing.Point(4, 143)
        Me.txtCuil.Mask = "00-00000000-0"
        Me.txtCuil.Name = "txtCuil"
        Me.txtCuil.Size = New System.Drawing.Size(125, 23)
        Me.txtCuil.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(135, 115)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(209, 25)
        Me.Label7.TabIndex = 10193
        Me.Label7.Text = "CATEGORIA"
        '
        'txtCodigo_categoria
        '
        Me.txtCodigo_categoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo_categoria.FormattingEnabled = True
        Me.txtCodigo_categoria.Location = New System.Drawing.Point(135, 143)
        Me.txtCodigo_categoria.Name = "txtCodigo_categoria"
        Me.txtCodigo_categoria.Size = New System.Drawing.Size(209, 24)
        Me.txtCodigo_categoria.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(351, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(209, 25)
        Me.Label8.TabIndex = 10195
        Me.Label8.Text = "SITUACION DE REVISTA"
        '
        'txtCodigo_situacion_revista
        '
        Me.txtCodigo_situacion_revista.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo_situacion_revista.FormattingEnabled = True
        Me.txtCodigo_situacion_revista.Location = New System.Drawing.Point(351, 143)
        Me.txtCodigo_situacion_revista.Name = "txtCodigo_situacion_revista"
        Me.txtCodigo_situacion_revista.Size = New System.Drawing.Size(209, 24)
        Me.txtCodigo_situacion_revista.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(567, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(209, 25)
        Me.Label9.TabIndex = 10197
        Me.Label9.Text = "CONDICION"
        '
        'txtCodigo_condicion
        '
        Me.txtCodigo_condicion.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo_condicion.FormattingEnabled = True
        Me.txtCodigo_condicion.Location = New System.Drawing.Point(567, 143)
        Me.txtCodigo_condicion.Name = "txtCodigo_condicion"
        Me.txtCodigo_condicion.Size = New System.Drawing.Size(209, 24)
        Me.txtCodigo_condicion.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(781, 115)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(209, 25)
        Me.Label10.TabIndex = 10199
        Me.Label10.Text = "FUNCION"
        '
        'txtFuncion
        '
        Me.txtFuncion.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFuncion.FormattingEnabled = True
        Me.txtFuncion.Location = New System.Drawing.Point(781, 143)
        Me.txtFuncion.Name = "txtFuncion"
        Me.txtFuncion.Size = New System.Drawing.Size(209, 24)
        Me.txtFuncion.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label11.Location = New System.Drawing.Point(6, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(123, 25)
        Me.Label11.TabIndex = 10200
        Me.Label11.Text = "INGRESO DESDE"
        '
        'txtIngreso_desde
        '
        Me.txtIngreso_desde.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.txtIngreso_desde.Location = New System.Drawing.Point(5, 203)
        Me.txtIngreso_desde.Mask = "00/00/0000"
        Me.txtIngreso_desde.Name = "txtIngreso_desde"
        Me.txtIngreso_desde.Size = New System.Drawing.Size(123, 23)
        Me.txtIngreso_desde.TabIndex = 9
        '
        'txtIngreso_hasta
        '
        Me.txtIngreso_hasta.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.txtIngreso_hasta.Location = New System.Drawing.Point(137, 203)
        Me.txtIngreso_hasta.Mask = "00/00/0000"
        Me.txtIngreso_hasta.Name = "txtIngreso_hasta"
        Me.txtIngreso_hasta.Size = New System.Drawing.Size(123, 23)
        Me.txtIngreso_hasta.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label12.Location = New System.Drawing.Point(135, 176)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(126, 25)
        Me.Label12.TabIndex = 10202
        Me.Label12.Text = "INGRESO HASTA"
        '
        'txtEgreso_hasta
        '
        Me.txtEgreso_hasta.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.txtEgreso_hasta.Location = New System.Drawing.Point(479, 203)
        Me.txtEgreso_hasta.Mask = "00/00/0000"
        Me.txtEgreso_hasta.Name = "txtEgreso_hasta"
        Me.txtEgreso_hasta.Size = New System.Drawing.Size(123, 23)
        Me.txtEgreso_hasta.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label13.Location = New System.Drawing.Point(477, 176)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(126, 25)
        Me.Label13.TabIndex = 10206
        Me.Label13.Text = "EGRESO HASTA"
        '
        'txtEgreso_desde
        '
        Me.txtEgreso_desde.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.txtEgreso_desde.Location = New System.Drawing.Point(347, 203)
        Me.txtEgreso_desde.Mask = "00/00/0000"
        Me.txtEgreso_desde.Name = "txtEgreso_desde"
        Me.txtEgreso_desde.Size = New System.Drawing.Size(123, 23)
        Me.txtEgreso_desde.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label14.Location = New System.Drawing.Point(345, 176)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(126, 25)
        Me.Label14.TabIndex = 10204
        Me.Label14.Text = "EGRESO DESDE"
        '
        'chkActivos
        '
        Me.chkActivos.AutoSize = True
        Me.chkActivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.chkActivos.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkActivos.Location = New System.Drawing.Point(626, 180)
        Me.chkActivos.Name = "chkActivos"
        Me.chkActivos.Size = New System.Drawing.Size(143, 21)
        Me.chkActivos.TabIndex = 10208
        Me.chkActivos.TabStop = False
        Me.chkActivos.Text = "INCLUIR ACTIVOS"
        Me.chkActivos.UseVisualStyleBackColor = True
        '
        'chkBajas
        '
        Me.chkBajas.AutoSize = True
        Me.chkBajas.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.chkBajas.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkBajas.Location = New System.Drawing.Point(784, 180)
        Me.chkBajas.Name = "chkBajas"
        Me.chkBajas.Size = New System.Drawing.Size(127, 21)
        Me.chkBajas.TabIndex = 10209
        Me.chkBajas.TabStop = False
        Me.chkBajas.Text = "INCLUIR BAJAS"
        Me.chkBajas.UseVisualStyleBackColor = True
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcLegajo, Me.dgcNombre, Me.dgcArchivo, Me.dgcCUIL, Me.dgcTipo_documento, Me.dgcNumero_documento, Me.dgcNacimiento, Me.dgcSexo, Me.dgcEstado_civil, Me.dgcTitulo, Me.dgcIngreso, Me.dgcEgreso, Me.dgcCodigo_categoria, Me.dgcSituacion, Me.dgcCondicion, Me.dgcCodigo_area, Me.dgcDescripcion_area, Me.dgcAntiguedad_reconocida, Me.Column1})
        Me.dg.Location = New System.Drawing.Point(0, 237)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.RowTemplate.Height = 40
        Me.dg.Size = New System.Drawing.Size(994, 317)
        Me.dg.TabIndex = 10210
        '
        'dgcLegajo
        '
        Me.dgcLegajo.DataPropertyName = "LEGAJO"
        Me.dgcLegajo.HeaderText = "LEGAJO"
        Me.dgcLegajo.Name = "dgcLegajo"
        Me.dgcLegajo.ReadOnly = True
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 250
        '
        'dgcArchivo
        '
        Me.dgcArchivo.DataPropertyName = "ACTIVO"
        Me.dgcArchivo.HeaderText = "ACTIVO"
        Me.dgcArchivo.Name = "dgcArchivo"
        Me.dgcArchivo.ReadOnly = True
        Me.dgcArchivo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcArchivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcArchivo.Width = 80
        '
        'dgcCUIL
        '
        Me.dgcCUIL.DataPropertyName = "CUIL"
        Me.dgcCUIL.HeaderText = "CUIL"
        Me.dgcCUIL.Name = "dgcCUIL"
        Me.dgcCUIL.ReadOnly = True
        Me.dgcCUIL.Width = 120
        '
        'dgcTipo_documento
        '
        Me.dgcTipo_documento.DataPropertyName = "TIPO_DOCUMENTO"
        Me.dgcTipo_documento.HeaderText = "T. DOC."
        Me.dgcTipo_documento.Name = "dgcTipo_documento"
        Me.dgcTipo_documento.ReadOnly = True
        '
        'dgcNumero_documento
        '
        Me.dgcNumero_documento.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgcNumero_documento.HeaderText = "N. DOCUMENTO"
        Me.dgcNumero_documento.Name = "dgcNumero_documento"
        Me.dgcNumero_documento.ReadOnly = True
        Me.dgcNumero_documento.Width = 120
        '
        'dgcNacimiento
        '
        Me.dgcNacimiento.DataPropertyName = "FECHA_NACIMIENTO"
        Me.dgcNacimiento.HeaderText = "NACIMIENTO"
        Me.dgcNacimiento.Name = "dgcNacimiento"
        Me.dgcNacimiento.ReadOnly = True
        Me.dgcNacimiento.Width = 120
        '
        'dgcSexo
        '
        Me.dgcSexo.DataPropertyName = "DESCRIPCION_TIPO_SEXO"
        Me.dgcSexo.HeaderText = "SEXO"
        Me.dgcSexo.Name = "dgcSexo"
        Me.dgcSexo.ReadOnly = True
        '
        'dgcEstado_civil
        '
        Me.dgcEstado_civil.DataPropertyName = "ESTADO_CIVIL"
        Me.dgcEstado_civil.HeaderText = "ESTADO CIVIL"
        Me.dgcEstado_civil.Name = "dgcEstado_civil"
        Me.dgcEstado_civil.ReadOnly = True
        Me.dgcEstado_civil.Width = 150
        '
        'dgcTitulo
        '
        Me.dgcTitulo.DataPropertyName = "TITULO"
        Me.dgcTitulo.HeaderText = "TITULO"
        Me.dgcTitulo.Name = "dgcTitulo"
        Me.dgcTitulo.ReadOnly = True
        Me.dgcTitulo.Width = 150
        '
        'dgcIngreso
        '
        Me.dgcIngreso.DataPropertyName = "FECHA_INGRESO"
        Me.dgcIngreso.HeaderText = "INGRESO"
        Me.dgcIngreso.Name = "dgcIngreso"
        Me.dgcIngreso.ReadOnly = True
        Me.dgcIngreso.Width = 120
        '
        'dgcEgreso
        '
        Me.dgcEgreso.DataPropertyName = "FECHA_EGRESO"
        Me.dgcEgreso.HeaderText = "EGRESO"
        Me.dgcEgreso.Name = "dgcEgreso"
        Me.dgcEgreso.ReadOnly = True
        Me.dgcEgreso.Width = 120
        '
        'dgcCodigo_categoria
        '
        Me.dgcCodigo_categoria.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCodigo_categoria.HeaderText = "CATEGORIA"
        Me.dgcCodigo_categoria.Name = "dgcCodigo_categoria"
        Me.dgcCodigo_categoria.ReadOnly = True
        Me.dgcCodigo_categoria.Width = 150
        '
        'dgcSituacion
        '
        Me.dgcSituacion.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacion.HeaderText = "SIT. DE REVISTA"
        Me.dgcSituacion.Name = "dgcSituacion"
        Me.dgcSituacion.ReadOnly = True
        Me.dgcSituacion.Width = 120
        '
        'dgcCondicion
        '
        Me.dgcCondicion.DataPropertyName = "DESCRIPCION_CONDICION"
        Me.dgcCondicion.HeaderText = "CONDICION"
        Me.dgcCondicion.Name = "dgcCondicion"
        Me.dgcCondicion.ReadOnly = True
        Me.dgcCondicion.Width = 120
        '
        'dgcCodigo_area
        '
        Me.dgcCodigo_area.DataPropertyName = "CODIGO_AREA"
        Me.dgcCodigo_area.HeaderText = "COD. AREA"
        Me.dgcCodigo_area.Name = "dgcCodigo_area"
        Me.dgcCodigo_area.ReadOnly = True
        '
        'dgcDescripcion_area
        '
        Me.dgcDescripcion_area.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcDescripcion_area.HeaderText = "DESC. AREA"
        Me.dgcDescripcion_area.Name = "dgcDescripcion_area"
        Me.dgcDescripcion_area.ReadOnly = True
        Me.dgcDescripcion_area.Width = 150
        '
        'dgcAntiguedad_reconocida
        '
        Me.dgcAntiguedad_reconocida.DataPropertyName = "ANTIGUEDAD_RECONOCIDA"
        Me.dgcAntiguedad_reconocida.HeaderText = "ANT. ACUM."
        Me.dgcAntiguedad_reconocida.Name = "dgcAntiguedad_reconocida"
        Me.dgcAntiguedad_reconocida.ReadOnly = True
        Me.dgcAntiguedad_reconocida.Width = 120
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "SICOSS_OMITIR931"
        Me.Column1.HeaderText = "OMITIR 931"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'frmSJ_Buscar_legajo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(994, 633)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.chkBajas)
        Me.Controls.Add(Me.chkActivos)
        Me.Controls.Add(Me.txtEgreso_hasta)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtEgreso_desde)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtIngreso_hasta)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtIngreso_desde)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtFuncion)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtCodigo_condicion)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtCodigo_situacion_revista)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtCodigo_categoria)
        Me.Controls.Add(Me.txtCuil)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTipo_estado_civil)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtNumero_documento)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTipo_sexo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSJ_Buscar_legajo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buscar Categorías"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtTipo_sexo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNumero_documento As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_estado_civil As System.Windows.Forms.ComboBox
    Friend WithEvents txtCuil As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_categoria As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_situacion_revista As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_condicion As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtFuncion As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtIngreso_desde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtIngreso_hasta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEgreso_hasta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEgreso_desde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkActivos As System.Windows.Forms.CheckBox
    Friend WithEvents chkBajas As System.Windows.Forms.CheckBox
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents dgcLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcArchivo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcCUIL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNacimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSexo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcEstado_civil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTitulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcEgreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo_categoria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSituacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCondicion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo_area As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_area As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAntiguedad_reconocida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
