<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_movimientos_periodo_exportar_xlsx_propiedades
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
        Me.txtTitulo1 = New System.Windows.Forms.TextBox()
        Me.txtTitulo2 = New System.Windows.Forms.TextBox()
        Me.txtTitulo3 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmdEditarFiltro = New System.Windows.Forms.Button()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkTotalesFila = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtFuente = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTamanoFuente = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtAjustePorcentual = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rbTipoAjustePorcentaje = New System.Windows.Forms.RadioButton()
        Me.txtAjustarLargo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbTipoAjustePaginas = New System.Windows.Forms.RadioButton()
        Me.txtAjustarAncho = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtPapel = New System.Windows.Forms.ComboBox()
        Me.rbVertical = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbOrizontal = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkSepararFilasLineas = New System.Windows.Forms.CheckBox()
        Me.chkSepararColumnasLineas = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkSombeadoTotalesColumna = New System.Windows.Forms.CheckBox()
        Me.chkSombreadoIntercalado = New System.Windows.Forms.CheckBox()
        Me.chkSombreadoTitulosColumnas = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTitulo1
        '
        Me.txtTitulo1.Location = New System.Drawing.Point(6, 19)
        Me.txtTitulo1.Name = "txtTitulo1"
        Me.txtTitulo1.Size = New System.Drawing.Size(515, 20)
        Me.txtTitulo1.TabIndex = 1
        '
        'txtTitulo2
        '
        Me.txtTitulo2.Location = New System.Drawing.Point(6, 45)
        Me.txtTitulo2.Name = "txtTitulo2"
        Me.txtTitulo2.Size = New System.Drawing.Size(515, 20)
        Me.txtTitulo2.TabIndex = 2
        '
        'txtTitulo3
        '
        Me.txtTitulo3.Location = New System.Drawing.Point(6, 71)
        Me.txtTitulo3.Name = "txtTitulo3"
        Me.txtTitulo3.Size = New System.Drawing.Size(515, 20)
        Me.txtTitulo3.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTitulo1)
        Me.GroupBox1.Controls.Add(Me.txtTitulo3)
        Me.GroupBox1.Controls.Add(Me.txtTitulo2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(527, 110)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Titulos"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(5, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(547, 326)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(539, 300)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmdEditarFiltro)
        Me.GroupBox8.Controls.Add(Me.txtFiltro)
        Me.GroupBox8.Location = New System.Drawing.Point(7, 183)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(526, 100)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Filtro"
        '
        'cmdEditarFiltro
        '
        Me.cmdEditarFiltro.Location = New System.Drawing.Point(453, 19)
        Me.cmdEditarFiltro.Name = "cmdEditarFiltro"
        Me.cmdEditarFiltro.Size = New System.Drawing.Size(67, 23)
        Me.cmdEditarFiltro.TabIndex = 1
        Me.cmdEditarFiltro.Text = "&Editar..."
        Me.cmdEditarFiltro.UseVisualStyleBackColor = True
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(7, 19)
        Me.txtFiltro.Multiline = True
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(440, 75)
        Me.txtFiltro.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkTotalesFila)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 122)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(527, 54)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        '
        'chkTotalesFila
        '
        Me.chkTotalesFila.AutoSize = True
        Me.chkTotalesFila.Location = New System.Drawing.Point(6, 19)
        Me.chkTotalesFila.Name = "chkTotalesFila"
        Me.chkTotalesFila.Size = New System.Drawing.Size(122, 17)
        Me.chkTotalesFila.TabIndex = 1
        Me.chkTotalesFila.Text = "Incluir totales por fila"
        Me.chkTotalesFila.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(539, 300)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Configuracion de página"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtFuente)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtTamanoFuente)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 218)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(527, 76)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'txtFuente
        '
        Me.txtFuente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtFuente.FormattingEnabled = True
        Me.txtFuente.Location = New System.Drawing.Point(147, 19)
        Me.txtFuente.Name = "txtFuente"
        Me.txtFuente.Size = New System.Drawing.Size(352, 21)
        Me.txtFuente.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Tamaño"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Fuente"
        '
        'txtTamanoFuente
        '
        Me.txtTamanoFuente.Location = New System.Drawing.Point(147, 46)
        Me.txtTamanoFuente.Name = "txtTamanoFuente"
        Me.txtTamanoFuente.Size = New System.Drawing.Size(72, 20)
        Me.txtTamanoFuente.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtAjustePorcentual)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.rbTipoAjustePorcentaje)
        Me.GroupBox3.Controls.Add(Me.txtAjustarLargo)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.rbTipoAjustePaginas)
        Me.GroupBox3.Controls.Add(Me.txtAjustarAncho)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 112)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(527, 100)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Escala"
        '
        'txtAjustePorcentual
        '
        Me.txtAjustePorcentual.Location = New System.Drawing.Point(117, 19)
        Me.txtAjustePorcentual.Name = "txtAjustePorcentual"
        Me.txtAjustePorcentual.Size = New System.Drawing.Size(72, 20)
        Me.txtAjustePorcentual.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(377, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Páginas de largo"
        '
        'rbTipoAjustePorcentaje
        '
        Me.rbTipoAjustePorcentaje.AutoSize = True
        Me.rbTipoAjustePorcentaje.Location = New System.Drawing.Point(15, 20)
        Me.rbTipoAjustePorcentaje.Name = "rbTipoAjustePorcentaje"
        Me.rbTipoAjustePorcentaje.Size = New System.Drawing.Size(71, 17)
        Me.rbTipoAjustePorcentaje.TabIndex = 8
        Me.rbTipoAjustePorcentaje.TabStop = True
        Me.rbTipoAjustePorcentaje.Text = "Ajustar al:"
        Me.rbTipoAjustePorcentaje.UseVisualStyleBackColor = True
        '
        'txtAjustarLargo
        '
        Me.txtAjustarLargo.Location = New System.Drawing.Point(321, 58)
        Me.txtAjustarLargo.Name = "txtAjustarLargo"
        Me.txtAjustarLargo.Size = New System.Drawing.Size(50, 20)
        Me.txtAjustarLargo.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(236, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(157, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "% porcentaje del tamaño normal"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(204, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "página de ancho por"
        '
        'rbTipoAjustePaginas
        '
        Me.rbTipoAjustePaginas.AutoSize = True
        Me.rbTipoAjustePaginas.Location = New System.Drawing.Point(15, 57)
        Me.rbTipoAjustePaginas.Name = "rbTipoAjustePaginas"
        Me.rbTipoAjustePaginas.Size = New System.Drawing.Size(69, 17)
        Me.rbTipoAjustePaginas.TabIndex = 11
        Me.rbTipoAjustePaginas.TabStop = True
        Me.rbTipoAjustePaginas.Text = "Ajustar a:"
        Me.rbTipoAjustePaginas.UseVisualStyleBackColor = True
        '
        'txtAjustarAncho
        '
        Me.txtAjustarAncho.Location = New System.Drawing.Point(117, 56)
        Me.txtAjustarAncho.Name = "txtAjustarAncho"
        Me.txtAjustarAncho.Size = New System.Drawing.Size(72, 20)
        Me.txtAjustarAncho.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtPapel)
        Me.GroupBox2.Controls.Add(Me.rbVertical)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.rbOrizontal)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(527, 100)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'txtPapel
        '
        Me.txtPapel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPapel.FormattingEnabled = True
        Me.txtPapel.Items.AddRange(New Object() {"Oficio: 216 x 356 mm", "A4: 210 x 297 mm", "Ejecutivo: 184 x 267 mm"})
        Me.txtPapel.Location = New System.Drawing.Point(151, 67)
        Me.txtPapel.Name = "txtPapel"
        Me.txtPapel.Size = New System.Drawing.Size(370, 21)
        Me.txtPapel.TabIndex = 2
        '
        'rbVertical
        '
        Me.rbVertical.AutoSize = True
        Me.rbVertical.Checked = True
        Me.rbVertical.Location = New System.Drawing.Point(151, 21)
        Me.rbVertical.Name = "rbVertical"
        Me.rbVertical.Size = New System.Drawing.Size(60, 17)
        Me.rbVertical.TabIndex = 0
        Me.rbVertical.TabStop = True
        Me.rbVertical.Text = "Vertical"
        Me.rbVertical.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Tamaño de papel"
        '
        'rbOrizontal
        '
        Me.rbOrizontal.AutoSize = True
        Me.rbOrizontal.Location = New System.Drawing.Point(329, 21)
        Me.rbOrizontal.Name = "rbOrizontal"
        Me.rbOrizontal.Size = New System.Drawing.Size(72, 17)
        Me.rbOrizontal.TabIndex = 1
        Me.rbOrizontal.Text = "Horizontal"
        Me.rbOrizontal.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Orientación:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Vertical
        Me.PictureBox1.Location = New System.Drawing.Point(103, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.horizontal
        Me.PictureBox2.Location = New System.Drawing.Point(278, 17)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 26)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(539, 300)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Formato"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkSepararFilasLineas)
        Me.GroupBox6.Controls.Add(Me.chkSepararColumnasLineas)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 123)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(504, 76)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        '
        'chkSepararFilasLineas
        '
        Me.chkSepararFilasLineas.AutoSize = True
        Me.chkSepararFilasLineas.Location = New System.Drawing.Point(7, 43)
        Me.chkSepararFilasLineas.Name = "chkSepararFilasLineas"
        Me.chkSepararFilasLineas.Size = New System.Drawing.Size(134, 17)
        Me.chkSepararFilasLineas.TabIndex = 1
        Me.chkSepararFilasLineas.Text = "Separa filas con líneas"
        Me.chkSepararFilasLineas.UseVisualStyleBackColor = True
        '
        'chkSepararColumnasLineas
        '
        Me.chkSepararColumnasLineas.AutoSize = True
        Me.chkSepararColumnasLineas.Location = New System.Drawing.Point(7, 20)
        Me.chkSepararColumnasLineas.Name = "chkSepararColumnasLineas"
        Me.chkSepararColumnasLineas.Size = New System.Drawing.Size(164, 17)
        Me.chkSepararColumnasLineas.TabIndex = 0
        Me.chkSepararColumnasLineas.Text = "Separar columnas con líneas"
        Me.chkSepararColumnasLineas.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkSombeadoTotalesColumna)
        Me.GroupBox5.Controls.Add(Me.chkSombreadoIntercalado)
        Me.GroupBox5.Controls.Add(Me.chkSombreadoTitulosColumnas)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 17)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(504, 100)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'chkSombeadoTotalesColumna
        '
        Me.chkSombeadoTotalesColumna.AutoSize = True
        Me.chkSombeadoTotalesColumna.Location = New System.Drawing.Point(6, 66)
        Me.chkSombeadoTotalesColumna.Name = "chkSombeadoTotalesColumna"
        Me.chkSombeadoTotalesColumna.Size = New System.Drawing.Size(166, 17)
        Me.chkSombeadoTotalesColumna.TabIndex = 2
        Me.chkSombeadoTotalesColumna.Text = "Sombrear totales por columna"
        Me.chkSombeadoTotalesColumna.UseVisualStyleBackColor = True
        '
        'chkSombreadoIntercalado
        '
        Me.chkSombreadoIntercalado.AutoSize = True
        Me.chkSombreadoIntercalado.Location = New System.Drawing.Point(7, 43)
        Me.chkSombreadoIntercalado.Name = "chkSombreadoIntercalado"
        Me.chkSombreadoIntercalado.Size = New System.Drawing.Size(242, 17)
        Me.chkSombreadoIntercalado.TabIndex = 1
        Me.chkSombreadoIntercalado.Text = "Intercalar sombreado en filas para lectura fácil"
        Me.chkSombreadoIntercalado.UseVisualStyleBackColor = True
        '
        'chkSombreadoTitulosColumnas
        '
        Me.chkSombreadoTitulosColumnas.AutoSize = True
        Me.chkSombreadoTitulosColumnas.Location = New System.Drawing.Point(7, 20)
        Me.chkSombreadoTitulosColumnas.Name = "chkSombreadoTitulosColumnas"
        Me.chkSombreadoTitulosColumnas.Size = New System.Drawing.Size(161, 17)
        Me.chkSombreadoTitulosColumnas.TabIndex = 0
        Me.chkSombreadoTitulosColumnas.Text = "Sombrear títulos de columna"
        Me.chkSombreadoTitulosColumnas.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 421)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(560, 22)
        Me.StatusStrip1.TabIndex = 73
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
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
        Me.Panel2.Controls.Add(Me.cmdAceptar)
        Me.Panel2.Location = New System.Drawing.Point(0, 371)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(560, 50)
        Me.Panel2.TabIndex = 74
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(458, 12)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.cmdAceptar.Location = New System.Drawing.Point(362, 12)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(90, 28)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'frmListadosMovimientosExportarLiquidacionXLSX_Propiedades
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(560, 443)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmListadosMovimientosExportarLiquidacionXLSX_Propiedades"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Propiedades de planilla"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTitulo1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTitulo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTitulo3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtPapel As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents rbOrizontal As System.Windows.Forms.RadioButton
    Friend WithEvents rbVertical As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAjustePorcentual As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rbTipoAjustePorcentaje As System.Windows.Forms.RadioButton
    Friend WithEvents txtAjustarLargo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbTipoAjustePaginas As System.Windows.Forms.RadioButton
    Friend WithEvents txtAjustarAncho As System.Windows.Forms.TextBox
    Friend WithEvents txtFuente As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTamanoFuente As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSepararFilasLineas As System.Windows.Forms.CheckBox
    Friend WithEvents chkSepararColumnasLineas As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSombeadoTotalesColumna As System.Windows.Forms.CheckBox
    Friend WithEvents chkSombreadoIntercalado As System.Windows.Forms.CheckBox
    Friend WithEvents chkSombreadoTitulosColumnas As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalesFila As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEditarFiltro As System.Windows.Forms.Button
    Friend WithEvents txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
End Class
