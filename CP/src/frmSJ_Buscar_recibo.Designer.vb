<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Buscar_recibo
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
        Me.txtTipo_condicion = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtSituacion = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTipo_estado_civil = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTipo_sexo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLegajo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.txtCodigo_categoria_hasta = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCodigo_categoria_desde = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMes_desde = New System.Windows.Forms.MaskedTextBox()
        Me.txtMes_hasta = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLiquidacion = New System.Windows.Forms.MaskedTextBox()
        Me.txtDescripcion_liquidacion = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCodigo_area = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCodigo_particion = New System.Windows.Forms.TextBox()
        Me.cmdBuscar_codigo_particion = New System.Windows.Forms.Button()
        Me.cmdBuscar_codigo_area = New System.Windows.Forms.Button()
        Me.cmdBuscarPeriodo = New System.Windows.Forms.Button()
        Me.cmdBuscarLegajo = New System.Windows.Forms.Button()
        Me.cmdBuscarCategoriaDesde = New System.Windows.Forms.Button()
        Me.cmdBuscarCategoriaHasta = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTipo_condicion
        '
        Me.txtTipo_condicion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_condicion.FormattingEnabled = True
        Me.txtTipo_condicion.Items.AddRange(New Object() {"MENSUALIZADO", "JORNALIZADO", "DESTAJO"})
        Me.txtTipo_condicion.Location = New System.Drawing.Point(158, 295)
        Me.txtTipo_condicion.Name = "txtTipo_condicion"
        Me.txtTipo_condicion.Size = New System.Drawing.Size(510, 21)
        Me.txtTipo_condicion.TabIndex = 700
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(7, 298)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 13)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "CONDICION"
        '
        'txtSituacion
        '
        Me.txtSituacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSituacion.FormattingEnabled = True
        Me.txtSituacion.Items.AddRange(New Object() {"TEMPORARIO", "PERMANENTE", "CONCEJAL", "INTENDENTE", "ELECTIVO"})
        Me.txtSituacion.Location = New System.Drawing.Point(158, 268)
        Me.txtSituacion.Name = "txtSituacion"
        Me.txtSituacion.Size = New System.Drawing.Size(510, 21)
        Me.txtSituacion.TabIndex = 600
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(7, 271)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(94, 13)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "SIT. DE REVISTA"
        '
        'txtTipo_estado_civil
        '
        Me.txtTipo_estado_civil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_estado_civil.FormattingEnabled = True
        Me.txtTipo_estado_civil.Items.AddRange(New Object() {"", "SOLTERO", "CASADO", "VIUDO", "DIVORCIADO"})
        Me.txtTipo_estado_civil.Location = New System.Drawing.Point(158, 123)
        Me.txtTipo_estado_civil.Name = "txtTipo_estado_civil"
        Me.txtTipo_estado_civil.Size = New System.Drawing.Size(510, 21)
        Me.txtTipo_estado_civil.TabIndex = 300
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(7, 126)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "ESTADO CIVIL"
        '
        'txtTipo_sexo
        '
        Me.txtTipo_sexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_sexo.FormattingEnabled = True
        Me.txtTipo_sexo.Items.AddRange(New Object() {"", "MASCULINO", "FEMENINO"})
        Me.txtTipo_sexo.Location = New System.Drawing.Point(158, 96)
        Me.txtTipo_sexo.Name = "txtTipo_sexo"
        Me.txtTipo_sexo.Size = New System.Drawing.Size(510, 21)
        Me.txtTipo_sexo.TabIndex = 200
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(7, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "SEXO"
        '
        'txtLegajo
        '
        Me.txtLegajo.Location = New System.Drawing.Point(158, 68)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(100, 20)
        Me.txtLegajo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(7, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Nº DE LEGAJO"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(437, 377)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(107, 28)
        Me.cmdAceptar.TabIndex = 1000
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(561, 377)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(107, 28)
        Me.cmdCancelar.TabIndex = 2000
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'txtCodigo_categoria_hasta
        '
        Me.txtCodigo_categoria_hasta.Location = New System.Drawing.Point(158, 176)
        Me.txtCodigo_categoria_hasta.Name = "txtCodigo_categoria_hasta"
        Me.txtCodigo_categoria_hasta.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_categoria_hasta.TabIndex = 500
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(7, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 13)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "CATEGORIA HASTA"
        '
        'txtCodigo_categoria_desde
        '
        Me.txtCodigo_categoria_desde.Location = New System.Drawing.Point(158, 150)
        Me.txtCodigo_categoria_desde.Name = "txtCodigo_categoria_desde"
        Me.txtCodigo_categoria_desde.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_categoria_desde.TabIndex = 400
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(7, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "CATEGORIA DESDE"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 424)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(690, 24)
        Me.StatusStrip1.TabIndex = 2002
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(71, 19)
        Me.RegistrosToolStripStatusLabel.Text = "Registros: 0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(7, 331)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 2003
        Me.Label2.Text = "DESDE"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(7, 356)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 2004
        Me.Label3.Text = "HASTA"
        '
        'txtMes_desde
        '
        Me.txtMes_desde.Location = New System.Drawing.Point(158, 323)
        Me.txtMes_desde.Mask = "9999/99"
        Me.txtMes_desde.Name = "txtMes_desde"
        Me.txtMes_desde.Size = New System.Drawing.Size(70, 20)
        Me.txtMes_desde.TabIndex = 800
        '
        'txtMes_hasta
        '
        Me.txtMes_hasta.Location = New System.Drawing.Point(158, 349)
        Me.txtMes_hasta.Mask = "9999/99"
        Me.txtMes_hasta.Name = "txtMes_hasta"
        Me.txtMes_hasta.Size = New System.Drawing.Size(70, 20)
        Me.txtMes_hasta.TabIndex = 900
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(8, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 2006
        Me.Label5.Text = "PERIODO"
        '
        'txtLiquidacion
        '
        Me.txtLiquidacion.Location = New System.Drawing.Point(158, 12)
        Me.txtLiquidacion.Mask = "00/0000-00"
        Me.txtLiquidacion.Name = "txtLiquidacion"
        Me.txtLiquidacion.Size = New System.Drawing.Size(70, 20)
        Me.txtLiquidacion.TabIndex = 0
        '
        'txtDescripcion_liquidacion
        '
        Me.txtDescripcion_liquidacion.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtDescripcion_liquidacion.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtDescripcion_liquidacion.Location = New System.Drawing.Point(264, 11)
        Me.txtDescripcion_liquidacion.Name = "txtDescripcion_liquidacion"
        Me.txtDescripcion_liquidacion.Size = New System.Drawing.Size(404, 20)
        Me.txtDescripcion_liquidacion.TabIndex = 2009
        Me.txtDescripcion_liquidacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(7, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 13)
        Me.Label4.TabIndex = 2010
        Me.Label4.Text = "CODIGO DE AREA"
        '
        'txtCodigo_area
        '
        Me.txtCodigo_area.Location = New System.Drawing.Point(158, 212)
        Me.txtCodigo_area.Name = "txtCodigo_area"
        Me.txtCodigo_area.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_area.TabIndex = 510
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(7, 242)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 13)
        Me.Label10.TabIndex = 2013
        Me.Label10.Text = "CODIGO DE PARTICION"
        '
        'txtCodigo_particion
        '
        Me.txtCodigo_particion.Location = New System.Drawing.Point(158, 238)
        Me.txtCodigo_particion.Name = "txtCodigo_particion"
        Me.txtCodigo_particion.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_particion.TabIndex = 520
        '
        'cmdBuscar_codigo_particion
        '
        Me.cmdBuscar_codigo_particion.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscar_codigo_particion.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscar_codigo_particion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscar_codigo_particion.FlatAppearance.BorderSize = 0
        Me.cmdBuscar_codigo_particion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscar_codigo_particion.ImageKey = "CP 09.ico"
        Me.cmdBuscar_codigo_particion.Location = New System.Drawing.Point(234, 239)
        Me.cmdBuscar_codigo_particion.Name = "cmdBuscar_codigo_particion"
        Me.cmdBuscar_codigo_particion.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscar_codigo_particion.TabIndex = 2014
        Me.cmdBuscar_codigo_particion.TabStop = False
        Me.cmdBuscar_codigo_particion.UseVisualStyleBackColor = False
        '
        'cmdBuscar_codigo_area
        '
        Me.cmdBuscar_codigo_area.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscar_codigo_area.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscar_codigo_area.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscar_codigo_area.FlatAppearance.BorderSize = 0
        Me.cmdBuscar_codigo_area.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscar_codigo_area.ImageKey = "CP 09.ico"
        Me.cmdBuscar_codigo_area.Location = New System.Drawing.Point(234, 213)
        Me.cmdBuscar_codigo_area.Name = "cmdBuscar_codigo_area"
        Me.cmdBuscar_codigo_area.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscar_codigo_area.TabIndex = 2011
        Me.cmdBuscar_codigo_area.TabStop = False
        Me.cmdBuscar_codigo_area.UseVisualStyleBackColor = False
        '
        'cmdBuscarPeriodo
        '
        Me.cmdBuscarPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarPeriodo.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarPeriodo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarPeriodo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarPeriodo.ImageKey = "CP 09.ico"
        Me.cmdBuscarPeriodo.Location = New System.Drawing.Point(234, 14)
        Me.cmdBuscarPeriodo.Name = "cmdBuscarPeriodo"
        Me.cmdBuscarPeriodo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarPeriodo.TabIndex = 2008
        Me.cmdBuscarPeriodo.TabStop = False
        Me.cmdBuscarPeriodo.UseVisualStyleBackColor = False
        '
        'cmdBuscarLegajo
        '
        Me.cmdBuscarLegajo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLegajo.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarLegajo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLegajo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLegajo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLegajo.ImageKey = "CP 09.ico"
        Me.cmdBuscarLegajo.Location = New System.Drawing.Point(264, 68)
        Me.cmdBuscarLegajo.Name = "cmdBuscarLegajo"
        Me.cmdBuscarLegajo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLegajo.TabIndex = 2005
        Me.cmdBuscarLegajo.TabStop = False
        Me.cmdBuscarLegajo.UseVisualStyleBackColor = False
        '
        'cmdBuscarCategoriaDesde
        '
        Me.cmdBuscarCategoriaDesde.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoriaDesde.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarCategoriaDesde.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoriaDesde.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoriaDesde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoriaDesde.ImageKey = "CP 09.ico"
        Me.cmdBuscarCategoriaDesde.Location = New System.Drawing.Point(234, 151)
        Me.cmdBuscarCategoriaDesde.Name = "cmdBuscarCategoriaDesde"
        Me.cmdBuscarCategoriaDesde.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCategoriaDesde.TabIndex = 31
        Me.cmdBuscarCategoriaDesde.TabStop = False
        Me.cmdBuscarCategoriaDesde.UseVisualStyleBackColor = False
        '
        'cmdBuscarCategoriaHasta
        '
        Me.cmdBuscarCategoriaHasta.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoriaHasta.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarCategoriaHasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoriaHasta.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoriaHasta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoriaHasta.ImageKey = "CP 09.ico"
        Me.cmdBuscarCategoriaHasta.Location = New System.Drawing.Point(234, 177)
        Me.cmdBuscarCategoriaHasta.Name = "cmdBuscarCategoriaHasta"
        Me.cmdBuscarCategoriaHasta.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCategoriaHasta.TabIndex = 34
        Me.cmdBuscarCategoriaHasta.TabStop = False
        Me.cmdBuscarCategoriaHasta.UseVisualStyleBackColor = False
        '
        'frmSJ_Buscar_recibo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(690, 448)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtCodigo_particion)
        Me.Controls.Add(Me.cmdBuscar_codigo_particion)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCodigo_area)
        Me.Controls.Add(Me.cmdBuscar_codigo_area)
        Me.Controls.Add(Me.txtDescripcion_liquidacion)
        Me.Controls.Add(Me.cmdBuscarPeriodo)
        Me.Controls.Add(Me.txtLiquidacion)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdBuscarLegajo)
        Me.Controls.Add(Me.txtMes_hasta)
        Me.Controls.Add(Me.txtMes_desde)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLegajo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.txtTipo_sexo)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTipo_estado_civil)
        Me.Controls.Add(Me.txtCodigo_categoria_desde)
        Me.Controls.Add(Me.txtSituacion)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.cmdBuscarCategoriaDesde)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTipo_condicion)
        Me.Controls.Add(Me.txtCodigo_categoria_hasta)
        Me.Controls.Add(Me.cmdBuscarCategoriaHasta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSJ_Buscar_recibo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buscar recibo"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLegajo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_sexo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_estado_civil As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSituacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_condicion As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarCategoriaHasta As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_categoria_hasta As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarCategoriaDesde As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_categoria_desde As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMes_desde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtMes_hasta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdBuscarLegajo As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLiquidacion As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdBuscarPeriodo As System.Windows.Forms.Button
    Friend WithEvents txtDescripcion_liquidacion As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_area As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscar_codigo_area As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_particion As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscar_codigo_particion As System.Windows.Forms.Button
End Class
