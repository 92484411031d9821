<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Movimientos_recibos_liquidacion_global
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFecha_pago = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFecha_liquidacion = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtErrores = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPendientes = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtExclusiones = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtGrabados = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkCerrado = New System.Windows.Forms.CheckBox()
        Me.chkLicencias = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtLiquidacion = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.Label()
        Me.txtObservaciones = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtGrupo_legajos = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTipo = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgGrabados = New System.Windows.Forms.DataGridView()
        Me.dgcLegajo_grabados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre_grabados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFecha_grabados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgPendientes = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo_particion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.dgExclusiones = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.dgErrores = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdLiquidar = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.txtPorcentaje = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgGrabados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgPendientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgExclusiones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgErrores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(858, 488)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.txtFecha_pago)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.txtFecha_liquidacion)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.chkCerrado)
        Me.TabPage2.Controls.Add(Me.chkLicencias)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.txtLiquidacion)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.txtPeriodo)
        Me.TabPage2.Controls.Add(Me.txtObservaciones)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.txtGrupo_legajos)
        Me.TabPage2.Controls.Add(Me.txtDescripcion)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.txtTipo)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(850, 462)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "Período"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 164)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "FECHA DE PAGO"
        '
        'txtFecha_pago
        '
        Me.txtFecha_pago.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFecha_pago.Location = New System.Drawing.Point(194, 163)
        Me.txtFecha_pago.Name = "txtFecha_pago"
        Me.txtFecha_pago.Size = New System.Drawing.Size(103, 20)
        Me.txtFecha_pago.TabIndex = 79
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(635, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 76
        Me.Label1.Text = "FECHA DE LIQ."
        '
        'txtFecha_liquidacion
        '
        Me.txtFecha_liquidacion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFecha_liquidacion.Location = New System.Drawing.Point(724, 49)
        Me.txtFecha_liquidacion.Name = "txtFecha_liquidacion"
        Me.txtFecha_liquidacion.Size = New System.Drawing.Size(103, 20)
        Me.txtFecha_liquidacion.TabIndex = 77
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtErrores)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtPendientes)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtExclusiones)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtGrabados)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 302)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(813, 146)
        Me.GroupBox2.TabIndex = 75
        Me.GroupBox2.TabStop = False
        '
        'txtErrores
        '
        Me.txtErrores.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtErrores.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtErrores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtErrores.ForeColor = System.Drawing.Color.Navy
        Me.txtErrores.Location = New System.Drawing.Point(672, 108)
        Me.txtErrores.Name = "txtErrores"
        Me.txtErrores.Size = New System.Drawing.Size(128, 26)
        Me.txtErrores.TabIndex = 70
        Me.txtErrores.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(9, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(657, 24)
        Me.Label7.TabIndex = 71
        Me.Label7.Text = "ERRORES"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPendientes
        '
        Me.txtPendientes.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtPendientes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPendientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPendientes.ForeColor = System.Drawing.Color.Navy
        Me.txtPendientes.Location = New System.Drawing.Point(672, 47)
        Me.txtPendientes.Name = "txtPendientes"
        Me.txtPendientes.Size = New System.Drawing.Size(128, 26)
        Me.txtPendientes.TabIndex = 68
        Me.txtPendientes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(9, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(657, 24)
        Me.Label11.TabIndex = 69
        Me.Label11.Text = "PENDIENTES"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtExclusiones
        '
        Me.txtExclusiones.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtExclusiones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtExclusiones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExclusiones.ForeColor = System.Drawing.Color.Navy
        Me.txtExclusiones.Location = New System.Drawing.Point(672, 78)
        Me.txtExclusiones.Name = "txtExclusiones"
        Me.txtExclusiones.Size = New System.Drawing.Size(128, 26)
        Me.txtExclusiones.TabIndex = 66
        Me.txtExclusiones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(9, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(657, 24)
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "EXCLUSIONES"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGrabados
        '
        Me.txtGrabados.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtGrabados.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtGrabados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrabados.ForeColor = System.Drawing.Color.Navy
        Me.txtGrabados.Location = New System.Drawing.Point(672, 16)
        Me.txtGrabados.Name = "txtGrabados"
        Me.txtGrabados.Size = New System.Drawing.Size(128, 26)
        Me.txtGrabados.TabIndex = 64
        Me.txtGrabados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Location = New System.Drawing.Point(9, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(657, 24)
        Me.Label14.TabIndex = 65
        Me.Label14.Text = "GRABADOS"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkCerrado
        '
        Me.chkCerrado.AutoSize = True
        Me.chkCerrado.Enabled = False
        Me.chkCerrado.Location = New System.Drawing.Point(724, 18)
        Me.chkCerrado.Name = "chkCerrado"
        Me.chkCerrado.Size = New System.Drawing.Size(103, 17)
        Me.chkCerrado.TabIndex = 73
        Me.chkCerrado.Text = "Período cerrado"
        Me.chkCerrado.UseVisualStyleBackColor = True
        '
        'chkLicencias
        '
        Me.chkLicencias.AutoSize = True
        Me.chkLicencias.Enabled = False
        Me.chkLicencias.Location = New System.Drawing.Point(194, 199)
        Me.chkLicencias.Name = "chkLicencias"
        Me.chkLicencias.Size = New System.Drawing.Size(197, 17)
        Me.chkLicencias.TabIndex = 72
        Me.chkLicencias.Text = "Incluir licencias sin goce de haberes"
        Me.chkLicencias.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(281, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(76, 13)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "LIQUIDACION"
        '
        'txtLiquidacion
        '
        Me.txtLiquidacion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLiquidacion.Location = New System.Drawing.Point(369, 18)
        Me.txtLiquidacion.Name = "txtLiquidacion"
        Me.txtLiquidacion.Size = New System.Drawing.Size(74, 20)
        Me.txtLiquidacion.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "PERIODO"
        '
        'txtPeriodo
        '
        Me.txtPeriodo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPeriodo.Location = New System.Drawing.Point(194, 18)
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(74, 20)
        Me.txtPeriodo.TabIndex = 33
        '
        'txtObservaciones
        '
        Me.txtObservaciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtObservaciones.Location = New System.Drawing.Point(194, 135)
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(633, 20)
        Me.txtObservaciones.TabIndex = 29
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 139)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "COMENTARIOS:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "DESCRIPCION"
        '
        'txtGrupo_legajos
        '
        Me.txtGrupo_legajos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtGrupo_legajos.Location = New System.Drawing.Point(194, 105)
        Me.txtGrupo_legajos.Name = "txtGrupo_legajos"
        Me.txtGrupo_legajos.Size = New System.Drawing.Size(633, 20)
        Me.txtGrupo_legajos.TabIndex = 23
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDescripcion.Location = New System.Drawing.Point(194, 49)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(308, 20)
        Me.txtDescripcion.TabIndex = 27
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "GRUPO"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "TIPO"
        '
        'txtTipo
        '
        Me.txtTipo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTipo.Location = New System.Drawing.Point(194, 76)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(633, 20)
        Me.txtTipo.TabIndex = 25
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgGrabados)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(850, 462)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Grabados"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgGrabados
        '
        Me.dgGrabados.AllowUserToAddRows = False
        Me.dgGrabados.AllowUserToDeleteRows = False
        Me.dgGrabados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgGrabados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcLegajo_grabados, Me.dgcNombre_grabados, Me.dgcFecha_grabados})
        Me.dgGrabados.Location = New System.Drawing.Point(3, 3)
        Me.dgGrabados.Name = "dgGrabados"
        Me.dgGrabados.ReadOnly = True
        Me.dgGrabados.Size = New System.Drawing.Size(844, 447)
        Me.dgGrabados.TabIndex = 9
        '
        'dgcLegajo_grabados
        '
        Me.dgcLegajo_grabados.DataPropertyName = "LEGAJO"
        Me.dgcLegajo_grabados.HeaderText = "LEGAJO"
        Me.dgcLegajo_grabados.Name = "dgcLegajo_grabados"
        Me.dgcLegajo_grabados.ReadOnly = True
        Me.dgcLegajo_grabados.Width = 80
        '
        'dgcNombre_grabados
        '
        Me.dgcNombre_grabados.DataPropertyName = "NOMBRE"
        Me.dgcNombre_grabados.HeaderText = "NOMBRE"
        Me.dgcNombre_grabados.Name = "dgcNombre_grabados"
        Me.dgcNombre_grabados.ReadOnly = True
        Me.dgcNombre_grabados.Width = 600
        '
        'dgcFecha_grabados
        '
        Me.dgcFecha_grabados.DataPropertyName = "FECHA"
        DataGridViewCellStyle1.Format = "d"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.dgcFecha_grabados.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcFecha_grabados.HeaderText = "FECHA"
        Me.dgcFecha_grabados.Name = "dgcFecha_grabados"
        Me.dgcFecha_grabados.ReadOnly = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgPendientes)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(850, 462)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "Pendientes"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgPendientes
        '
        Me.dgPendientes.AllowUserToAddRows = False
        Me.dgPendientes.AllowUserToDeleteRows = False
        Me.dgPendientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPendientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.dgcCodigo_area, Me.dgcCodigo_particion})
        Me.dgPendientes.Location = New System.Drawing.Point(3, 3)
        Me.dgPendientes.Name = "dgPendientes"
        Me.dgPendientes.ReadOnly = True
        Me.dgPendientes.Size = New System.Drawing.Size(844, 456)
        Me.dgPendientes.TabIndex = 10
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "LEGAJO"
        Me.DataGridViewTextBoxColumn1.HeaderText = "LEGAJO"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "NOMBRE"
        Me.DataGridViewTextBoxColumn2.HeaderText = "NOMBRE"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 700
        '
        'dgcCodigo_area
        '
        Me.dgcCodigo_area.DataPropertyName = "CODIGO_AREA"
        Me.dgcCodigo_area.HeaderText = "AREA"
        Me.dgcCodigo_area.Name = "dgcCodigo_area"
        Me.dgcCodigo_area.ReadOnly = True
        Me.dgcCodigo_area.Visible = False
        '
        'dgcCodigo_particion
        '
        Me.dgcCodigo_particion.DataPropertyName = "CODIGO_PARTICION"
        Me.dgcCodigo_particion.HeaderText = "PARTICION"
        Me.dgcCodigo_particion.Name = "dgcCodigo_particion"
        Me.dgcCodigo_particion.ReadOnly = True
        Me.dgcCodigo_particion.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.dgExclusiones)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(850, 462)
        Me.TabPage5.TabIndex = 6
        Me.TabPage5.Text = "Exclusiones"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'dgExclusiones
        '
        Me.dgExclusiones.AllowUserToAddRows = False
        Me.dgExclusiones.AllowUserToDeleteRows = False
        Me.dgExclusiones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgExclusiones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn12})
        Me.dgExclusiones.Location = New System.Drawing.Point(3, 3)
        Me.dgExclusiones.Name = "dgExclusiones"
        Me.dgExclusiones.ReadOnly = True
        Me.dgExclusiones.Size = New System.Drawing.Size(844, 456)
        Me.dgExclusiones.TabIndex = 11
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "LEGAJO"
        Me.DataGridViewTextBoxColumn9.HeaderText = "LEGAJO"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 80
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "NOMBRE"
        Me.DataGridViewTextBoxColumn10.HeaderText = "NOMBRE"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 200
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "COMENTARIOS"
        Me.DataGridViewTextBoxColumn12.HeaderText = "COMENTARIOS"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 500
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgErrores)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(850, 462)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = "Errores"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgErrores
        '
        Me.dgErrores.AllowUserToAddRows = False
        Me.dgErrores.AllowUserToDeleteRows = False
        Me.dgErrores.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgErrores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn8})
        Me.dgErrores.Location = New System.Drawing.Point(3, 3)
        Me.dgErrores.Name = "dgErrores"
        Me.dgErrores.ReadOnly = True
        Me.dgErrores.Size = New System.Drawing.Size(844, 456)
        Me.dgErrores.TabIndex = 10
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "LEGAJO"
        Me.DataGridViewTextBoxColumn5.HeaderText = "LEGAJO"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 80
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "NOMBRE"
        Me.DataGridViewTextBoxColumn6.HeaderText = "NOMBRE"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 200
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "COMENTARIOS"
        Me.DataGridViewTextBoxColumn8.HeaderText = "COMENTARIOS"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 3000
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(3, 512)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(106, 28)
        Me.cmdSalir.TabIndex = 79
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'cmdLiquidar
        '
        Me.cmdLiquidar.Location = New System.Drawing.Point(3, 25)
        Me.cmdLiquidar.Name = "cmdLiquidar"
        Me.cmdLiquidar.Size = New System.Drawing.Size(106, 28)
        Me.cmdLiquidar.TabIndex = 78
        Me.cmdLiquidar.Text = "Liquidar..."
        Me.cmdLiquidar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLiquidar.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 550)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(994, 22)
        Me.StatusStrip1.TabIndex = 81
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(73, 17)
        Me.ToolStripStatusLabel1.Text = "ESC --> Salir"
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(12, 523)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(858, 19)
        Me.pb1.TabIndex = 82
        '
        'txtPorcentaje
        '
        Me.txtPorcentaje.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPorcentaje.Location = New System.Drawing.Point(12, 503)
        Me.txtPorcentaje.Name = "txtPorcentaje"
        Me.txtPorcentaje.Size = New System.Drawing.Size(858, 17)
        Me.txtPorcentaje.TabIndex = 83
        Me.txtPorcentaje.Text = "0 %"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdLiquidar)
        Me.Panel1.Controls.Add(Me.cmdSalir)
        Me.Panel1.Location = New System.Drawing.Point(872, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(110, 540)
        Me.Panel1.TabIndex = 11
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Location = New System.Drawing.Point(872, 7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(110, 540)
        Me.Panel2.TabIndex = 81
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(3, 25)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(106, 28)
        Me.cmdCancelar.TabIndex = 78
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'frmSJ_Movimientos_recibos_liquidacion_global
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(994, 572)
        Me.Controls.Add(Me.txtPorcentaje)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSJ_Movimientos_recibos_liquidacion_global"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Liquidación Global"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgGrabados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgPendientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.dgExclusiones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgErrores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dgGrabados As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtLiquidacion As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtGrupo_legajos As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTipo As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents chkLicencias As System.Windows.Forms.CheckBox
    Friend WithEvents dgPendientes As System.Windows.Forms.DataGridView
    Friend WithEvents chkCerrado As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents dgErrores As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPendientes As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtExclusiones As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtGrabados As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents cmdLiquidar As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents dgExclusiones As System.Windows.Forms.DataGridView
    Friend WithEvents txtErrores As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents txtPorcentaje As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents dgcLegajo_grabados As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre_grabados As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFecha_grabados As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo_area As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo_particion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFecha_liquidacion As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFecha_pago As System.Windows.Forms.Label
End Class
