<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_movimientos_balance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListados_movimientos_balance))
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
        Me.txtFecha_hasta = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFecha_desde = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.CalculoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.CancelarProcesoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.PantallaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNivel_cuenta = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkIncluirCuentasSinMovimientos = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PBToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ProcesandoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCoeficiente_ajuste = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdDeterminar_coeficiente = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkExlcuirAjustePorInflacion = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtNumero_desde = New System.Windows.Forms.TextBox()
        Me.txtNumero_hasta = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkExcluirAsientosRefundicion = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkInlcuirAsientoCierre = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtpHasta
        '
        Me.dtpHasta.CustomFormat = "dd/MM/yyyy"
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHasta.Location = New System.Drawing.Point(339, 111)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(19, 20)
        Me.dtpHasta.TabIndex = 10149
        '
        'dtpDesde
        '
        Me.dtpDesde.CustomFormat = "dd/MM/yyyy"
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDesde.Location = New System.Drawing.Point(140, 111)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(19, 20)
        Me.dtpDesde.TabIndex = 10148
        '
        'txtFecha_hasta
        '
        Me.txtFecha_hasta.Location = New System.Drawing.Point(273, 111)
        Me.txtFecha_hasta.Mask = "00/00/0000"
        Me.txtFecha_hasta.Name = "txtFecha_hasta"
        Me.txtFecha_hasta.Size = New System.Drawing.Size(85, 20)
        Me.txtFecha_hasta.TabIndex = 10145
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(222, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 10147
        Me.Label2.Text = "HASTA"
        '
        'txtFecha_desde
        '
        Me.txtFecha_desde.Location = New System.Drawing.Point(74, 111)
        Me.txtFecha_desde.Mask = "00/00/0000"
        Me.txtFecha_desde.Name = "txtFecha_desde"
        Me.txtFecha_desde.Size = New System.Drawing.Size(85, 20)
        Me.txtFecha_desde.TabIndex = 10144
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(22, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 10146
        Me.Label4.Text = "DESDE"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(984, 33)
        Me.Label3.TabIndex = 10150
        Me.Label3.Text = "BALANCE DE SUMAS Y SALDOS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CalculoToolStripButton1, Me.CancelarProcesoToolStripButton1, Me.PantallaToolStripButton, Me.ToolStripSeparator1, Me.ImprimirToolStripButton1, Me.ToolStripSeparator3, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 33)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 10151
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'CalculoToolStripButton1
        '
        Me.CalculoToolStripButton1.Image = My.Resources.Resources.Media_01
        Me.CalculoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Linen
        Me.CalculoToolStripButton1.Name = "CalculoToolStripButton1"
        Me.CalculoToolStripButton1.Size = New System.Drawing.Size(67, 22)
        Me.CalculoToolStripButton1.Text = "&Cálculo"
        Me.CalculoToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CancelarProcesoToolStripButton1
        '
        Me.CancelarProcesoToolStripButton1.Image = My.Resources.Resources.stopp
        Me.CancelarProcesoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Linen
        Me.CancelarProcesoToolStripButton1.Name = "CancelarProcesoToolStripButton1"
        Me.CancelarProcesoToolStripButton1.Size = New System.Drawing.Size(67, 22)
        Me.CancelarProcesoToolStripButton1.Text = "&Cancelar"
        Me.CancelarProcesoToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelarProcesoToolStripButton1.Visible = False
        '
        'PantallaToolStripButton
        '
        Me.PantallaToolStripButton.Enabled = False
        Me.PantallaToolStripButton.Image = CType(resources.GetObject("PantallaToolStripButton.Image"), System.Drawing.Image)
        Me.PantallaToolStripButton.ImageTransparentColor = System.Drawing.Color.Linen
        Me.PantallaToolStripButton.Name = "PantallaToolStripButton"
        Me.PantallaToolStripButton.Size = New System.Drawing.Size(69, 22)
        Me.PantallaToolStripButton.Text = "&Pantalla"
        Me.PantallaToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ImprimirToolStripButton1
        '
        Me.ImprimirToolStripButton1.Enabled = False
        Me.ImprimirToolStripButton1.Image = My.Resources.Resources.Print
        Me.ImprimirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Linen
        Me.ImprimirToolStripButton1.Name = "ImprimirToolStripButton1"
        Me.ImprimirToolStripButton1.Size = New System.Drawing.Size(80, 22)
        Me.ImprimirToolStripButton1.Text = "&Impresora"
        Me.ImprimirToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(12, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(425, 20)
        Me.Label8.TabIndex = 10234
        Me.Label8.Text = "Período bajo análisis"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 149)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(960, 20)
        Me.Label1.TabIndex = 10235
        Me.Label1.Text = "Nivel de profundidad de cuentas"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(12, 215)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 10237
        Me.Label6.Text = "NIVEL"
        '
        'txtNivel_cuenta
        '
        Me.txtNivel_cuenta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtNivel_cuenta.Enabled = False
        Me.txtNivel_cuenta.FormattingEnabled = True
        Me.txtNivel_cuenta.Location = New System.Drawing.Point(73, 211)
        Me.txtNivel_cuenta.Name = "txtNivel_cuenta"
        Me.txtNivel_cuenta.Size = New System.Drawing.Size(133, 21)
        Me.txtNivel_cuenta.TabIndex = 10239
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(12, 240)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(960, 25)
        Me.Label9.TabIndex = 10241
        Me.Label9.Text = "Cuentas sin movimiento"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIncluirCuentasSinMovimientos
        '
        Me.chkIncluirCuentasSinMovimientos.AutoSize = True
        Me.chkIncluirCuentasSinMovimientos.Enabled = False
        Me.chkIncluirCuentasSinMovimientos.Location = New System.Drawing.Point(15, 281)
        Me.chkIncluirCuentasSinMovimientos.Name = "chkIncluirCuentasSinMovimientos"
        Me.chkIncluirCuentasSinMovimientos.Size = New System.Drawing.Size(172, 17)
        Me.chkIncluirCuentasSinMovimientos.TabIndex = 10242
        Me.chkIncluirCuentasSinMovimientos.Text = "&Incluir cuentas sin movimientos"
        Me.chkIncluirCuentasSinMovimientos.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.PBToolStripProgressBar1, Me.ProcesandoToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 555)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 10243
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(62, 19)
        Me.ToolStripStatusLabel.Text = "ESC->Salir"
        '
        'PBToolStripProgressBar1
        '
        Me.PBToolStripProgressBar1.Name = "PBToolStripProgressBar1"
        Me.PBToolStripProgressBar1.Size = New System.Drawing.Size(400, 18)
        '
        'ProcesandoToolStripStatusLabel
        '
        Me.ProcesandoToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ProcesandoToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ProcesandoToolStripStatusLabel.Name = "ProcesandoToolStripStatusLabel"
        Me.ProcesandoToolStripStatusLabel.Size = New System.Drawing.Size(101, 19)
        Me.ProcesandoToolStripStatusLabel.Text = "                              "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(270, 215)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 10244
        Me.Label5.Text = "0, 1, 2, 3, ....."
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(12, 312)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(960, 25)
        Me.Label7.TabIndex = 10245
        Me.Label7.Text = "Coeficiente de reexpresión a moneda de homogénea"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(12, 377)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 10246
        Me.Label10.Text = "COEFICIENTE"
        '
        'txtCoeficiente_ajuste
        '
        Me.txtCoeficiente_ajuste.Location = New System.Drawing.Point(106, 374)
        Me.txtCoeficiente_ajuste.Name = "txtCoeficiente_ajuste"
        Me.txtCoeficiente_ajuste.Size = New System.Drawing.Size(100, 20)
        Me.txtCoeficiente_ajuste.TabIndex = 10247
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 349)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(541, 13)
        Me.Label11.TabIndex = 10248
        Me.Label11.Text = "Aquí puede indicar el coeficiente de ajuste para reexpresar los saldos a moneda d" & _
    "e cierre del año que le interesa."
        '
        'cmdDeterminar_coeficiente
        '
        Me.cmdDeterminar_coeficiente.Location = New System.Drawing.Point(225, 374)
        Me.cmdDeterminar_coeficiente.Name = "cmdDeterminar_coeficiente"
        Me.cmdDeterminar_coeficiente.Size = New System.Drawing.Size(143, 29)
        Me.cmdDeterminar_coeficiente.TabIndex = 10249
        Me.cmdDeterminar_coeficiente.Text = "&Calcular el coeficiente ..."
        Me.cmdDeterminar_coeficiente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDeterminar_coeficiente.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 184)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(325, 13)
        Me.Label12.TabIndex = 10250
        Me.Label12.Text = "Puede cambiar el nivel sin necesidad de volver a realizar el cálculo."
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(12, 416)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(328, 25)
        Me.Label13.TabIndex = 10251
        Me.Label13.Text = "Excluir asiento automático de ajuste por inflación"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkExlcuirAjustePorInflacion
        '
        Me.chkExlcuirAjustePorInflacion.AutoSize = True
        Me.chkExlcuirAjustePorInflacion.Location = New System.Drawing.Point(12, 454)
        Me.chkExlcuirAjustePorInflacion.Name = "chkExlcuirAjustePorInflacion"
        Me.chkExlcuirAjustePorInflacion.Size = New System.Drawing.Size(255, 17)
        Me.chkExlcuirAjustePorInflacion.TabIndex = 10252
        Me.chkExlcuirAjustePorInflacion.Text = "&Excluir asiento automático de ajuste por inflación"
        Me.chkExlcuirAjustePorInflacion.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(643, 118)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 10254
        Me.Label14.Text = "HASTA"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(443, 117)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 10253
        Me.Label15.Text = "DESDE"
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(443, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(529, 20)
        Me.Label16.TabIndex = 10255
        Me.Label16.Text = "Números de asiento"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNumero_desde
        '
        Me.txtNumero_desde.Location = New System.Drawing.Point(523, 114)
        Me.txtNumero_desde.Name = "txtNumero_desde"
        Me.txtNumero_desde.Size = New System.Drawing.Size(100, 20)
        Me.txtNumero_desde.TabIndex = 10256
        '
        'txtNumero_hasta
        '
        Me.txtNumero_hasta.Location = New System.Drawing.Point(722, 114)
        Me.txtNumero_hasta.Name = "txtNumero_hasta"
        Me.txtNumero_hasta.Size = New System.Drawing.Size(100, 20)
        Me.txtNumero_hasta.TabIndex = 10257
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(347, 416)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(625, 25)
        Me.Label17.TabIndex = 10258
        Me.Label17.Text = "Excluir asientos de refundición"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkExcluirAsientosRefundicion
        '
        Me.chkExcluirAsientosRefundicion.AutoSize = True
        Me.chkExcluirAsientosRefundicion.Location = New System.Drawing.Point(347, 454)
        Me.chkExcluirAsientosRefundicion.Name = "chkExcluirAsientosRefundicion"
        Me.chkExcluirAsientosRefundicion.Size = New System.Drawing.Size(164, 17)
        Me.chkExcluirAsientosRefundicion.TabIndex = 10259
        Me.chkExcluirAsientosRefundicion.Text = "&Excluir asiento de refundición"
        Me.chkExcluirAsientosRefundicion.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(12, 477)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(960, 25)
        Me.Label18.TabIndex = 10260
        Me.Label18.Text = "&Incluir asiento de cierre"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkInlcuirAsientoCierre
        '
        Me.chkInlcuirAsientoCierre.AutoSize = True
        Me.chkInlcuirAsientoCierre.Location = New System.Drawing.Point(12, 511)
        Me.chkInlcuirAsientoCierre.Name = "chkInlcuirAsientoCierre"
        Me.chkInlcuirAsientoCierre.Size = New System.Drawing.Size(135, 17)
        Me.chkInlcuirAsientoCierre.TabIndex = 10261
        Me.chkInlcuirAsientoCierre.Text = "&Incluir asiento de cierre"
        Me.chkInlcuirAsientoCierre.UseVisualStyleBackColor = True
        '
        'frmListados_movimientos_balance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(984, 579)
        Me.Controls.Add(Me.chkInlcuirAsientoCierre)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.chkExcluirAsientosRefundicion)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtNumero_hasta)
        Me.Controls.Add(Me.txtNumero_desde)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.chkExlcuirAjustePorInflacion)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmdDeterminar_coeficiente)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtCoeficiente_ajuste)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.chkIncluirCuentasSinMovimientos)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtNivel_cuenta)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpHasta)
        Me.Controls.Add(Me.dtpDesde)
        Me.Controls.Add(Me.txtFecha_hasta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFecha_desde)
        Me.Controls.Add(Me.Label4)
        Me.KeyPreview = True
        Me.Name = "frmListados_movimientos_balance"
        Me.Text = "Balance de sumas y saldos"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtFecha_hasta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFecha_desde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PantallaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CalculoToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNivel_cuenta As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkIncluirCuentasSinMovimientos As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProcesandoToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PBToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents CancelarProcesoToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimirToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCoeficiente_ajuste As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdDeterminar_coeficiente As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkExlcuirAjustePorInflacion As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtNumero_desde As System.Windows.Forms.TextBox
    Friend WithEvents txtNumero_hasta As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkExcluirAsientosRefundicion As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkInlcuirAsientoCierre As System.Windows.Forms.CheckBox
End Class
