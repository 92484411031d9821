Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_diseñador_mis_reportes_propiedades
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListados_diseñador_mis_reportes_propiedades))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.rbHorizontal = New System.Windows.Forms.RadioButton()
        Me.rbVertical = New System.Windows.Forms.RadioButton()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.chkImprime_total_general = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtInterlineado = New System.Windows.Forms.TextBox()
        Me.txtCuando = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.cmdBuscarFuncionCuando = New System.Windows.Forms.Button()
        Me.cmdValida_cuando = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdModificarParametro = New System.Windows.Forms.Button()
        Me.cmdQuitarParametro = New System.Windows.Forms.Button()
        Me.cmdAgregarParametro = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lvParametros = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdModificarCorte = New System.Windows.Forms.Button()
        Me.cmdQuitarCorte = New System.Windows.Forms.Button()
        Me.cmdAgregarCorte = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lvCortes = New System.Windows.Forms.ListView()
        Me.lvc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCampo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcLeyenda = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTitulo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcRepetirTitulo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTotales = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcSalto_pagina = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabOrderBy = New System.Windows.Forms.TabPage()
        Me.cmdIzquierdaOrderBy = New System.Windows.Forms.Button()
        Me.cmdDerechaOrderBy = New System.Windows.Forms.Button()
        Me.lbCamposOrderBy2 = New System.Windows.Forms.ListBox()
        Me.lbCamposOrderBy1 = New System.Windows.Forms.ListBox()
        Me.chkAgrupar = New System.Windows.Forms.CheckBox()
        Me.TabImpresion = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMargenX = New System.Windows.Forms.TextBox()
        Me.txtFuente = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTamanoFuente = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabOrderBy.SuspendLayout()
        Me.TabImpresion.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "TITULO DEL INFORME"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.rbHorizontal)
        Me.GroupBox1.Controls.Add(Me.rbVertical)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(717, 78)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Orientacion"
        'PictureBox2
        Me.PictureBox2.Image = My.Resources.Resources.horizontal
        Me.PictureBox2.Location = New System.Drawing.Point(234, 26)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(37, 32)
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        'PictureBox1
        Me.PictureBox1.Image = My.Resources.Resources.Vertical
        Me.PictureBox1.Location = New System.Drawing.Point(21, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(37, 32)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        'rbHorizontal
        Me.rbHorizontal.AutoSize = True
        Me.rbHorizontal.Location = New System.Drawing.Point(291, 33)
        Me.rbHorizontal.Name = "rbHorizontal"
        Me.rbHorizontal.Size = New System.Drawing.Size(72, 17)
        Me.rbHorizontal.TabIndex = 1
        Me.rbHorizontal.Text = "&Horizontal"
        Me.rbHorizontal.UseVisualStyleBackColor = True
        'rbVertical
        Me.rbVertical.AutoSize = True
        Me.rbVertical.Checked = True
        Me.rbVertical.Location = New System.Drawing.Point(78, 35)
        Me.rbVertical.Name = "rbVertical"
        Me.rbVertical.Size = New System.Drawing.Size(60, 17)
        Me.rbVertical.TabIndex = 0
        Me.rbVertical.TabStop = True
        Me.rbVertical.Text = "&Vertical"
        Me.rbVertical.UseVisualStyleBackColor = True
        'txtTitulo
        Me.txtTitulo.Location = New System.Drawing.Point(11, 46)
        Me.txtTitulo.MaxLength = 50
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(724, 20)
        Me.txtTitulo.TabIndex = 0
        'chkImprime_total_general
        Me.chkImprime_total_general.AutoSize = True
        Me.chkImprime_total_general.Location = New System.Drawing.Point(11, 72)
        Me.chkImprime_total_general.Name = "chkImprime_total_general"
        Me.chkImprime_total_general.Size = New System.Drawing.Size(139, 17)
        Me.chkImprime_total_general.TabIndex = 1
        Me.chkImprime_total_general.Text = "&Imprimir el Total General"
        Me.chkImprime_total_general.UseVisualStyleBackColor = True
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 139)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "INTERLINEADO"
        'txtInterlineado
        Me.txtInterlineado.Location = New System.Drawing.Point(19, 155)
        Me.txtInterlineado.Name = "txtInterlineado"
        Me.txtInterlineado.Size = New System.Drawing.Size(100, 20)
        Me.txtInterlineado.TabIndex = 23
        'txtCuando
        Me.txtCuando.Location = New System.Drawing.Point(11, 141)
        Me.txtCuando.Name = "txtCuando"
        Me.txtCuando.Size = New System.Drawing.Size(664, 20)
        Me.txtCuando.TabIndex = 2
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 111)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(153, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "IMPRIMIR DETALLE SOLO SI"
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabGeneral)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabOrderBy)
        Me.TabControl1.Controls.Add(Me.TabImpresion)
        Me.TabControl1.Location = New System.Drawing.Point(12, 13)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(842, 436)
        Me.TabControl1.TabIndex = 26
        'TabGeneral
        Me.TabGeneral.Controls.Add(Me.cmdBuscarFuncionCuando)
        Me.TabGeneral.Controls.Add(Me.cmdValida_cuando)
        Me.TabGeneral.Controls.Add(Me.txtCuando)
        Me.TabGeneral.Controls.Add(Me.Label6)
        Me.TabGeneral.Controls.Add(Me.txtTitulo)
        Me.TabGeneral.Controls.Add(Me.chkImprime_total_general)
        Me.TabGeneral.Controls.Add(Me.Label1)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGeneral.Size = New System.Drawing.Size(834, 410)
        Me.TabGeneral.TabIndex = 0
        Me.TabGeneral.Text = "General"
        Me.TabGeneral.UseVisualStyleBackColor = True
        'cmdBuscarFuncionCuando
        Me.cmdBuscarFuncionCuando.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarFuncionCuando.Location = New System.Drawing.Point(708, 140)
        Me.cmdBuscarFuncionCuando.Name = "cmdBuscarFuncionCuando"
        Me.cmdBuscarFuncionCuando.Size = New System.Drawing.Size(27, 23)
        Me.cmdBuscarFuncionCuando.TabIndex = 26
        Me.cmdBuscarFuncionCuando.Text = "f(x)"
        Me.cmdBuscarFuncionCuando.UseVisualStyleBackColor = True
        'cmdValida_cuando
        Me.cmdValida_cuando.AutoSize = True
        Me.cmdValida_cuando.Image = CType(resources.GetObject("cmdValida_cuando.Image"), System.Drawing.Image)
        Me.cmdValida_cuando.Location = New System.Drawing.Point(681, 141)
        Me.cmdValida_cuando.Name = "cmdValida_cuando"
        Me.cmdValida_cuando.Size = New System.Drawing.Size(23, 22)
        Me.cmdValida_cuando.TabIndex = 25
        Me.cmdValida_cuando.TabStop = False
        Me.cmdValida_cuando.UseVisualStyleBackColor = True
        'TabPage2
        Me.TabPage2.Controls.Add(Me.cmdModificarParametro)
        Me.TabPage2.Controls.Add(Me.cmdQuitarParametro)
        Me.TabPage2.Controls.Add(Me.cmdAgregarParametro)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.lvParametros)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(834, 410)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "Parametros"
        Me.TabPage2.UseVisualStyleBackColor = True
        'cmdModificarParametro
        Me.cmdModificarParametro.Location = New System.Drawing.Point(528, 357)
        Me.cmdModificarParametro.Name = "cmdModificarParametro"
        Me.cmdModificarParametro.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarParametro.TabIndex = 16
        Me.cmdModificarParametro.Text = "&Modificar"
        Me.cmdModificarParametro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarParametro.UseVisualStyleBackColor = True
        'cmdQuitarParametro
        Me.cmdQuitarParametro.Location = New System.Drawing.Point(633, 357)
        Me.cmdQuitarParametro.Name = "cmdQuitarParametro"
        Me.cmdQuitarParametro.Size = New System.Drawing.Size(99, 28)
        Me.cmdQuitarParametro.TabIndex = 15
        Me.cmdQuitarParametro.Text = "&Quitar"
        Me.cmdQuitarParametro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdQuitarParametro.UseVisualStyleBackColor = True
        'cmdAgregarParametro
        Me.cmdAgregarParametro.Location = New System.Drawing.Point(423, 357)
        Me.cmdAgregarParametro.Name = "cmdAgregarParametro"
        Me.cmdAgregarParametro.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregarParametro.TabIndex = 14
        Me.cmdAgregarParametro.Text = "&Agregar"
        Me.cmdAgregarParametro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarParametro.UseVisualStyleBackColor = True
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(3, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(373, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Indique el campo de parámetro que servirá para filtrar los datos para el reporte"
        'lvParametros
        Me.lvParametros.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lvParametros.FullRowSelect = True
        Me.lvParametros.HideSelection = False
        Me.lvParametros.Location = New System.Drawing.Point(12, 52)
        Me.lvParametros.MultiSelect = False
        Me.lvParametros.Name = "lvParametros"
        Me.lvParametros.Size = New System.Drawing.Size(720, 299)
        Me.lvParametros.TabIndex = 0
        Me.lvParametros.UseCompatibleStateImageBehavior = False
        Me.lvParametros.View = System.Windows.Forms.View.Details
        'ColumnHeader2
        Me.ColumnHeader2.Text = "CAMPO"
        Me.ColumnHeader2.Width = 150
        'ColumnHeader1
        Me.ColumnHeader1.Text = "OPERADOR"
        Me.ColumnHeader1.Width = 150
        'ColumnHeader3
        Me.ColumnHeader3.Text = "LEYENDA"
        Me.ColumnHeader3.Width = 200
        'ColumnHeader4
        Me.ColumnHeader4.Text = "TIPO"
        'ColumnHeader5
        Me.ColumnHeader5.Text = "OBLIGATORIO"
        'TabPage1
        Me.TabPage1.Controls.Add(Me.cmdModificarCorte)
        Me.TabPage1.Controls.Add(Me.cmdQuitarCorte)
        Me.TabPage1.Controls.Add(Me.cmdAgregarCorte)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.lvCortes)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(834, 410)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Corte de control"
        Me.TabPage1.UseVisualStyleBackColor = True
        'cmdModificarCorte
        Me.cmdModificarCorte.Location = New System.Drawing.Point(627, 348)
        Me.cmdModificarCorte.Name = "cmdModificarCorte"
        Me.cmdModificarCorte.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarCorte.TabIndex = 21
        Me.cmdModificarCorte.Text = "&Modificar"
        Me.cmdModificarCorte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarCorte.UseVisualStyleBackColor = True
        'cmdQuitarCorte
        Me.cmdQuitarCorte.Location = New System.Drawing.Point(732, 348)
        Me.cmdQuitarCorte.Name = "cmdQuitarCorte"
        Me.cmdQuitarCorte.Size = New System.Drawing.Size(99, 28)
        Me.cmdQuitarCorte.TabIndex = 20
        Me.cmdQuitarCorte.Text = "&Quitar"
        Me.cmdQuitarCorte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdQuitarCorte.UseVisualStyleBackColor = True
        'cmdAgregarCorte
        Me.cmdAgregarCorte.Location = New System.Drawing.Point(522, 348)
        Me.cmdAgregarCorte.Name = "cmdAgregarCorte"
        Me.cmdAgregarCorte.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregarCorte.TabIndex = 19
        Me.cmdAgregarCorte.Text = "&Agregar"
        Me.cmdAgregarCorte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarCorte.UseVisualStyleBackColor = True
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(5, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(373, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Indique el campo de parámetro que servirá para filtrar los datos para el reporte"
        'lvCortes
        Me.lvCortes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvc, Me.lvcCampo, Me.lvcLeyenda, Me.lvcTitulo, Me.lvcRepetirTitulo, Me.lvcTotales, Me.lvcSalto_pagina})
        Me.lvCortes.FullRowSelect = True
        Me.lvCortes.HideSelection = False
        Me.lvCortes.Location = New System.Drawing.Point(14, 43)
        Me.lvCortes.MultiSelect = False
        Me.lvCortes.Name = "lvCortes"
        Me.lvCortes.Size = New System.Drawing.Size(817, 299)
        Me.lvCortes.TabIndex = 17
        Me.lvCortes.UseCompatibleStateImageBehavior = False
        Me.lvCortes.View = System.Windows.Forms.View.Details
        'lvc
        Me.lvc.Text = ""
        Me.lvc.Width = 10
        'lvcCampo
        Me.lvcCampo.Text = "CAMPO"
        Me.lvcCampo.Width = 150
        'lvcLeyenda
        Me.lvcLeyenda.Text = "LEYENDA DE GRUPO"
        Me.lvcLeyenda.Width = 200
        'lvcTitulo
        Me.lvcTitulo.Text = "TITULO"
        Me.lvcTitulo.Width = 120
        'lvcRepetirTitulo
        Me.lvcRepetirTitulo.Text = "REPETIR TITULO"
        Me.lvcRepetirTitulo.Width = 110
        'lvcTotales
        Me.lvcTotales.Text = "TOTALES"
        Me.lvcTotales.Width = 80
        'lvcSalto_pagina
        Me.lvcSalto_pagina.Text = "SALTO PAGINA"
        Me.lvcSalto_pagina.Width = 90
        'TabOrderBy
        Me.TabOrderBy.Controls.Add(Me.cmdIzquierdaOrderBy)
        Me.TabOrderBy.Controls.Add(Me.cmdDerechaOrderBy)
        Me.TabOrderBy.Controls.Add(Me.lbCamposOrderBy2)
        Me.TabOrderBy.Controls.Add(Me.lbCamposOrderBy1)
        Me.TabOrderBy.Controls.Add(Me.chkAgrupar)
        Me.TabOrderBy.Location = New System.Drawing.Point(4, 22)
        Me.TabOrderBy.Name = "TabOrderBy"
        Me.TabOrderBy.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOrderBy.Size = New System.Drawing.Size(834, 410)
        Me.TabOrderBy.TabIndex = 1
        Me.TabOrderBy.Text = "Clasificación"
        Me.TabOrderBy.UseVisualStyleBackColor = True
        'cmdIzquierdaOrderBy
        Me.cmdIzquierdaOrderBy.Location = New System.Drawing.Point(328, 53)
        Me.cmdIzquierdaOrderBy.Name = "cmdIzquierdaOrderBy"
        Me.cmdIzquierdaOrderBy.Size = New System.Drawing.Size(87, 23)
        Me.cmdIzquierdaOrderBy.TabIndex = 8
        Me.cmdIzquierdaOrderBy.Text = "<"
        Me.cmdIzquierdaOrderBy.UseVisualStyleBackColor = True
        'cmdDerechaOrderBy
        Me.cmdDerechaOrderBy.Location = New System.Drawing.Point(328, 24)
        Me.cmdDerechaOrderBy.Name = "cmdDerechaOrderBy"
        Me.cmdDerechaOrderBy.Size = New System.Drawing.Size(87, 23)
        Me.cmdDerechaOrderBy.TabIndex = 7
        Me.cmdDerechaOrderBy.Text = ">"
        Me.cmdDerechaOrderBy.UseVisualStyleBackColor = True
        'lbCamposOrderBy2
        Me.lbCamposOrderBy2.FormattingEnabled = True
        Me.lbCamposOrderBy2.Location = New System.Drawing.Point(446, 24)
        Me.lbCamposOrderBy2.Name = "lbCamposOrderBy2"
        Me.lbCamposOrderBy2.Size = New System.Drawing.Size(290, 264)
        Me.lbCamposOrderBy2.TabIndex = 6
        'lbCamposOrderBy1
        Me.lbCamposOrderBy1.FormattingEnabled = True
        Me.lbCamposOrderBy1.Location = New System.Drawing.Point(16, 24)
        Me.lbCamposOrderBy1.Name = "lbCamposOrderBy1"
        Me.lbCamposOrderBy1.Size = New System.Drawing.Size(286, 264)
        Me.lbCamposOrderBy1.TabIndex = 5
        'chkAgrupar
        Me.chkAgrupar.AutoSize = True
        Me.chkAgrupar.Location = New System.Drawing.Point(16, 308)
        Me.chkAgrupar.Name = "chkAgrupar"
        Me.chkAgrupar.Size = New System.Drawing.Size(63, 17)
        Me.chkAgrupar.TabIndex = 4
        Me.chkAgrupar.Text = "&Agrupar"
        Me.chkAgrupar.UseVisualStyleBackColor = True
        'TabImpresion
        Me.TabImpresion.Controls.Add(Me.Label8)
        Me.TabImpresion.Controls.Add(Me.txtMargenX)
        Me.TabImpresion.Controls.Add(Me.txtFuente)
        Me.TabImpresion.Controls.Add(Me.Label3)
        Me.TabImpresion.Controls.Add(Me.Label5)
        Me.TabImpresion.Controls.Add(Me.txtTamanoFuente)
        Me.TabImpresion.Controls.Add(Me.GroupBox1)
        Me.TabImpresion.Controls.Add(Me.Label4)
        Me.TabImpresion.Controls.Add(Me.txtInterlineado)
        Me.TabImpresion.Location = New System.Drawing.Point(4, 22)
        Me.TabImpresion.Name = "TabImpresion"
        Me.TabImpresion.Size = New System.Drawing.Size(834, 410)
        Me.TabImpresion.TabIndex = 2
        Me.TabImpresion.Text = "Impresión"
        Me.TabImpresion.UseVisualStyleBackColor = True
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(128, 139)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 13)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "MARGEN IZQUIERDO"
        'txtMargenX
        Me.txtMargenX.Location = New System.Drawing.Point(128, 155)
        Me.txtMargenX.Name = "txtMargenX"
        Me.txtMargenX.Size = New System.Drawing.Size(117, 20)
        Me.txtMargenX.TabIndex = 29
        'txtFuente
        Me.txtFuente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtFuente.FormattingEnabled = True
        Me.txtFuente.Location = New System.Drawing.Point(90, 216)
        Me.txtFuente.Name = "txtFuente"
        Me.txtFuente.Size = New System.Drawing.Size(649, 21)
        Me.txtFuente.TabIndex = 24
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 246)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Tamaño"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Fuente"
        'txtTamanoFuente
        Me.txtTamanoFuente.Location = New System.Drawing.Point(90, 243)
        Me.txtTamanoFuente.Name = "txtTamanoFuente"
        Me.txtTamanoFuente.Size = New System.Drawing.Size(72, 20)
        Me.txtTamanoFuente.TabIndex = 25
        'StatusStrip1
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 527)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(864, 22)
        Me.StatusStrip1.TabIndex = 28
        Me.StatusStrip1.Text = "StatusStrip1"
        'ToolStripStatusLabel1
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        'Panel2
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdAceptar)
        Me.Panel2.Location = New System.Drawing.Point(0, 477)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(864, 50)
        Me.Panel2.TabIndex = 29
        'cmdCancelar
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(762, 10)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        'cmdAceptar
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.Location = New System.Drawing.Point(666, 10)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(90, 28)
        Me.cmdAceptar.TabIndex = 0
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        'frmListados_diseñador_mis_reportes_propiedades
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(864, 549)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmListados_diseñador_mis_reportes_propiedades"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Propiedades"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.TabGeneral.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabOrderBy.ResumeLayout(False)
        Me.TabOrderBy.PerformLayout()
        Me.TabImpresion.ResumeLayout(False)
        Me.TabImpresion.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents rbHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents rbVertical As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents chkImprime_total_general As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtInterlineado As System.Windows.Forms.TextBox
    Friend WithEvents txtCuando As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdValida_cuando As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents TabOrderBy As System.Windows.Forms.TabPage
    Friend WithEvents cmdIzquierdaOrderBy As System.Windows.Forms.Button
    Friend WithEvents cmdDerechaOrderBy As System.Windows.Forms.Button
    Friend WithEvents lbCamposOrderBy2 As System.Windows.Forms.ListBox
    Friend WithEvents lbCamposOrderBy1 As System.Windows.Forms.ListBox
    Friend WithEvents chkAgrupar As System.Windows.Forms.CheckBox
    Friend WithEvents TabImpresion As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lvParametros As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdModificarParametro As System.Windows.Forms.Button
    Friend WithEvents cmdQuitarParametro As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarParametro As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdModificarCorte As System.Windows.Forms.Button
    Friend WithEvents cmdQuitarCorte As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarCorte As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lvCortes As System.Windows.Forms.ListView
    Friend WithEvents lvc As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTitulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTotales As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcSalto_pagina As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtFuente As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTamanoFuente As System.Windows.Forms.TextBox
    Friend WithEvents lvcLeyenda As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCampo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdBuscarFuncionCuando As System.Windows.Forms.Button
    Friend WithEvents lvcRepetirTitulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMargenX As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
End Class
