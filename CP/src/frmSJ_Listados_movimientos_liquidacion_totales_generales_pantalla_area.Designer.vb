<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Listados_movimientos_liquidacion_totales_generales_pantalla_area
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
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageAgrupado = New System.Windows.Forms.TabPage()
        Me.lv = New System.Windows.Forms.ListView()
        Me.lvc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDescripcion_area = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtTotal_agrupado_provision_sac = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTotal_agrupado_contribucion = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTotal_agrupado_sac = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTotal_agrupado_neto = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotal_agrupado_compromiso = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.txtTotal_agrupado_retencion = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTotal_agrupado_asignacion_familiar = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTotal_agrupado_no_remunerativo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTotal_agrupado_remunerativo = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dgAgrupado = New System.Windows.Forms.DataGridView()
        Me.dgcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRemunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuma_noremunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuma_asignacionfamiliar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuma_retencion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuma_contribucion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuma_provisionsac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageTotal = New System.Windows.Forms.TabPage()
        Me.txtTotal_provision_sac = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotal_contribucion = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTotal_sac = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTotal_neto = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTotal_compromiso = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTotal_retencion = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTotal_asignacion_familiar = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtTotal_no_remunerativo = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtTotal_remunerativo = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.dgTotal = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1.SuspendLayout()
        Me.TabPageAgrupado.SuspendLayout()
        CType(Me.dgAgrupado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageTotal.SuspendLayout()
        CType(Me.dgTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        'cmdSalir
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(51, 600)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(75, 23)
        Me.cmdSalir.TabIndex = 138
        Me.cmdSalir.Text = "Button1"
        Me.cmdSalir.UseVisualStyleBackColor = True
        'TabControl1
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageAgrupado)
        Me.TabControl1.Controls.Add(Me.TabPageTotal)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(984, 537)
        Me.TabControl1.TabIndex = 139
        'TabPageAgrupado
        Me.TabPageAgrupado.Controls.Add(Me.lv)
        Me.TabPageAgrupado.Controls.Add(Me.txtTotal_agrupado_provision_sac)
        Me.TabPageAgrupado.Controls.Add(Me.Label11)
        Me.TabPageAgrupado.Controls.Add(Me.txtTotal_agrupado_contribucion)
        Me.TabPageAgrupado.Controls.Add(Me.Label6)
        Me.TabPageAgrupado.Controls.Add(Me.txtTotal_agrupado_sac)
        Me.TabPageAgrupado.Controls.Add(Me.Label5)
        Me.TabPageAgrupado.Controls.Add(Me.txtTotal_agrupado_neto)
        Me.TabPageAgrupado.Controls.Add(Me.Label1)
        Me.TabPageAgrupado.Controls.Add(Me.txtTotal_agrupado_compromiso)
        Me.TabPageAgrupado.Controls.Add(Me.Label121)
        Me.TabPageAgrupado.Controls.Add(Me.txtTotal_agrupado_retencion)
        Me.TabPageAgrupado.Controls.Add(Me.Label12)
        Me.TabPageAgrupado.Controls.Add(Me.txtTotal_agrupado_asignacion_familiar)
        Me.TabPageAgrupado.Controls.Add(Me.Label10)
        Me.TabPageAgrupado.Controls.Add(Me.txtTotal_agrupado_no_remunerativo)
        Me.TabPageAgrupado.Controls.Add(Me.Label8)
        Me.TabPageAgrupado.Controls.Add(Me.txtTotal_agrupado_remunerativo)
        Me.TabPageAgrupado.Controls.Add(Me.Label7)
        Me.TabPageAgrupado.Controls.Add(Me.dgAgrupado)
        Me.TabPageAgrupado.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAgrupado.Name = "TabPageAgrupado"
        Me.TabPageAgrupado.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAgrupado.Size = New System.Drawing.Size(976, 511)
        Me.TabPageAgrupado.TabIndex = 0
        Me.TabPageAgrupado.Text = "Agrupado"
        Me.TabPageAgrupado.UseVisualStyleBackColor = True
        'lv
        Me.lv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvc, Me.lvcCodigo, Me.lvcDescripcion_area})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(6, 8)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(964, 94)
        Me.lv.TabIndex = 156
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        'lvc
        Me.lvc.Text = ""
        Me.lvc.Width = 30
        'lvcCodigo
        Me.lvcCodigo.Text = "CODIGO"
        Me.lvcCodigo.Width = 100
        'lvcDescripcion_area
        Me.lvcDescripcion_area.Text = "DESCRIPCION"
        Me.lvcDescripcion_area.Width = 400
        'txtTotal_agrupado_provision_sac
        Me.txtTotal_agrupado_provision_sac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_agrupado_provision_sac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_agrupado_provision_sac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_agrupado_provision_sac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_agrupado_provision_sac.ForeColor = System.Drawing.Color.White
        Me.txtTotal_agrupado_provision_sac.Location = New System.Drawing.Point(642, 482)
        Me.txtTotal_agrupado_provision_sac.Name = "txtTotal_agrupado_provision_sac"
        Me.txtTotal_agrupado_provision_sac.Size = New System.Drawing.Size(104, 26)
        Me.txtTotal_agrupado_provision_sac.TabIndex = 154
        Me.txtTotal_agrupado_provision_sac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label11
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(642, 466)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 42)
        Me.Label11.TabIndex = 155
        Me.Label11.Text = "PROV. SAC"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_agrupado_contribucion
        Me.txtTotal_agrupado_contribucion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_agrupado_contribucion.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_agrupado_contribucion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_agrupado_contribucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_agrupado_contribucion.ForeColor = System.Drawing.Color.White
        Me.txtTotal_agrupado_contribucion.Location = New System.Drawing.Point(537, 482)
        Me.txtTotal_agrupado_contribucion.Name = "txtTotal_agrupado_contribucion"
        Me.txtTotal_agrupado_contribucion.Size = New System.Drawing.Size(104, 26)
        Me.txtTotal_agrupado_contribucion.TabIndex = 152
        Me.txtTotal_agrupado_contribucion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label6
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(537, 466)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 42)
        Me.Label6.TabIndex = 153
        Me.Label6.Text = "CONTRIBUCION"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_agrupado_sac
        Me.txtTotal_agrupado_sac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_agrupado_sac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_agrupado_sac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_agrupado_sac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_agrupado_sac.ForeColor = System.Drawing.Color.White
        Me.txtTotal_agrupado_sac.Location = New System.Drawing.Point(112, 482)
        Me.txtTotal_agrupado_sac.Name = "txtTotal_agrupado_sac"
        Me.txtTotal_agrupado_sac.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_agrupado_sac.TabIndex = 150
        Me.txtTotal_agrupado_sac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label5
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(112, 466)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 42)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = "SAC"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_agrupado_neto
        Me.txtTotal_agrupado_neto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_agrupado_neto.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_agrupado_neto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_agrupado_neto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_agrupado_neto.ForeColor = System.Drawing.Color.White
        Me.txtTotal_agrupado_neto.Location = New System.Drawing.Point(752, 482)
        Me.txtTotal_agrupado_neto.Name = "txtTotal_agrupado_neto"
        Me.txtTotal_agrupado_neto.Size = New System.Drawing.Size(104, 26)
        Me.txtTotal_agrupado_neto.TabIndex = 148
        Me.txtTotal_agrupado_neto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label1
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(752, 466)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 42)
        Me.Label1.TabIndex = 149
        Me.Label1.Text = "NETO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_agrupado_compromiso
        Me.txtTotal_agrupado_compromiso.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_agrupado_compromiso.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_agrupado_compromiso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_agrupado_compromiso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_agrupado_compromiso.ForeColor = System.Drawing.Color.White
        Me.txtTotal_agrupado_compromiso.Location = New System.Drawing.Point(858, 482)
        Me.txtTotal_agrupado_compromiso.Name = "txtTotal_agrupado_compromiso"
        Me.txtTotal_agrupado_compromiso.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_agrupado_compromiso.TabIndex = 146
        Me.txtTotal_agrupado_compromiso.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label121
        Me.Label121.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label121.BackColor = System.Drawing.Color.White
        Me.Label121.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.Navy
        Me.Label121.Location = New System.Drawing.Point(858, 466)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(105, 42)
        Me.Label121.TabIndex = 147
        Me.Label121.Text = "COMPROMISO"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_agrupado_retencion
        Me.txtTotal_agrupado_retencion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_agrupado_retencion.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_agrupado_retencion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_agrupado_retencion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_agrupado_retencion.ForeColor = System.Drawing.Color.White
        Me.txtTotal_agrupado_retencion.Location = New System.Drawing.Point(431, 482)
        Me.txtTotal_agrupado_retencion.Name = "txtTotal_agrupado_retencion"
        Me.txtTotal_agrupado_retencion.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_agrupado_retencion.TabIndex = 144
        Me.txtTotal_agrupado_retencion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label12
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(431, 466)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 42)
        Me.Label12.TabIndex = 145
        Me.Label12.Text = "RETENCIONES"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_agrupado_asignacion_familiar
        Me.txtTotal_agrupado_asignacion_familiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_agrupado_asignacion_familiar.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_agrupado_asignacion_familiar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_agrupado_asignacion_familiar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_agrupado_asignacion_familiar.ForeColor = System.Drawing.Color.White
        Me.txtTotal_agrupado_asignacion_familiar.Location = New System.Drawing.Point(325, 482)
        Me.txtTotal_agrupado_asignacion_familiar.Name = "txtTotal_agrupado_asignacion_familiar"
        Me.txtTotal_agrupado_asignacion_familiar.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_agrupado_asignacion_familiar.TabIndex = 142
        Me.txtTotal_agrupado_asignacion_familiar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label10
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(325, 466)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 42)
        Me.Label10.TabIndex = 143
        Me.Label10.Text = "ASIG. FAM."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_agrupado_no_remunerativo
        Me.txtTotal_agrupado_no_remunerativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_agrupado_no_remunerativo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_agrupado_no_remunerativo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_agrupado_no_remunerativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_agrupado_no_remunerativo.ForeColor = System.Drawing.Color.White
        Me.txtTotal_agrupado_no_remunerativo.Location = New System.Drawing.Point(219, 482)
        Me.txtTotal_agrupado_no_remunerativo.Name = "txtTotal_agrupado_no_remunerativo"
        Me.txtTotal_agrupado_no_remunerativo.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_agrupado_no_remunerativo.TabIndex = 140
        Me.txtTotal_agrupado_no_remunerativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label8
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(219, 466)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 42)
        Me.Label8.TabIndex = 141
        Me.Label8.Text = "REM. S/AP."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_agrupado_remunerativo
        Me.txtTotal_agrupado_remunerativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_agrupado_remunerativo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_agrupado_remunerativo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_agrupado_remunerativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_agrupado_remunerativo.ForeColor = System.Drawing.Color.White
        Me.txtTotal_agrupado_remunerativo.Location = New System.Drawing.Point(6, 482)
        Me.txtTotal_agrupado_remunerativo.Name = "txtTotal_agrupado_remunerativo"
        Me.txtTotal_agrupado_remunerativo.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_agrupado_remunerativo.TabIndex = 138
        Me.txtTotal_agrupado_remunerativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label7
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(6, 466)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 42)
        Me.Label7.TabIndex = 139
        Me.Label7.Text = "REM. C/AP."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        'dgAgrupado
        Me.dgAgrupado.AllowUserToAddRows = False
        Me.dgAgrupado.AllowUserToDeleteRows = False
        Me.dgAgrupado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgAgrupado.BackgroundColor = System.Drawing.Color.White
        Me.dgAgrupado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle61.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle61.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle61.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle61.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAgrupado.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle61
        Me.dgAgrupado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAgrupado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCodigo, Me.dgcDescripcion, Me.dgcCantidad, Me.dgcRemunerativo, Me.dgcSac, Me.dgcSuma_noremunerativo, Me.dgcSuma_asignacionfamiliar, Me.dgcSuma_retencion, Me.dgcSuma_contribucion, Me.dgcSuma_provisionsac})
        Me.dgAgrupado.Location = New System.Drawing.Point(6, 112)
        Me.dgAgrupado.Name = "dgAgrupado"
        Me.dgAgrupado.ReadOnly = True
        Me.dgAgrupado.Size = New System.Drawing.Size(964, 351)
        Me.dgAgrupado.TabIndex = 120
        'dgcCodigo
        Me.dgcCodigo.DataPropertyName = "CODIGO"
        Me.dgcCodigo.HeaderText = "CODIGO"
        Me.dgcCodigo.Name = "dgcCodigo"
        Me.dgcCodigo.ReadOnly = True
        Me.dgcCodigo.Width = 60
        'dgcDescripcion
        Me.dgcDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion.Name = "dgcDescripcion"
        Me.dgcDescripcion.ReadOnly = True
        Me.dgcDescripcion.Width = 150
        'dgcCantidad
        Me.dgcCantidad.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle62.Format = "#,###,##0.00;#,###,##0.00; "
        DataGridViewCellStyle62.NullValue = Nothing
        Me.dgcCantidad.DefaultCellStyle = DataGridViewCellStyle62
        Me.dgcCantidad.HeaderText = "CANTIDAD"
        Me.dgcCantidad.Name = "dgcCantidad"
        Me.dgcCantidad.ReadOnly = True
        Me.dgcCantidad.Width = 80
        'dgcRemunerativo
        Me.dgcRemunerativo.DataPropertyName = "REMUNERATIVO"
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle63.Format = "#,###,##0.00"
        DataGridViewCellStyle63.NullValue = Nothing
        Me.dgcRemunerativo.DefaultCellStyle = DataGridViewCellStyle63
        Me.dgcRemunerativo.HeaderText = "REM.CON AP"
        Me.dgcRemunerativo.Name = "dgcRemunerativo"
        Me.dgcRemunerativo.ReadOnly = True
        'dgcSac
        Me.dgcSac.DataPropertyName = "SAC"
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle64.Format = "#,###,##0.00"
        Me.dgcSac.DefaultCellStyle = DataGridViewCellStyle64
        Me.dgcSac.HeaderText = "SAC"
        Me.dgcSac.Name = "dgcSac"
        Me.dgcSac.ReadOnly = True
        'dgcSuma_noremunerativo
        Me.dgcSuma_noremunerativo.DataPropertyName = "NO_REMUNERATIVO"
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle65.Format = "#,###,##0.00"
        DataGridViewCellStyle65.NullValue = Nothing
        Me.dgcSuma_noremunerativo.DefaultCellStyle = DataGridViewCellStyle65
        Me.dgcSuma_noremunerativo.HeaderText = "REM.SIN AP"
        Me.dgcSuma_noremunerativo.Name = "dgcSuma_noremunerativo"
        Me.dgcSuma_noremunerativo.ReadOnly = True
        'dgcSuma_asignacionfamiliar
        Me.dgcSuma_asignacionfamiliar.DataPropertyName = "ASIGNACION_FAMILIAR"
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle66.Format = "#,###,##0.00"
        DataGridViewCellStyle66.NullValue = Nothing
        Me.dgcSuma_asignacionfamiliar.DefaultCellStyle = DataGridViewCellStyle66
        Me.dgcSuma_asignacionfamiliar.HeaderText = "ASIG. FAM."
        Me.dgcSuma_asignacionfamiliar.Name = "dgcSuma_asignacionfamiliar"
        Me.dgcSuma_asignacionfamiliar.ReadOnly = True
        'dgcSuma_retencion
        Me.dgcSuma_retencion.DataPropertyName = "RETENCION"
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle67.Format = "#,###,##0.00"
        DataGridViewCellStyle67.NullValue = Nothing
        Me.dgcSuma_retencion.DefaultCellStyle = DataGridViewCellStyle67
        Me.dgcSuma_retencion.HeaderText = "RETENCIONES"
        Me.dgcSuma_retencion.Name = "dgcSuma_retencion"
        Me.dgcSuma_retencion.ReadOnly = True
        'dgcSuma_contribucion
        Me.dgcSuma_contribucion.DataPropertyName = "CONTRIBUCION"
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle68.Format = "#,###,##0.00"
        DataGridViewCellStyle68.NullValue = Nothing
        Me.dgcSuma_contribucion.DefaultCellStyle = DataGridViewCellStyle68
        Me.dgcSuma_contribucion.HeaderText = "CONTRIBUCIONES"
        Me.dgcSuma_contribucion.Name = "dgcSuma_contribucion"
        Me.dgcSuma_contribucion.ReadOnly = True
        Me.dgcSuma_contribucion.Width = 110
        'dgcSuma_provisionsac
        Me.dgcSuma_provisionsac.DataPropertyName = "PROVISION_SAC"
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle69.Format = "#,###,##0.00"
        DataGridViewCellStyle69.NullValue = Nothing
        Me.dgcSuma_provisionsac.DefaultCellStyle = DataGridViewCellStyle69
        Me.dgcSuma_provisionsac.HeaderText = "PROV.SAC"
        Me.dgcSuma_provisionsac.Name = "dgcSuma_provisionsac"
        Me.dgcSuma_provisionsac.ReadOnly = True
        'TabPageTotal
        Me.TabPageTotal.Controls.Add(Me.txtTotal_provision_sac)
        Me.TabPageTotal.Controls.Add(Me.Label3)
        Me.TabPageTotal.Controls.Add(Me.txtTotal_contribucion)
        Me.TabPageTotal.Controls.Add(Me.Label9)
        Me.TabPageTotal.Controls.Add(Me.txtTotal_sac)
        Me.TabPageTotal.Controls.Add(Me.Label14)
        Me.TabPageTotal.Controls.Add(Me.txtTotal_neto)
        Me.TabPageTotal.Controls.Add(Me.Label16)
        Me.TabPageTotal.Controls.Add(Me.txtTotal_compromiso)
        Me.TabPageTotal.Controls.Add(Me.Label18)
        Me.TabPageTotal.Controls.Add(Me.txtTotal_retencion)
        Me.TabPageTotal.Controls.Add(Me.Label20)
        Me.TabPageTotal.Controls.Add(Me.txtTotal_asignacion_familiar)
        Me.TabPageTotal.Controls.Add(Me.Label22)
        Me.TabPageTotal.Controls.Add(Me.txtTotal_no_remunerativo)
        Me.TabPageTotal.Controls.Add(Me.Label24)
        Me.TabPageTotal.Controls.Add(Me.txtTotal_remunerativo)
        Me.TabPageTotal.Controls.Add(Me.Label26)
        Me.TabPageTotal.Controls.Add(Me.dgTotal)
        Me.TabPageTotal.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTotal.Name = "TabPageTotal"
        Me.TabPageTotal.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTotal.Size = New System.Drawing.Size(976, 511)
        Me.TabPageTotal.TabIndex = 1
        Me.TabPageTotal.Text = "Total"
        Me.TabPageTotal.UseVisualStyleBackColor = True
        'txtTotal_provision_sac
        Me.txtTotal_provision_sac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_provision_sac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_provision_sac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_provision_sac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_provision_sac.ForeColor = System.Drawing.Color.White
        Me.txtTotal_provision_sac.Location = New System.Drawing.Point(644, 482)
        Me.txtTotal_provision_sac.Name = "txtTotal_provision_sac"
        Me.txtTotal_provision_sac.Size = New System.Drawing.Size(104, 26)
        Me.txtTotal_provision_sac.TabIndex = 172
        Me.txtTotal_provision_sac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label3
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(644, 466)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 42)
        Me.Label3.TabIndex = 173
        Me.Label3.Text = "PROV. SAC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_contribucion
        Me.txtTotal_contribucion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_contribucion.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_contribucion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_contribucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_contribucion.ForeColor = System.Drawing.Color.White
        Me.txtTotal_contribucion.Location = New System.Drawing.Point(539, 482)
        Me.txtTotal_contribucion.Name = "txtTotal_contribucion"
        Me.txtTotal_contribucion.Size = New System.Drawing.Size(104, 26)
        Me.txtTotal_contribucion.TabIndex = 170
        Me.txtTotal_contribucion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label9
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(539, 466)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 42)
        Me.Label9.TabIndex = 171
        Me.Label9.Text = "CONTRIBUCION"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_sac
        Me.txtTotal_sac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_sac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_sac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_sac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_sac.ForeColor = System.Drawing.Color.White
        Me.txtTotal_sac.Location = New System.Drawing.Point(114, 482)
        Me.txtTotal_sac.Name = "txtTotal_sac"
        Me.txtTotal_sac.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_sac.TabIndex = 168
        Me.txtTotal_sac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label14
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(114, 466)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 42)
        Me.Label14.TabIndex = 169
        Me.Label14.Text = "SAC"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_neto
        Me.txtTotal_neto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_neto.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_neto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_neto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_neto.ForeColor = System.Drawing.Color.White
        Me.txtTotal_neto.Location = New System.Drawing.Point(754, 482)
        Me.txtTotal_neto.Name = "txtTotal_neto"
        Me.txtTotal_neto.Size = New System.Drawing.Size(104, 26)
        Me.txtTotal_neto.TabIndex = 166
        Me.txtTotal_neto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label16
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(754, 466)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 42)
        Me.Label16.TabIndex = 167
        Me.Label16.Text = "NETO"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_compromiso
        Me.txtTotal_compromiso.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_compromiso.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_compromiso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_compromiso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_compromiso.ForeColor = System.Drawing.Color.White
        Me.txtTotal_compromiso.Location = New System.Drawing.Point(860, 482)
        Me.txtTotal_compromiso.Name = "txtTotal_compromiso"
        Me.txtTotal_compromiso.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_compromiso.TabIndex = 164
        Me.txtTotal_compromiso.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label18
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(860, 466)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(105, 42)
        Me.Label18.TabIndex = 165
        Me.Label18.Text = "COMPROMISO"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_retencion
        Me.txtTotal_retencion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_retencion.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_retencion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_retencion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_retencion.ForeColor = System.Drawing.Color.White
        Me.txtTotal_retencion.Location = New System.Drawing.Point(433, 482)
        Me.txtTotal_retencion.Name = "txtTotal_retencion"
        Me.txtTotal_retencion.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_retencion.TabIndex = 162
        Me.txtTotal_retencion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label20
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(433, 466)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(105, 42)
        Me.Label20.TabIndex = 163
        Me.Label20.Text = "RETENCIONES"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_asignacion_familiar
        Me.txtTotal_asignacion_familiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_asignacion_familiar.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_asignacion_familiar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_asignacion_familiar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_asignacion_familiar.ForeColor = System.Drawing.Color.White
        Me.txtTotal_asignacion_familiar.Location = New System.Drawing.Point(327, 482)
        Me.txtTotal_asignacion_familiar.Name = "txtTotal_asignacion_familiar"
        Me.txtTotal_asignacion_familiar.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_asignacion_familiar.TabIndex = 160
        Me.txtTotal_asignacion_familiar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label22
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(327, 466)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(105, 42)
        Me.Label22.TabIndex = 161
        Me.Label22.Text = "ASIG. FAM."
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_no_remunerativo
        Me.txtTotal_no_remunerativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_no_remunerativo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_no_remunerativo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_no_remunerativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_no_remunerativo.ForeColor = System.Drawing.Color.White
        Me.txtTotal_no_remunerativo.Location = New System.Drawing.Point(221, 482)
        Me.txtTotal_no_remunerativo.Name = "txtTotal_no_remunerativo"
        Me.txtTotal_no_remunerativo.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_no_remunerativo.TabIndex = 158
        Me.txtTotal_no_remunerativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label24
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(221, 466)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(105, 42)
        Me.Label24.TabIndex = 159
        Me.Label24.Text = "REM. S/AP."
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txtTotal_remunerativo
        Me.txtTotal_remunerativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_remunerativo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_remunerativo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_remunerativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_remunerativo.ForeColor = System.Drawing.Color.White
        Me.txtTotal_remunerativo.Location = New System.Drawing.Point(8, 482)
        Me.txtTotal_remunerativo.Name = "txtTotal_remunerativo"
        Me.txtTotal_remunerativo.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_remunerativo.TabIndex = 156
        Me.txtTotal_remunerativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label26
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(8, 466)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(105, 42)
        Me.Label26.TabIndex = 157
        Me.Label26.Text = "REM. C/AP."
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        'dgTotal
        Me.dgTotal.AllowUserToAddRows = False
        Me.dgTotal.AllowUserToDeleteRows = False
        Me.dgTotal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle70.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle70.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle70.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle70.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle70.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgTotal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle70
        Me.dgTotal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTotal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.dgTotal.Location = New System.Drawing.Point(6, 6)
        Me.dgTotal.Name = "dgTotal"
        Me.dgTotal.ReadOnly = True
        Me.dgTotal.Size = New System.Drawing.Size(964, 457)
        Me.dgTotal.TabIndex = 121
        'DataGridViewTextBoxColumn1
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "CODIGO"
        Me.DataGridViewTextBoxColumn1.HeaderText = "CODIGO"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 60
        'DataGridViewTextBoxColumn2
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "DESCRIPCION"
        Me.DataGridViewTextBoxColumn2.HeaderText = "DESCRIPCION"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 150
        'DataGridViewTextBoxColumn3
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle71.Format = "#,###,##0.00;#,###,##0.00; "
        DataGridViewCellStyle71.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle71
        Me.DataGridViewTextBoxColumn3.HeaderText = "CANTIDAD"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 80
        'DataGridViewTextBoxColumn4
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "REMUNERATIVO"
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle72.Format = "#,###,##0.00"
        DataGridViewCellStyle72.NullValue = Nothing
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle72
        Me.DataGridViewTextBoxColumn4.HeaderText = "REM.CON AP"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        'DataGridViewTextBoxColumn5
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "SAC"
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle73.Format = "#,###,##0.00"
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle73
        Me.DataGridViewTextBoxColumn5.HeaderText = "SAC"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        'DataGridViewTextBoxColumn6
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "NO_REMUNERATIVO"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "#,###,##0.00"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn6.HeaderText = "REM.SIN AP"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        'DataGridViewTextBoxColumn7
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "ASIGNACION_FAMILIAR"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "#,###,##0.00"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn7.HeaderText = "ASIG. FAM."
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        'DataGridViewTextBoxColumn8
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "RETENCION"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "#,###,##0.00"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn8.HeaderText = "RETENCIONES"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        'DataGridViewTextBoxColumn9
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "CONTRIBUCION"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "#,###,##0.00"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn9.HeaderText = "CONTRIBUCIONES"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 110
        'DataGridViewTextBoxColumn10
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "PROVISION_SAC"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "#,###,##0.00"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn10.HeaderText = "PROV.SAC"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        'StatusStrip1
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 159
        Me.StatusStrip1.Text = "StatusStrip1"
        'ToolStripStatusLabel1
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(62, 19)
        Me.ToolStripStatusLabel1.Text = "ESC->Salir"
        'RegistrosToolStripStatusLabel
        Me.RegistrosToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(71, 19)
        Me.RegistrosToolStripStatusLabel.Text = "Registros: 0"
        'frmListados_movimientos_liquidacion_totales_generales_pantalla_area
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmListados_movimientos_liquidacion_totales_generales_pantalla_area"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Totales generales agrupado por area"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageAgrupado.ResumeLayout(False)
        CType(Me.dgAgrupado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageTotal.ResumeLayout(False)
        CType(Me.dgTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPageAgrupado As TabPage
    Friend WithEvents TabPageTotal As TabPage
    Friend WithEvents txtTotal_agrupado_provision_sac As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txtTotal_agrupado_contribucion As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtTotal_agrupado_sac As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtTotal_agrupado_neto As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtTotal_agrupado_compromiso As Label
    Friend WithEvents Label121 As Label
    Friend WithEvents txtTotal_agrupado_retencion As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtTotal_agrupado_asignacion_familiar As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtTotal_agrupado_no_remunerativo As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtTotal_agrupado_remunerativo As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents dgAgrupado As DataGridView
    Friend WithEvents dgcCodigo As DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidad As DataGridViewTextBoxColumn
    Friend WithEvents dgcRemunerativo As DataGridViewTextBoxColumn
    Friend WithEvents dgcSac As DataGridViewTextBoxColumn
    Friend WithEvents dgcSuma_noremunerativo As DataGridViewTextBoxColumn
    Friend WithEvents dgcSuma_asignacionfamiliar As DataGridViewTextBoxColumn
    Friend WithEvents dgcSuma_retencion As DataGridViewTextBoxColumn
    Friend WithEvents dgcSuma_contribucion As DataGridViewTextBoxColumn
    Friend WithEvents dgcSuma_provisionsac As DataGridViewTextBoxColumn
    Friend WithEvents txtTotal_provision_sac As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtTotal_contribucion As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txtTotal_sac As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents txtTotal_neto As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents txtTotal_compromiso As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtTotal_retencion As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents txtTotal_asignacion_familiar As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents txtTotal_no_remunerativo As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents txtTotal_remunerativo As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents dgTotal As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents lv As ListView
    Friend WithEvents lvc As ColumnHeader
    Friend WithEvents lvcCodigo As ColumnHeader
    Friend WithEvents lvcDescripcion_area As ColumnHeader
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As ToolStripStatusLabel
End Class
