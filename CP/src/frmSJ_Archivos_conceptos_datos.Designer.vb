Partial Class frmSJ_Archivos_conceptos_datos
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Archivos_conceptos_datos))
        Me.ProcesoStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.Proceso = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageGeneral = New System.Windows.Forms.TabPage()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chkSAC = New System.Windows.Forms.CheckBox()
        Me.txtObservacion = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtVigencia_hasta = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtVigencia_desde = New System.Windows.Forms.MaskedTextBox()
        Me.txtDescripcion_cuenta = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTipo = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TabPageFormulas = New System.Windows.Forms.TabPage()
        Me.TabControl11 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtFormula_importe = New System.Windows.Forms.TextBox()
        Me.cmdBuscarFuncionMonto = New System.Windows.Forms.Button()
        Me.cmdValida_importe = New System.Windows.Forms.Button()
        Me.cmdValida_monto = New System.Windows.Forms.Button()
        Me.cmdBuscarFuncionImporte = New System.Windows.Forms.Button()
        Me.txtFormula_monto = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkPrint_cantidad = New System.Windows.Forms.CheckBox()
        Me.txtFormula_porcentaje = New System.Windows.Forms.TextBox()
        Me.cmdBuscarFuncionCantidad = New System.Windows.Forms.Button()
        Me.cmdValida_porcentaje = New System.Windows.Forms.Button()
        Me.cmdValida_cantidad = New System.Windows.Forms.Button()
        Me.cmdBuscarFuncionPorcentaje = New System.Windows.Forms.Button()
        Me.txtFormula_cantidad = New System.Windows.Forms.TextBox()
        Me.chkPrint_porcentaje = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkPrint_precio = New System.Windows.Forms.CheckBox()
        Me.txtFormula_precio = New System.Windows.Forms.TextBox()
        Me.cmdBuscarFuncionPrecio = New System.Windows.Forms.Button()
        Me.cmdValida_precio = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkRedondear_monto = New System.Windows.Forms.CheckBox()
        Me.txtMensaje_valido = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmdBuscarFuncionValido = New System.Windows.Forms.Button()
        Me.cmdValida_valides = New System.Windows.Forms.Button()
        Me.cmdBuscarFuncionIncluir = New System.Windows.Forms.Button()
        Me.cmdValida_inclusion = New System.Windows.Forms.Button()
        Me.txtFormula_valido = New System.Windows.Forms.TextBox()
        Me.txtValido = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtFormula_incluir = New System.Windows.Forms.TextBox()
        Me.txtIncluir = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPageGrupo = New System.Windows.Forms.TabPage()
        Me.lbxConvenios = New System.Windows.Forms.CheckedListBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTipos_liquidacion = New System.Windows.Forms.CheckedListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPageGanancias = New System.Windows.Forms.TabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkProrratear_ganacias = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTipo_ganancias = New System.Windows.Forms.ComboBox()
        Me.TabPageDEJOS = New System.Windows.Forms.TabPage()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTipo_dejos = New System.Windows.Forms.ComboBox()
        Me.TabPageF931 = New System.Windows.Forms.TabPage()
        Me.chkSICOSS_Tiporem11 = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkSICOSS_dias_trabajados = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkSICOSS_Horas_trabajadas = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkSICOSS_Tiporem9 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem8 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem7 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem6 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem5 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem4 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem3 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem2 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem1 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_tiporemt = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtTipo_sicoss = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TabPageLSD = New System.Windows.Forms.TabPage()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabPageUOCRA = New System.Windows.Forms.TabPage()
        Me.chkUOCRA_FCL = New System.Windows.Forms.CheckBox()
        Me.TabPageComentarios = New System.Windows.Forms.TabPage()
        Me.txtComentario = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ProcesoStatusStrip.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.TabPageFormulas.SuspendLayout()
        Me.TabControl11.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPageGrupo.SuspendLayout()
        Me.TabPageGanancias.SuspendLayout()
        Me.TabPageDEJOS.SuspendLayout()
        Me.TabPageF931.SuspendLayout()
        Me.TabPageLSD.SuspendLayout()
        Me.TabPageUOCRA.SuspendLayout()
        Me.TabPageComentarios.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProcesoStatusStrip
        '
        Me.ProcesoStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Proceso})
        Me.ProcesoStatusStrip.Location = New System.Drawing.Point(0, 514)
        Me.ProcesoStatusStrip.Name = "ProcesoStatusStrip"
        Me.ProcesoStatusStrip.Size = New System.Drawing.Size(647, 22)
        Me.ProcesoStatusStrip.TabIndex = 13
        Me.ProcesoStatusStrip.Text = "StatusStrip1"
        '
        'Proceso
        '
        Me.Proceso.BackColor = System.Drawing.Color.Transparent
        Me.Proceso.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.Proceso.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Proceso.Name = "proceso"
        Me.Proceso.Size = New System.Drawing.Size(68, 17)
        Me.Proceso.Text = "ESC -> Salir"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Controls.Add(Me.TabPageFormulas)
        Me.TabControl1.Controls.Add(Me.TabPageGrupo)
        Me.TabControl1.Controls.Add(Me.TabPageGanancias)
        Me.TabControl1.Controls.Add(Me.TabPageDEJOS)
        Me.TabControl1.Controls.Add(Me.TabPageF931)
        Me.TabControl1.Controls.Add(Me.TabPageLSD)
        Me.TabControl1.Controls.Add(Me.TabPageUOCRA)
        Me.TabControl1.Controls.Add(Me.TabPageComentarios)
        Me.TabControl1.Location = New System.Drawing.Point(13, 72)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(622, 376)
        Me.TabControl1.TabIndex = 2
        Me.TabControl1.TabStop = False
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.Controls.Add(Me.Label31)
        Me.TabPageGeneral.Controls.Add(Me.Label26)
        Me.TabPageGeneral.Controls.Add(Me.Label30)
        Me.TabPageGeneral.Controls.Add(Me.chkSAC)
        Me.TabPageGeneral.Controls.Add(Me.txtObservacion)
        Me.TabPageGeneral.Controls.Add(Me.Label7)
        Me.TabPageGeneral.Controls.Add(Me.Label6)
        Me.TabPageGeneral.Controls.Add(Me.txtVigencia_hasta)
        Me.TabPageGeneral.Controls.Add(Me.Label5)
        Me.TabPageGeneral.Controls.Add(Me.txtVigencia_desde)
        Me.TabPageGeneral.Controls.Add(Me.txtDescripcion_cuenta)
        Me.TabPageGeneral.Controls.Add(Me.Label3)
        Me.TabPageGeneral.Controls.Add(Me.txtTipo)
        Me.TabPageGeneral.Controls.Add(Me.Label32)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(614, 350)
        Me.TabPageGeneral.TabIndex = 0
        Me.TabPageGeneral.Text = "General"
        Me.TabPageGeneral.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(11, 183)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(590, 55)
        Me.Label31.TabIndex = 10192
        Me.Label31.Text = resources.GetString("Label31.Text")
        '
        'Label26
        '
        Me.Label26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(11, 150)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(591, 23)
        Me.Label26.TabIndex = 10191
        Me.Label26.Text = "OBSERVACIONES COMPLEMENTARIAS"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.ForeColor = System.Drawing.Color.Navy
        Me.Label30.Location = New System.Drawing.Point(11, 252)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(91, 13)
        Me.Label30.TabIndex = 10190
        Me.Label30.Text = "OBSRVACIONES"
        '
        'chkSAC
        '
        Me.chkSAC.AutoSize = True
        Me.chkSAC.ForeColor = System.Drawing.Color.Navy
        Me.chkSAC.Location = New System.Drawing.Point(15, 320)
        Me.chkSAC.Name = "chkSAC"
        Me.chkSAC.Size = New System.Drawing.Size(307, 17)
        Me.chkSAC.TabIndex = 140
        Me.chkSAC.Text = "Incluir en cálculo de mayor remuneración de la función SAC"
        Me.chkSAC.UseVisualStyleBackColor = True
        '
        'txtObservacion
        '
        Me.txtObservacion.Location = New System.Drawing.Point(108, 249)
        Me.txtObservacion.MaxLength = 40
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.Size = New System.Drawing.Size(488, 20)
        Me.txtObservacion.TabIndex = 130
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(12, 283)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(591, 23)
        Me.Label7.TabIndex = 10187
        Me.Label7.Text = "SAC"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(12, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 10080
        Me.Label6.Text = "HASTA"
        '
        'txtVigencia_hasta
        '
        Me.txtVigencia_hasta.Location = New System.Drawing.Point(108, 105)
        Me.txtVigencia_hasta.Mask = "00/0000"
        Me.txtVigencia_hasta.Name = "txtVigencia_hasta"
        Me.txtVigencia_hasta.Size = New System.Drawing.Size(62, 20)
        Me.txtVigencia_hasta.TabIndex = 120
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(12, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 10078
        Me.Label5.Text = "DESDE"
        '
        'txtVigencia_desde
        '
        Me.txtVigencia_desde.Location = New System.Drawing.Point(108, 79)
        Me.txtVigencia_desde.Mask = "00/0000"
        Me.txtVigencia_desde.Name = "txtVigencia_desde"
        Me.txtVigencia_desde.Size = New System.Drawing.Size(62, 20)
        Me.txtVigencia_desde.TabIndex = 110
        '
        'txtDescripcion_cuenta
        '
        Me.txtDescripcion_cuenta.Location = New System.Drawing.Point(235, 76)
        Me.txtDescripcion_cuenta.Name = "txtDescripcion_cuenta"
        Me.txtDescripcion_cuenta.Size = New System.Drawing.Size(362, 20)
        Me.txtDescripcion_cuenta.TabIndex = 10076
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(12, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 10072
        Me.Label3.Text = "TIPO"
        '
        'txtTipo
        '
        Me.txtTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo.FormattingEnabled = True
        Me.txtTipo.Location = New System.Drawing.Point(108, 48)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(489, 21)
        Me.txtTipo.TabIndex = 100
        '
        'Label32
        '
        Me.Label32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(12, 10)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(591, 23)
        Me.Label32.TabIndex = 10193
        Me.Label32.Text = "TIPO Y PERIODO"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageFormulas
        '
        Me.TabPageFormulas.Controls.Add(Me.TabControl11)
        Me.TabPageFormulas.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFormulas.Name = "TabPageFormulas"
        Me.TabPageFormulas.Size = New System.Drawing.Size(614, 350)
        Me.TabPageFormulas.TabIndex = 2
        Me.TabPageFormulas.Text = "Fórmulas"
        Me.TabPageFormulas.UseVisualStyleBackColor = True
        '
        'TabControl11
        '
        Me.TabControl11.Controls.Add(Me.TabPage4)
        Me.TabControl11.Controls.Add(Me.TabPage5)
        Me.TabControl11.Location = New System.Drawing.Point(3, 3)
        Me.TabControl11.Name = "TabControl11"
        Me.TabControl11.SelectedIndex = 0
        Me.TabControl11.Size = New System.Drawing.Size(610, 329)
        Me.TabControl11.TabIndex = 0
        Me.TabControl11.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.Panel1)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.txtFormula_importe)
        Me.TabPage4.Controls.Add(Me.cmdBuscarFuncionMonto)
        Me.TabPage4.Controls.Add(Me.cmdValida_importe)
        Me.TabPage4.Controls.Add(Me.cmdValida_monto)
        Me.TabPage4.Controls.Add(Me.cmdBuscarFuncionImporte)
        Me.TabPage4.Controls.Add(Me.txtFormula_monto)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.chkPrint_cantidad)
        Me.TabPage4.Controls.Add(Me.txtFormula_porcentaje)
        Me.TabPage4.Controls.Add(Me.cmdBuscarFuncionCantidad)
        Me.TabPage4.Controls.Add(Me.cmdValida_porcentaje)
        Me.TabPage4.Controls.Add(Me.cmdValida_cantidad)
        Me.TabPage4.Controls.Add(Me.cmdBuscarFuncionPorcentaje)
        Me.TabPage4.Controls.Add(Me.txtFormula_cantidad)
        Me.TabPage4.Controls.Add(Me.chkPrint_porcentaje)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.chkPrint_precio)
        Me.TabPage4.Controls.Add(Me.txtFormula_precio)
        Me.TabPage4.Controls.Add(Me.cmdBuscarFuncionPrecio)
        Me.TabPage4.Controls.Add(Me.cmdValida_precio)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(602, 303)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Campos"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(7, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(589, 23)
        Me.Label15.TabIndex = 10188
        Me.Label15.Text = "Fórmulas"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(-1, 229)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(598, 1)
        Me.Panel1.TabIndex = 10189
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(6, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 10073
        Me.Label10.Text = "IMPORTE"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(10, 243)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(133, 13)
        Me.Label14.TabIndex = 10095
        Me.Label14.Text = "MONTO DEL CONCEPTO"
        '
        'txtFormula_importe
        '
        Me.txtFormula_importe.Location = New System.Drawing.Point(6, 58)
        Me.txtFormula_importe.Name = "txtFormula_importe"
        Me.txtFormula_importe.Size = New System.Drawing.Size(512, 20)
        Me.txtFormula_importe.TabIndex = 0
        '
        'cmdBuscarFuncionMonto
        '
        Me.cmdBuscarFuncionMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarFuncionMonto.Location = New System.Drawing.Point(551, 265)
        Me.cmdBuscarFuncionMonto.Name = "cmdBuscarFuncionMonto"
        Me.cmdBuscarFuncionMonto.Size = New System.Drawing.Size(27, 23)
        Me.cmdBuscarFuncionMonto.TabIndex = 10094
        Me.cmdBuscarFuncionMonto.TabStop = False
        Me.cmdBuscarFuncionMonto.Text = "f(x)"
        Me.cmdBuscarFuncionMonto.UseVisualStyleBackColor = True
        '
        'cmdValida_importe
        '
        Me.cmdValida_importe.AutoSize = True
        Me.cmdValida_importe.Image = CType(resources.GetObject("cmdValida_importe.Image"), System.Drawing.Image)
        Me.cmdValida_importe.Location = New System.Drawing.Point(528, 58)
        Me.cmdValida_importe.Name = "cmdValida_importe"
        Me.cmdValida_importe.Size = New System.Drawing.Size(23, 22)
        Me.cmdValida_importe.TabIndex = 10075
        Me.cmdValida_importe.TabStop = False
        Me.cmdValida_importe.UseVisualStyleBackColor = True
        '
        'cmdValida_monto
        '
        Me.cmdValida_monto.AutoSize = True
        Me.cmdValida_monto.Image = CType(resources.GetObject("cmdValida_monto.Image"), System.Drawing.Image)
        Me.cmdValida_monto.Location = New System.Drawing.Point(526, 265)
        Me.cmdValida_monto.Name = "cmdValida_monto"
        Me.cmdValida_monto.Size = New System.Drawing.Size(23, 22)
        Me.cmdValida_monto.TabIndex = 10093
        Me.cmdValida_monto.TabStop = False
        Me.cmdValida_monto.UseVisualStyleBackColor = True
        '
        'cmdBuscarFuncionImporte
        '
        Me.cmdBuscarFuncionImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarFuncionImporte.Location = New System.Drawing.Point(553, 58)
        Me.cmdBuscarFuncionImporte.Name = "cmdBuscarFuncionImporte"
        Me.cmdBuscarFuncionImporte.Size = New System.Drawing.Size(27, 23)
        Me.cmdBuscarFuncionImporte.TabIndex = 10076
        Me.cmdBuscarFuncionImporte.TabStop = False
        Me.cmdBuscarFuncionImporte.Text = "f(x)"
        Me.cmdBuscarFuncionImporte.UseVisualStyleBackColor = True
        '
        'txtFormula_monto
        '
        Me.txtFormula_monto.Location = New System.Drawing.Point(9, 266)
        Me.txtFormula_monto.Name = "txtFormula_monto"
        Me.txtFormula_monto.Size = New System.Drawing.Size(509, 20)
        Me.txtFormula_monto.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(6, 84)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 13)
        Me.Label11.TabIndex = 10077
        Me.Label11.Text = "PORCENTAJE"
        '
        'chkPrint_cantidad
        '
        Me.chkPrint_cantidad.AutoSize = True
        Me.chkPrint_cantidad.Location = New System.Drawing.Point(525, 203)
        Me.chkPrint_cantidad.Name = "chkPrint_cantidad"
        Me.chkPrint_cantidad.Size = New System.Drawing.Size(61, 17)
        Me.chkPrint_cantidad.TabIndex = 10091
        Me.chkPrint_cantidad.TabStop = False
        Me.chkPrint_cantidad.Text = "Imprimir"
        Me.chkPrint_cantidad.UseVisualStyleBackColor = True
        '
        'txtFormula_porcentaje
        '
        Me.txtFormula_porcentaje.Location = New System.Drawing.Point(6, 102)
        Me.txtFormula_porcentaje.Name = "txtFormula_porcentaje"
        Me.txtFormula_porcentaje.Size = New System.Drawing.Size(450, 20)
        Me.txtFormula_porcentaje.TabIndex = 1
        '
        'cmdBuscarFuncionCantidad
        '
        Me.cmdBuscarFuncionCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarFuncionCantidad.Location = New System.Drawing.Point(492, 199)
        Me.cmdBuscarFuncionCantidad.Name = "cmdBuscarFuncionCantidad"
        Me.cmdBuscarFuncionCantidad.Size = New System.Drawing.Size(27, 23)
        Me.cmdBuscarFuncionCantidad.TabIndex = 10090
        Me.cmdBuscarFuncionCantidad.TabStop = False
        Me.cmdBuscarFuncionCantidad.Text = "f(x)"
        Me.cmdBuscarFuncionCantidad.UseVisualStyleBackColor = True
        '
        'cmdValida_porcentaje
        '
        Me.cmdValida_porcentaje.AutoSize = True
        Me.cmdValida_porcentaje.Image = CType(resources.GetObject("cmdValida_porcentaje.Image"), System.Drawing.Image)
        Me.cmdValida_porcentaje.Location = New System.Drawing.Point(466, 103)
        Me.cmdValida_porcentaje.Name = "cmdValida_porcentaje"
        Me.cmdValida_porcentaje.Size = New System.Drawing.Size(23, 22)
        Me.cmdValida_porcentaje.TabIndex = 10079
        Me.cmdValida_porcentaje.TabStop = False
        Me.cmdValida_porcentaje.UseVisualStyleBackColor = True
        '
        'cmdValida_cantidad
        '
        Me.cmdValida_cantidad.AutoSize = True
        Me.cmdValida_cantidad.Image = CType(resources.GetObject("cmdValida_cantidad.Image"), System.Drawing.Image)
        Me.cmdValida_cantidad.Location = New System.Drawing.Point(466, 199)
        Me.cmdValida_cantidad.Name = "cmdValida_cantidad"
        Me.cmdValida_cantidad.Size = New System.Drawing.Size(23, 22)
        Me.cmdValida_cantidad.TabIndex = 10089
        Me.cmdValida_cantidad.TabStop = False
        Me.cmdValida_cantidad.UseVisualStyleBackColor = True
        '
        'cmdBuscarFuncionPorcentaje
        '
        Me.cmdBuscarFuncionPorcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarFuncionPorcentaje.Location = New System.Drawing.Point(491, 103)
        Me.cmdBuscarFuncionPorcentaje.Name = "cmdBuscarFuncionPorcentaje"
        Me.cmdBuscarFuncionPorcentaje.Size = New System.Drawing.Size(27, 23)
        Me.cmdBuscarFuncionPorcentaje.TabIndex = 10080
        Me.cmdBuscarFuncionPorcentaje.TabStop = False
        Me.cmdBuscarFuncionPorcentaje.Text = "f(x)"
        Me.cmdBuscarFuncionPorcentaje.UseVisualStyleBackColor = True
        '
        'txtFormula_cantidad
        '
        Me.txtFormula_cantidad.Location = New System.Drawing.Point(7, 200)
        Me.txtFormula_cantidad.Name = "txtFormula_cantidad"
        Me.txtFormula_cantidad.Size = New System.Drawing.Size(450, 20)
        Me.txtFormula_cantidad.TabIndex = 3
        '
        'chkPrint_porcentaje
        '
        Me.chkPrint_porcentaje.AutoSize = True
        Me.chkPrint_porcentaje.Location = New System.Drawing.Point(524, 107)
        Me.chkPrint_porcentaje.Name = "chkPrint_porcentaje"
        Me.chkPrint_porcentaje.Size = New System.Drawing.Size(61, 17)
        Me.chkPrint_porcentaje.TabIndex = 10081
        Me.chkPrint_porcentaje.TabStop = False
        Me.chkPrint_porcentaje.Text = "Imprimir"
        Me.chkPrint_porcentaje.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(7, 178)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 10087
        Me.Label13.Text = "CANTIDAD"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(6, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 13)
        Me.Label12.TabIndex = 10082
        Me.Label12.Text = "PRECIO"
        '
        'chkPrint_precio
        '
        Me.chkPrint_precio.AutoSize = True
        Me.chkPrint_precio.Location = New System.Drawing.Point(524, 153)
        Me.chkPrint_precio.Name = "chkPrint_precio"
        Me.chkPrint_precio.Size = New System.Drawing.Size(61, 17)
        Me.chkPrint_precio.TabIndex = 10086
        Me.chkPrint_precio.TabStop = False
        Me.chkPrint_precio.Text = "Imprimir"
        Me.chkPrint_precio.UseVisualStyleBackColor = True
        '
        'txtFormula_precio
        '
        Me.txtFormula_precio.Location = New System.Drawing.Point(6, 149)
        Me.txtFormula_precio.Name = "txtFormula_precio"
        Me.txtFormula_precio.Size = New System.Drawing.Size(450, 20)
        Me.txtFormula_precio.TabIndex = 2
        '
        'cmdBuscarFuncionPrecio
        '
        Me.cmdBuscarFuncionPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarFuncionPrecio.Location = New System.Drawing.Point(491, 149)
        Me.cmdBuscarFuncionPrecio.Name = "cmdBuscarFuncionPrecio"
        Me.cmdBuscarFuncionPrecio.Size = New System.Drawing.Size(27, 23)
        Me.cmdBuscarFuncionPrecio.TabIndex = 10085
        Me.cmdBuscarFuncionPrecio.TabStop = False
        Me.cmdBuscarFuncionPrecio.Text = "f(x)"
        Me.cmdBuscarFuncionPrecio.UseVisualStyleBackColor = True
        '
        'cmdValida_precio
        '
        Me.cmdValida_precio.AutoSize = True
        Me.cmdValida_precio.Image = CType(resources.GetObject("cmdValida_precio.Image"), System.Drawing.Image)
        Me.cmdValida_precio.Location = New System.Drawing.Point(466, 149)
        Me.cmdValida_precio.Name = "cmdValida_precio"
        Me.cmdValida_precio.Size = New System.Drawing.Size(23, 22)
        Me.cmdValida_precio.TabIndex = 10084
        Me.cmdValida_precio.TabStop = False
        Me.cmdValida_precio.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Panel3)
        Me.TabPage5.Controls.Add(Me.chkRedondear_monto)
        Me.TabPage5.Controls.Add(Me.txtMensaje_valido)
        Me.TabPage5.Controls.Add(Me.Label19)
        Me.TabPage5.Controls.Add(Me.cmdBuscarFuncionValido)
        Me.TabPage5.Controls.Add(Me.cmdValida_valides)
        Me.TabPage5.Controls.Add(Me.cmdBuscarFuncionIncluir)
        Me.TabPage5.Controls.Add(Me.cmdValida_inclusion)
        Me.TabPage5.Controls.Add(Me.txtFormula_valido)
        Me.TabPage5.Controls.Add(Me.txtValido)
        Me.TabPage5.Controls.Add(Me.Label18)
        Me.TabPage5.Controls.Add(Me.txtFormula_incluir)
        Me.TabPage5.Controls.Add(Me.txtIncluir)
        Me.TabPage5.Controls.Add(Me.Label17)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(602, 303)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Avanzado"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel3.Location = New System.Drawing.Point(2, 248)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(598, 1)
        Me.Panel3.TabIndex = 10203
        '
        'chkRedondear_monto
        '
        Me.chkRedondear_monto.ForeColor = System.Drawing.Color.Navy
        Me.chkRedondear_monto.Location = New System.Drawing.Point(5, 255)
        Me.chkRedondear_monto.Name = "chkRedondear_monto"
        Me.chkRedondear_monto.Size = New System.Drawing.Size(587, 33)
        Me.chkRedondear_monto.TabIndex = 5
        Me.chkRedondear_monto.Text = "Redondear antes de Grabar (Desmarque la casilla si necesita la mayor presición. E" & _
    "j. cálculo de Porcentaje s/sueldo Bruto)"
        Me.chkRedondear_monto.UseVisualStyleBackColor = True
        '
        'txtMensaje_valido
        '
        Me.txtMensaje_valido.Location = New System.Drawing.Point(9, 200)
        Me.txtMensaje_valido.Name = "txtMensaje_valido"
        Me.txtMensaje_valido.Size = New System.Drawing.Size(583, 20)
        Me.txtMensaje_valido.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(10, 180)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(173, 13)
        Me.Label19.TabIndex = 10200
        Me.Label19.Text = "MENSAJE CUANDO HAY ERROR"
        '
        'cmdBuscarFuncionValido
        '
        Me.cmdBuscarFuncionValido.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarFuncionValido.Location = New System.Drawing.Point(565, 145)
        Me.cmdBuscarFuncionValido.Name = "cmdBuscarFuncionValido"
        Me.cmdBuscarFuncionValido.Size = New System.Drawing.Size(27, 23)
        Me.cmdBuscarFuncionValido.TabIndex = 10199
        Me.cmdBuscarFuncionValido.Text = "f(x)"
        Me.cmdBuscarFuncionValido.UseVisualStyleBackColor = True
        '
        'cmdValida_valides
        '
        Me.cmdValida_valides.AutoSize = True
        Me.cmdValida_valides.Image = CType(resources.GetObject("cmdValida_valides.Image"), System.Drawing.Image)
        Me.cmdValida_valides.Location = New System.Drawing.Point(541, 145)
        Me.cmdValida_valides.Name = "cmdValida_valides"
        Me.cmdValida_valides.Size = New System.Drawing.Size(23, 22)
        Me.cmdValida_valides.TabIndex = 10198
        Me.cmdValida_valides.TabStop = False
        Me.cmdValida_valides.UseVisualStyleBackColor = True
        '
        'cmdBuscarFuncionIncluir
        '
        Me.cmdBuscarFuncionIncluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarFuncionIncluir.Location = New System.Drawing.Point(565, 63)
        Me.cmdBuscarFuncionIncluir.Name = "cmdBuscarFuncionIncluir"
        Me.cmdBuscarFuncionIncluir.Size = New System.Drawing.Size(27, 23)
        Me.cmdBuscarFuncionIncluir.TabIndex = 10197
        Me.cmdBuscarFuncionIncluir.Text = "f(x)"
        Me.cmdBuscarFuncionIncluir.UseVisualStyleBackColor = True
        '
        'cmdValida_inclusion
        '
        Me.cmdValida_inclusion.AutoSize = True
        Me.cmdValida_inclusion.Image = CType(resources.GetObject("cmdValida_inclusion.Image"), System.Drawing.Image)
        Me.cmdValida_inclusion.Location = New System.Drawing.Point(541, 63)
        Me.cmdValida_inclusion.Name = "cmdValida_inclusion"
        Me.cmdValida_inclusion.Size = New System.Drawing.Size(23, 22)
        Me.cmdValida_inclusion.TabIndex = 10196
        Me.cmdValida_inclusion.TabStop = False
        Me.cmdValida_inclusion.UseVisualStyleBackColor = True
        '
        'txtFormula_valido
        '
        Me.txtFormula_valido.Location = New System.Drawing.Point(9, 149)
        Me.txtFormula_valido.Name = "txtFormula_valido"
        Me.txtFormula_valido.Size = New System.Drawing.Size(526, 20)
        Me.txtFormula_valido.TabIndex = 3
        '
        'txtValido
        '
        Me.txtValido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtValido.FormattingEnabled = True
        Me.txtValido.Items.AddRange(New Object() {"0 - Siempre válido", "1 - Valido si..."})
        Me.txtValido.Location = New System.Drawing.Point(9, 122)
        Me.txtValido.Name = "txtValido"
        Me.txtValido.Size = New System.Drawing.Size(583, 21)
        Me.txtValido.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(6, 102)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 13)
        Me.Label18.TabIndex = 10193
        Me.Label18.Text = "VALIDO SI..."
        '
        'txtFormula_incluir
        '
        Me.txtFormula_incluir.Location = New System.Drawing.Point(6, 67)
        Me.txtFormula_incluir.Name = "txtFormula_incluir"
        Me.txtFormula_incluir.Size = New System.Drawing.Size(529, 20)
        Me.txtFormula_incluir.TabIndex = 1
        '
        'txtIncluir
        '
        Me.txtIncluir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtIncluir.FormattingEnabled = True
        Me.txtIncluir.Items.AddRange(New Object() {"0 - No Incluir", "1 - Incluir Siempre", "2 - Incluir si no es Cero", "3 - Incluir si se cumple la Siguiente Condición:"})
        Me.txtIncluir.Location = New System.Drawing.Point(6, 35)
        Me.txtIncluir.Name = "txtIncluir"
        Me.txtIncluir.Size = New System.Drawing.Size(586, 21)
        Me.txtIncluir.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(6, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 13)
        Me.Label17.TabIndex = 10190
        Me.Label17.Text = "INCLUIR SI..."
        '
        'TabPageGrupo
        '
        Me.TabPageGrupo.Controls.Add(Me.lbxConvenios)
        Me.TabPageGrupo.Controls.Add(Me.Label9)
        Me.TabPageGrupo.Controls.Add(Me.txtTipos_liquidacion)
        Me.TabPageGrupo.Controls.Add(Me.Label8)
        Me.TabPageGrupo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageGrupo.Name = "TabPageGrupo"
        Me.TabPageGrupo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGrupo.Size = New System.Drawing.Size(614, 350)
        Me.TabPageGrupo.TabIndex = 1
        Me.TabPageGrupo.Text = "Grupo de conceptos/convenios"
        Me.TabPageGrupo.UseVisualStyleBackColor = True
        '
        'lbxConvenios
        '
        Me.lbxConvenios.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbxConvenios.CheckOnClick = True
        Me.lbxConvenios.FormattingEnabled = True
        Me.lbxConvenios.Location = New System.Drawing.Point(3, 195)
        Me.lbxConvenios.Name = "lbxConvenios"
        Me.lbxConvenios.Size = New System.Drawing.Size(611, 124)
        Me.lbxConvenios.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(6, 159)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(602, 23)
        Me.Label9.TabIndex = 10189
        Me.Label9.Text = "Convenios"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTipos_liquidacion
        '
        Me.txtTipos_liquidacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTipos_liquidacion.CheckOnClick = True
        Me.txtTipos_liquidacion.FormattingEnabled = True
        Me.txtTipos_liquidacion.Location = New System.Drawing.Point(6, 55)
        Me.txtTipos_liquidacion.Name = "txtTipos_liquidacion"
        Me.txtTipos_liquidacion.Size = New System.Drawing.Size(602, 79)
        Me.txtTipos_liquidacion.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(602, 23)
        Me.Label8.TabIndex = 10187
        Me.Label8.Text = "Tipos de liquidación"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageGanancias
        '
        Me.TabPageGanancias.Controls.Add(Me.Label22)
        Me.TabPageGanancias.Controls.Add(Me.Label23)
        Me.TabPageGanancias.Controls.Add(Me.chkProrratear_ganacias)
        Me.TabPageGanancias.Controls.Add(Me.Label21)
        Me.TabPageGanancias.Controls.Add(Me.txtTipo_ganancias)
        Me.TabPageGanancias.Location = New System.Drawing.Point(4, 22)
        Me.TabPageGanancias.Name = "TabPageGanancias"
        Me.TabPageGanancias.Size = New System.Drawing.Size(614, 350)
        Me.TabPageGanancias.TabIndex = 3
        Me.TabPageGanancias.Text = "Ganancias"
        Me.TabPageGanancias.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(17, 211)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(586, 106)
        Me.Label22.TabIndex = 10194
        Me.Label22.Text = resources.GetString("Label22.Text")
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(17, 145)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(586, 66)
        Me.Label23.TabIndex = 10193
        Me.Label23.Text = resources.GetString("Label23.Text")
        '
        'chkProrratear_ganacias
        '
        Me.chkProrratear_ganacias.AutoSize = True
        Me.chkProrratear_ganacias.ForeColor = System.Drawing.Color.Navy
        Me.chkProrratear_ganacias.Location = New System.Drawing.Point(20, 63)
        Me.chkProrratear_ganacias.Name = "chkProrratear_ganacias"
        Me.chkProrratear_ganacias.Size = New System.Drawing.Size(199, 17)
        Me.chkProrratear_ganacias.TabIndex = 1
        Me.chkProrratear_ganacias.Text = "Prorratear en cuotas hasta diciembre"
        Me.chkProrratear_ganacias.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(14, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 13)
        Me.Label21.TabIndex = 10191
        Me.Label21.Text = "TIPO"
        '
        'txtTipo_ganancias
        '
        Me.txtTipo_ganancias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_ganancias.FormattingEnabled = True
        Me.txtTipo_ganancias.Location = New System.Drawing.Point(64, 23)
        Me.txtTipo_ganancias.Name = "txtTipo_ganancias"
        Me.txtTipo_ganancias.Size = New System.Drawing.Size(539, 21)
        Me.txtTipo_ganancias.TabIndex = 0
        '
        'TabPageDEJOS
        '
        Me.TabPageDEJOS.Controls.Add(Me.Label25)
        Me.TabPageDEJOS.Controls.Add(Me.txtTipo_dejos)
        Me.TabPageDEJOS.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDEJOS.Name = "TabPageDEJOS"
        Me.TabPageDEJOS.Size = New System.Drawing.Size(614, 350)
        Me.TabPageDEJOS.TabIndex = 4
        Me.TabPageDEJOS.Text = "DEJOS"
        Me.TabPageDEJOS.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(11, 26)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 13)
        Me.Label25.TabIndex = 10192
        Me.Label25.Text = "TIPO"
        '
        'txtTipo_dejos
        '
        Me.txtTipo_dejos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_dejos.FormattingEnabled = True
        Me.txtTipo_dejos.Location = New System.Drawing.Point(74, 23)
        Me.txtTipo_dejos.Name = "txtTipo_dejos"
        Me.txtTipo_dejos.Size = New System.Drawing.Size(523, 21)
        Me.txtTipo_dejos.TabIndex = 0
        '
        'TabPageF931
        '
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_Tiporem11)
        Me.TabPageF931.Controls.Add(Me.Label16)
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_dias_trabajados)
        Me.TabPageF931.Controls.Add(Me.Label4)
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_Horas_trabajadas)
        Me.TabPageF931.Controls.Add(Me.Label29)
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_Tiporem9)
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_Tiporem8)
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_Tiporem7)
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_Tiporem6)
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_Tiporem5)
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_Tiporem4)
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_Tiporem3)
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_Tiporem2)
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_Tiporem1)
        Me.TabPageF931.Controls.Add(Me.chkSICOSS_tiporemt)
        Me.TabPageF931.Controls.Add(Me.Label28)
        Me.TabPageF931.Controls.Add(Me.txtTipo_sicoss)
        Me.TabPageF931.Controls.Add(Me.Label27)
        Me.TabPageF931.Location = New System.Drawing.Point(4, 22)
        Me.TabPageF931.Name = "TabPageF931"
        Me.TabPageF931.Size = New System.Drawing.Size(614, 350)
        Me.TabPageF931.TabIndex = 5
        Me.TabPageF931.Text = "F931"
        Me.TabPageF931.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem11
        '
        Me.chkSICOSS_Tiporem11.AutoSize = True
        Me.chkSICOSS_Tiporem11.Location = New System.Drawing.Point(358, 210)
        Me.chkSICOSS_Tiporem11.Name = "chkSICOSS_Tiporem11"
        Me.chkSICOSS_Tiporem11.Size = New System.Drawing.Size(190, 17)
        Me.chkSICOSS_Tiporem11.TabIndex = 11
        Me.chkSICOSS_Tiporem11.Text = "REMUNERACION IMPONIBLE 11"
        Me.chkSICOSS_Tiporem11.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(19, 292)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(582, 35)
        Me.Label16.TabIndex = 10211
        Me.Label16.Text = "Para establecer alguno de ambos checks debe establecer el tipo de unidad de traba" & _
    "jo en la tabla de convenio como horas o días informadas en el concepto."
        '
        'chkSICOSS_dias_trabajados
        '
        Me.chkSICOSS_dias_trabajados.AutoSize = True
        Me.chkSICOSS_dias_trabajados.Location = New System.Drawing.Point(354, 327)
        Me.chkSICOSS_dias_trabajados.Name = "chkSICOSS_dias_trabajados"
        Me.chkSICOSS_dias_trabajados.Size = New System.Drawing.Size(247, 17)
        Me.chkSICOSS_dias_trabajados.TabIndex = 10210
        Me.chkSICOSS_dias_trabajados.Text = "Sumar el campo cantidad a los días trabajados"
        Me.chkSICOSS_dias_trabajados.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(16, 265)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(583, 23)
        Me.Label4.TabIndex = 10209
        Me.Label4.Text = "Informar días y horas trabajadas en el 931"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkSICOSS_Horas_trabajadas
        '
        Me.chkSICOSS_Horas_trabajadas.AutoSize = True
        Me.chkSICOSS_Horas_trabajadas.Location = New System.Drawing.Point(17, 327)
        Me.chkSICOSS_Horas_trabajadas.Name = "chkSICOSS_Horas_trabajadas"
        Me.chkSICOSS_Horas_trabajadas.Size = New System.Drawing.Size(237, 17)
        Me.chkSICOSS_Horas_trabajadas.TabIndex = 10208
        Me.chkSICOSS_Horas_trabajadas.Text = "Sumar el campo cantidad a las hs trabajadas"
        Me.chkSICOSS_Horas_trabajadas.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(14, 233)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(587, 31)
        Me.Label29.TabIndex = 10207
        Me.Label29.Text = "Es muy importante que si tiene dudas acerca de la Clasificación que tiene el Conc" & _
    "epto, consulte la Ayuda en Línea del Sistema SIJP provisto por AFIP."
        '
        'chkSICOSS_Tiporem9
        '
        Me.chkSICOSS_Tiporem9.AutoSize = True
        Me.chkSICOSS_Tiporem9.Location = New System.Drawing.Point(358, 184)
        Me.chkSICOSS_Tiporem9.Name = "chkSICOSS_Tiporem9"
        Me.chkSICOSS_Tiporem9.Size = New System.Drawing.Size(184, 17)
        Me.chkSICOSS_Tiporem9.TabIndex = 10
        Me.chkSICOSS_Tiporem9.Text = "REMUNERACION IMPONIBLE 9"
        Me.chkSICOSS_Tiporem9.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem8
        '
        Me.chkSICOSS_Tiporem8.AutoSize = True
        Me.chkSICOSS_Tiporem8.Location = New System.Drawing.Point(358, 157)
        Me.chkSICOSS_Tiporem8.Name = "chkSICOSS_Tiporem8"
        Me.chkSICOSS_Tiporem8.Size = New System.Drawing.Size(184, 17)
        Me.chkSICOSS_Tiporem8.TabIndex = 9
        Me.chkSICOSS_Tiporem8.Text = "REMUNERACION IMPONIBLE 8"
        Me.chkSICOSS_Tiporem8.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem7
        '
        Me.chkSICOSS_Tiporem7.AutoSize = True
        Me.chkSICOSS_Tiporem7.Location = New System.Drawing.Point(358, 129)
        Me.chkSICOSS_Tiporem7.Name = "chkSICOSS_Tiporem7"
        Me.chkSICOSS_Tiporem7.Size = New System.Drawing.Size(184, 17)
        Me.chkSICOSS_Tiporem7.TabIndex = 8
        Me.chkSICOSS_Tiporem7.Text = "REMUNERACION IMPONIBLE 7"
        Me.chkSICOSS_Tiporem7.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem6
        '
        Me.chkSICOSS_Tiporem6.AutoSize = True
        Me.chkSICOSS_Tiporem6.Location = New System.Drawing.Point(358, 101)
        Me.chkSICOSS_Tiporem6.Name = "chkSICOSS_Tiporem6"
        Me.chkSICOSS_Tiporem6.Size = New System.Drawing.Size(184, 17)
        Me.chkSICOSS_Tiporem6.TabIndex = 7
        Me.chkSICOSS_Tiporem6.Text = "REMUNERACION IMPONIBLE 6"
        Me.chkSICOSS_Tiporem6.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem5
        '
        Me.chkSICOSS_Tiporem5.AutoSize = True
        Me.chkSICOSS_Tiporem5.Location = New System.Drawing.Point(358, 72)
        Me.chkSICOSS_Tiporem5.Name = "chkSICOSS_Tiporem5"
        Me.chkSICOSS_Tiporem5.Size = New System.Drawing.Size(184, 17)
        Me.chkSICOSS_Tiporem5.TabIndex = 6
        Me.chkSICOSS_Tiporem5.Text = "REMUNERACION IMPONIBLE 5"
        Me.chkSICOSS_Tiporem5.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem4
        '
        Me.chkSICOSS_Tiporem4.AutoSize = True
        Me.chkSICOSS_Tiporem4.Location = New System.Drawing.Point(17, 187)
        Me.chkSICOSS_Tiporem4.Name = "chkSICOSS_Tiporem4"
        Me.chkSICOSS_Tiporem4.Size = New System.Drawing.Size(184, 17)
        Me.chkSICOSS_Tiporem4.TabIndex = 5
        Me.chkSICOSS_Tiporem4.Text = "REMUNERACION IMPONIBLE 4"
        Me.chkSICOSS_Tiporem4.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem3
        '
        Me.chkSICOSS_Tiporem3.AutoSize = True
        Me.chkSICOSS_Tiporem3.Location = New System.Drawing.Point(17, 157)
        Me.chkSICOSS_Tiporem3.Name = "chkSICOSS_Tiporem3"
        Me.chkSICOSS_Tiporem3.Size = New System.Drawing.Size(184, 17)
        Me.chkSICOSS_Tiporem3.TabIndex = 4
        Me.chkSICOSS_Tiporem3.Text = "REMUNERACION IMPONIBLE 3"
        Me.chkSICOSS_Tiporem3.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem2
        '
        Me.chkSICOSS_Tiporem2.AutoSize = True
        Me.chkSICOSS_Tiporem2.Location = New System.Drawing.Point(17, 129)
        Me.chkSICOSS_Tiporem2.Name = "chkSICOSS_Tiporem2"
        Me.chkSICOSS_Tiporem2.Size = New System.Drawing.Size(184, 17)
        Me.chkSICOSS_Tiporem2.TabIndex = 3
        Me.chkSICOSS_Tiporem2.Text = "REMUNERACION IMPONIBLE 2"
        Me.chkSICOSS_Tiporem2.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem1
        '
        Me.chkSICOSS_Tiporem1.AutoSize = True
        Me.chkSICOSS_Tiporem1.Location = New System.Drawing.Point(17, 101)
        Me.chkSICOSS_Tiporem1.Name = "chkSICOSS_Tiporem1"
        Me.chkSICOSS_Tiporem1.Size = New System.Drawing.Size(184, 17)
        Me.chkSICOSS_Tiporem1.TabIndex = 2
        Me.chkSICOSS_Tiporem1.Text = "REMUNERACION IMPONIBLE 1"
        Me.chkSICOSS_Tiporem1.UseVisualStyleBackColor = True
        '
        'chkSICOSS_tiporemt
        '
        Me.chkSICOSS_tiporemt.AutoSize = True
        Me.chkSICOSS_tiporemt.Location = New System.Drawing.Point(17, 72)
        Me.chkSICOSS_tiporemt.Name = "chkSICOSS_tiporemt"
        Me.chkSICOSS_tiporemt.Size = New System.Drawing.Size(152, 17)
        Me.chkSICOSS_tiporemt.TabIndex = 1
        Me.chkSICOSS_tiporemt.Text = "REMUNERACION TOTAL"
        Me.chkSICOSS_tiporemt.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(14, 47)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(348, 13)
        Me.Label28.TabIndex = 10196
        Me.Label28.Text = "Indique en cada casillero si el concepto se computa como remuneración"
        '
        'txtTipo_sicoss
        '
        Me.txtTipo_sicoss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_sicoss.FormattingEnabled = True
        Me.txtTipo_sicoss.Location = New System.Drawing.Point(58, 12)
        Me.txtTipo_sicoss.Name = "txtTipo_sicoss"
        Me.txtTipo_sicoss.Size = New System.Drawing.Size(543, 21)
        Me.txtTipo_sicoss.TabIndex = 0
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(14, 15)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(32, 13)
        Me.Label27.TabIndex = 10193
        Me.Label27.Text = "TIPO"
        '
        'TabPageLSD
        '
        Me.TabPageLSD.Controls.Add(Me.Label24)
        Me.TabPageLSD.Controls.Add(Me.Label20)
        Me.TabPageLSD.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLSD.Name = "TabPageLSD"
        Me.TabPageLSD.Size = New System.Drawing.Size(614, 350)
        Me.TabPageLSD.TabIndex = 8
        Me.TabPageLSD.Text = "LSD"
        Me.TabPageLSD.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(16, 70)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(583, 53)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = resources.GetString("Label24.Text")
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(16, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(583, 53)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = resources.GetString("Label20.Text")
        '
        'TabPageUOCRA
        '
        Me.TabPageUOCRA.Controls.Add(Me.chkUOCRA_FCL)
        Me.TabPageUOCRA.Location = New System.Drawing.Point(4, 22)
        Me.TabPageUOCRA.Name = "TabPageUOCRA"
        Me.TabPageUOCRA.Size = New System.Drawing.Size(614, 350)
        Me.TabPageUOCRA.TabIndex = 7
        Me.TabPageUOCRA.Text = "UOCRA"
        Me.TabPageUOCRA.UseVisualStyleBackColor = True
        '
        'chkUOCRA_FCL
        '
        Me.chkUOCRA_FCL.AutoSize = True
        Me.chkUOCRA_FCL.ForeColor = System.Drawing.Color.Navy
        Me.chkUOCRA_FCL.Location = New System.Drawing.Point(16, 17)
        Me.chkUOCRA_FCL.Name = "chkUOCRA_FCL"
        Me.chkUOCRA_FCL.Size = New System.Drawing.Size(441, 17)
        Me.chkUOCRA_FCL.TabIndex = 0
        Me.chkUOCRA_FCL.Text = "Marque esta casilla si el código suma al bruto para el cálculo del Fondo de Cese L" & _
    "aboral"
        Me.chkUOCRA_FCL.UseVisualStyleBackColor = True
        '
        'TabPageComentarios
        '
        Me.TabPageComentarios.Controls.Add(Me.txtComentario)
        Me.TabPageComentarios.Location = New System.Drawing.Point(4, 22)
        Me.TabPageComentarios.Name = "TabPageComentarios"
        Me.TabPageComentarios.Size = New System.Drawing.Size(614, 350)
        Me.TabPageComentarios.TabIndex = 6
        Me.TabPageComentarios.Text = "Comentarios"
        Me.TabPageComentarios.UseVisualStyleBackColor = True
        '
        'txtComentario
        '
        Me.txtComentario.Location = New System.Drawing.Point(17, 13)
        Me.txtComentario.Multiline = True
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.Size = New System.Drawing.Size(586, 308)
        Me.txtComentario.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdGrabar)
        Me.Panel2.Location = New System.Drawing.Point(0, 463)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(647, 50)
        Me.Panel2.TabIndex = 15
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(545, 10)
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
        Me.cmdGrabar.Location = New System.Drawing.Point(449, 10)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(90, 28)
        Me.cmdGrabar.TabIndex = 1
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(104, 9)
        Me.txtCodigo.MaxLength = 4
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(14, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 10071
        Me.Label1.Text = "CODIGO"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(104, 35)
        Me.txtDescripcion.MaxLength = 40
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(525, 20)
        Me.txtDescripcion.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(14, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 10073
        Me.Label2.Text = "DESCRIPCION"
        '
        'frmSJ_Archivos_conceptos_datos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(647, 536)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ProcesoStatusStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmSJ_Archivos_conceptos_datos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Conceptos"
        Me.ProcesoStatusStrip.ResumeLayout(False)
        Me.ProcesoStatusStrip.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.TabPageGeneral.PerformLayout()
        Me.TabPageFormulas.ResumeLayout(False)
        Me.TabControl11.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPageGrupo.ResumeLayout(False)
        Me.TabPageGanancias.ResumeLayout(False)
        Me.TabPageGanancias.PerformLayout()
        Me.TabPageDEJOS.ResumeLayout(False)
        Me.TabPageDEJOS.PerformLayout()
        Me.TabPageF931.ResumeLayout(False)
        Me.TabPageF931.PerformLayout()
        Me.TabPageLSD.ResumeLayout(False)
        Me.TabPageUOCRA.ResumeLayout(False)
        Me.TabPageUOCRA.PerformLayout()
        Me.TabPageComentarios.ResumeLayout(False)
        Me.TabPageComentarios.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
