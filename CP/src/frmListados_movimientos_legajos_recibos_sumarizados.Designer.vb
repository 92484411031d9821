<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_movimientos_legajos_recibos_sumarizados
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
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListados_movimientos_legajos_recibos_sumarizados))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdBuscarLegajo = New System.Windows.Forms.Button()
        Me.txtNombre = New System.Windows.Forms.Label()
        Me.txtLegajo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.Status = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtNeto = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtProvision_sac = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.txtContribuciones = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtRetenciones = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtAsignacionesfamiliares = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNoremunerativos = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtRemunerativos = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtHasta = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDesde = New System.Windows.Forms.MaskedTextBox()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.txtOtros = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.MostrarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImpresoraToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.dgcOrden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRemunerativos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNoremunerativos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAsignacionesFamiliares = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetenciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcContribuciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcProvision_sac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcOtros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSac = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Status.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdBuscarLegajo
        '
        Me.cmdBuscarLegajo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLegajo.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarLegajo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLegajo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLegajo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLegajo.ImageKey = "CP 09.ico"
        Me.cmdBuscarLegajo.Location = New System.Drawing.Point(170, 45)
        Me.cmdBuscarLegajo.Name = "cmdBuscarLegajo"
        Me.cmdBuscarLegajo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLegajo.TabIndex = 36
        Me.cmdBuscarLegajo.TabStop = False
        Me.cmdBuscarLegajo.UseVisualStyleBackColor = False
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombre.Location = New System.Drawing.Point(211, 46)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(611, 18)
        Me.txtNombre.TabIndex = 35
        '
        'txtLegajo
        '
        Me.txtLegajo.Location = New System.Drawing.Point(88, 44)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(76, 20)
        Me.txtLegajo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(14, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "LEGAJO"
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcOrden, Me.dgcCodigo, Me.dgcDescripcion, Me.dgcCantidad, Me.dgcRemunerativos, Me.Column2, Me.dgcNoremunerativos, Me.dgcAsignacionesFamiliares, Me.dgcRetenciones, Me.dgcContribuciones, Me.dgcProvision_sac, Me.dgcOtros, Me.Column1})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle20
        Me.dg.Location = New System.Drawing.Point(12, 83)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.dg.RowHeadersWidth = 35
        Me.dg.Size = New System.Drawing.Size(1070, 387)
        Me.dg.TabIndex = 30
        '
        'Status
        '
        Me.Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel})
        Me.Status.Location = New System.Drawing.Point(0, 538)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(1089, 24)
        Me.Status.TabIndex = 10004
        Me.Status.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.RegistrosToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(71, 19)
        Me.RegistrosToolStripStatusLabel.Text = "Registros: 0"
        '
        'txtNeto
        '
        Me.txtNeto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNeto.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtNeto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNeto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNeto.ForeColor = System.Drawing.Color.White
        Me.txtNeto.Location = New System.Drawing.Point(949, 500)
        Me.txtNeto.Name = "txtNeto"
        Me.txtNeto.Size = New System.Drawing.Size(128, 26)
        Me.txtNeto.TabIndex = 10017
        Me.txtNeto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(949, 484)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 42)
        Me.Label2.TabIndex = 10018
        Me.Label2.Text = "NETO"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtProvision_sac
        '
        Me.txtProvision_sac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtProvision_sac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtProvision_sac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtProvision_sac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProvision_sac.ForeColor = System.Drawing.Color.White
        Me.txtProvision_sac.Location = New System.Drawing.Point(649, 500)
        Me.txtProvision_sac.Name = "txtProvision_sac"
        Me.txtProvision_sac.Size = New System.Drawing.Size(105, 26)
        Me.txtProvision_sac.TabIndex = 10015
        Me.txtProvision_sac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label121
        '
        Me.Label121.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label121.BackColor = System.Drawing.Color.White
        Me.Label121.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.Navy
        Me.Label121.Location = New System.Drawing.Point(649, 484)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(105, 42)
        Me.Label121.TabIndex = 10016
        Me.Label121.Text = "PROVISION SAC"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtContribuciones
        '
        Me.txtContribuciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtContribuciones.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtContribuciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtContribuciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContribuciones.ForeColor = System.Drawing.Color.White
        Me.txtContribuciones.Location = New System.Drawing.Point(543, 500)
        Me.txtContribuciones.Name = "txtContribuciones"
        Me.txtContribuciones.Size = New System.Drawing.Size(105, 26)
        Me.txtContribuciones.TabIndex = 10013
        Me.txtContribuciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(543, 484)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 42)
        Me.Label14.TabIndex = 10014
        Me.Label14.Text = "CONTRIBUCIONES"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtRetenciones
        '
        Me.txtRetenciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRetenciones.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtRetenciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRetenciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetenciones.ForeColor = System.Drawing.Color.White
        Me.txtRetenciones.Location = New System.Drawing.Point(437, 500)
        Me.txtRetenciones.Name = "txtRetenciones"
        Me.txtRetenciones.Size = New System.Drawing.Size(105, 26)
        Me.txtRetenciones.TabIndex = 10011
        Me.txtRetenciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(437, 484)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 42)
        Me.Label12.TabIndex = 10012
        Me.Label12.Text = "RETENCIONES"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAsignacionesfamiliares
        '
        Me.txtAsignacionesfamiliares.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAsignacionesfamiliares.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtAsignacionesfamiliares.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAsignacionesfamiliares.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAsignacionesfamiliares.ForeColor = System.Drawing.Color.White
        Me.txtAsignacionesfamiliares.Location = New System.Drawing.Point(331, 500)
        Me.txtAsignacionesfamiliares.Name = "txtAsignacionesfamiliares"
        Me.txtAsignacionesfamiliares.Size = New System.Drawing.Size(105, 26)
        Me.txtAsignacionesfamiliares.TabIndex = 10009
        Me.txtAsignacionesfamiliares.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(331, 484)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 42)
        Me.Label10.TabIndex = 10010
        Me.Label10.Text = "A/FAMILIAR"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNoremunerativos
        '
        Me.txtNoremunerativos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNoremunerativos.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtNoremunerativos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNoremunerativos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoremunerativos.ForeColor = System.Drawing.Color.White
        Me.txtNoremunerativos.Location = New System.Drawing.Point(225, 500)
        Me.txtNoremunerativos.Name = "txtNoremunerativos"
        Me.txtNoremunerativos.Size = New System.Drawing.Size(105, 26)
        Me.txtNoremunerativos.TabIndex = 10007
        Me.txtNoremunerativos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(225, 484)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 42)
        Me.Label8.TabIndex = 10008
        Me.Label8.Text = "S/APORTES"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtRemunerativos
        '
        Me.txtRemunerativos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRemunerativos.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtRemunerativos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRemunerativos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemunerativos.ForeColor = System.Drawing.Color.White
        Me.txtRemunerativos.Location = New System.Drawing.Point(12, 500)
        Me.txtRemunerativos.Name = "txtRemunerativos"
        Me.txtRemunerativos.Size = New System.Drawing.Size(105, 26)
        Me.txtRemunerativos.TabIndex = 10005
        Me.txtRemunerativos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(12, 484)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 42)
        Me.Label7.TabIndex = 10006
        Me.Label7.Text = "C/APORTES"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(968, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "HASTA"
        '
        'txtHasta
        '
        Me.txtHasta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHasta.Location = New System.Drawing.Point(1020, 45)
        Me.txtHasta.Mask = "00/0000"
        Me.txtHasta.Name = "txtHasta"
        Me.txtHasta.Size = New System.Drawing.Size(62, 20)
        Me.txtHasta.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(839, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "DESDE"
        '
        'txtDesde
        '
        Me.txtDesde.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesde.Location = New System.Drawing.Point(889, 45)
        Me.txtDesde.Mask = "00/0000"
        Me.txtDesde.Name = "txtDesde"
        Me.txtDesde.Size = New System.Drawing.Size(62, 20)
        Me.txtDesde.TabIndex = 10
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(64, 700)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(105, 28)
        Me.cmdSalir.TabIndex = 1000
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'txtOtros
        '
        Me.txtOtros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtOtros.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtOtros.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOtros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtros.ForeColor = System.Drawing.Color.White
        Me.txtOtros.Location = New System.Drawing.Point(754, 500)
        Me.txtOtros.Name = "txtOtros"
        Me.txtOtros.Size = New System.Drawing.Size(105, 26)
        Me.txtOtros.TabIndex = 10024
        Me.txtOtros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(754, 484)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 42)
        Me.Label6.TabIndex = 10025
        Me.Label6.Text = "OTROS"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MostrarToolStripButton, Me.ToolStripSeparator10, Me.ImpresoraToolStripButton, Me.ToolStripSeparator1, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1089, 25)
        Me.ToolStrip1.TabIndex = 10026
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'MostrarToolStripButton
        '
        Me.MostrarToolStripButton.Image = My.Resources.Resources.RefreshArrow_Blue
        Me.MostrarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MostrarToolStripButton.Name = "MostrarToolStripButton"
        Me.MostrarToolStripButton.Size = New System.Drawing.Size(68, 22)
        Me.MostrarToolStripButton.Text = "&Mostrar"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ImpresoraToolStripButton
        '
        Me.ImpresoraToolStripButton.Image = CType(resources.GetObject("ImpresoraToolStripButton.Image"), System.Drawing.Image)
        Me.ImpresoraToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImpresoraToolStripButton.Name = "ImpresoraToolStripButton"
        Me.ImpresoraToolStripButton.Size = New System.Drawing.Size(80, 22)
        Me.ImpresoraToolStripButton.Text = "&Impresora"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'dgcOrden
        '
        Me.dgcOrden.DataPropertyName = "ORDEN"
        Me.dgcOrden.HeaderText = "ORDEN"
        Me.dgcOrden.Name = "dgcOrden"
        Me.dgcOrden.ReadOnly = True
        Me.dgcOrden.Visible = False
        '
        'dgcCodigo
        '
        Me.dgcCodigo.DataPropertyName = "CODIGO"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcCodigo.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcCodigo.HeaderText = "CODIGO"
        Me.dgcCodigo.Name = "dgcCodigo"
        Me.dgcCodigo.ReadOnly = True
        Me.dgcCodigo.Width = 80
        '
        'dgcDescripcion
        '
        Me.dgcDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion.Name = "dgcDescripcion"
        Me.dgcDescripcion.ReadOnly = True
        Me.dgcDescripcion.Width = 200
        '
        'dgcCantidad
        '
        Me.dgcCantidad.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "0.00;0.00;"""";"""""
        Me.dgcCantidad.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcCantidad.HeaderText = "CANTIDAD/%"
        Me.dgcCantidad.Name = "dgcCantidad"
        Me.dgcCantidad.ReadOnly = True
        Me.dgcCantidad.Width = 80
        '
        'dgcRemunerativos
        '
        Me.dgcRemunerativos.DataPropertyName = "REMUNERATIVOS"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.dgcRemunerativos.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcRemunerativos.HeaderText = "C/APORTES"
        Me.dgcRemunerativos.Name = "dgcRemunerativos"
        Me.dgcRemunerativos.ReadOnly = True
        Me.dgcRemunerativos.Width = 90
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "SAC"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column2.HeaderText = "SAC"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 90
        '
        'dgcNoremunerativos
        '
        Me.dgcNoremunerativos.DataPropertyName = "NO_REMUNERATIVOS"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.dgcNoremunerativos.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcNoremunerativos.HeaderText = "S/APORTES"
        Me.dgcNoremunerativos.Name = "dgcNoremunerativos"
        Me.dgcNoremunerativos.ReadOnly = True
        Me.dgcNoremunerativos.Width = 90
        '
        'dgcAsignacionesFamiliares
        '
        Me.dgcAsignacionesFamiliares.DataPropertyName = "ASIGNACIONES_FAMILIARES"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.dgcAsignacionesFamiliares.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcAsignacionesFamiliares.HeaderText = "A/FAMILIA"
        Me.dgcAsignacionesFamiliares.Name = "dgcAsignacionesFamiliares"
        Me.dgcAsignacionesFamiliares.ReadOnly = True
        Me.dgcAsignacionesFamiliares.Width = 90
        '
        'dgcRetenciones
        '
        Me.dgcRetenciones.DataPropertyName = "RETENCIONES"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.dgcRetenciones.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcRetenciones.HeaderText = "RETENCIONES"
        Me.dgcRetenciones.Name = "dgcRetenciones"
        Me.dgcRetenciones.ReadOnly = True
        Me.dgcRetenciones.Width = 90
        '
        'dgcContribuciones
        '
        Me.dgcContribuciones.DataPropertyName = "CONTRIBUCIONES"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.dgcContribuciones.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcContribuciones.HeaderText = "CONTRIBUCIONES"
        Me.dgcContribuciones.Name = "dgcContribuciones"
        Me.dgcContribuciones.ReadOnly = True
        Me.dgcContribuciones.Width = 90
        '
        'dgcProvision_sac
        '
        Me.dgcProvision_sac.DataPropertyName = "PROVISION_SAC"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "#,###,##0.00"
        Me.dgcProvision_sac.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcProvision_sac.HeaderText = "PRVISION SAC"
        Me.dgcProvision_sac.Name = "dgcProvision_sac"
        Me.dgcProvision_sac.ReadOnly = True
        Me.dgcProvision_sac.Width = 110
        '
        'dgcOtros
        '
        Me.dgcOtros.DataPropertyName = "OTROS"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.dgcOtros.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcOtros.HeaderText = "OTROS"
        Me.dgcOtros.Name = "dgcOtros"
        Me.dgcOtros.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 1000
        '
        'txtSac
        '
        Me.txtSac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtSac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSac.ForeColor = System.Drawing.Color.White
        Me.txtSac.Location = New System.Drawing.Point(118, 500)
        Me.txtSac.Name = "txtSac"
        Me.txtSac.Size = New System.Drawing.Size(105, 26)
        Me.txtSac.TabIndex = 10027
        Me.txtSac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(118, 484)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 42)
        Me.Label9.TabIndex = 10028
        Me.Label9.Text = "SAC"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmListados_movimientos_legajos_recibos_sumarizados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(1089, 562)
        Me.Controls.Add(Me.txtSac)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdBuscarLegajo)
        Me.Controls.Add(Me.txtHasta)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtOtros)
        Me.Controls.Add(Me.txtDesde)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.txtLegajo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.txtNeto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtProvision_sac)
        Me.Controls.Add(Me.Label121)
        Me.Controls.Add(Me.txtContribuciones)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtRetenciones)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtAsignacionesfamiliares)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtNoremunerativos)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtRemunerativos)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.dg)
        Me.Name = "frmListados_movimientos_legajos_recibos_sumarizados"
        Me.Text = "Recibos sumarizados por Legajo"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Status.ResumeLayout(False)
        Me.Status.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNombre As System.Windows.Forms.Label
    Friend WithEvents txtLegajo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents Status As System.Windows.Forms.StatusStrip
    Friend WithEvents txtNeto As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtProvision_sac As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents txtContribuciones As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtRetenciones As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtAsignacionesfamiliares As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNoremunerativos As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtRemunerativos As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDesde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtHasta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents txtOtros As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarLegajo As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImpresoraToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MostrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgcOrden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRemunerativos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNoremunerativos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAsignacionesFamiliares As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetenciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcContribuciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcProvision_sac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcOtros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSac As Label
    Friend WithEvents Label9 As Label
End Class
