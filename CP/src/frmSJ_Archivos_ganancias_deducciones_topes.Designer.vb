<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Archivos_ganancias_deducciones_topes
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtEjercicio = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcNumero_mes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCuotas_medicas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDonaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSeguro_vida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcGastos_sepelio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIntereses_hipotecarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPersonal_domesticio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdCopiarEjercicioAnterior = New System.Windows.Forms.Button()
        Me.cmdModificarRenglon = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtEjercicio)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 39)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(975, 47)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtEjercicio
        '
        Me.txtEjercicio.Location = New System.Drawing.Point(120, 16)
        Me.txtEjercicio.MaxLength = 4
        Me.txtEjercicio.Name = "txtEjercicio"
        Me.txtEjercicio.Size = New System.Drawing.Size(72, 20)
        Me.txtEjercicio.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "EJERCICIO"
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcNumero_mes, Me.dgcMes, Me.dgcCuotas_medicas, Me.dgcDonaciones, Me.dgcSeguro_vida, Me.dgcGastos_sepelio, Me.dgcIntereses_hipotecarios, Me.dgcPersonal_domesticio})
        Me.dg.Location = New System.Drawing.Point(12, 92)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(863, 315)
        Me.dg.TabIndex = 19
        '
        'dgcNumero_mes
        '
        Me.dgcNumero_mes.DataPropertyName = "MES"
        Me.dgcNumero_mes.HeaderText = "NUMERO MES"
        Me.dgcNumero_mes.Name = "dgcNumero_mes"
        Me.dgcNumero_mes.ReadOnly = True
        Me.dgcNumero_mes.Visible = False
        '
        'dgcMes
        '
        Me.dgcMes.DataPropertyName = "DESCRIPCION_MES"
        Me.dgcMes.HeaderText = "MES"
        Me.dgcMes.Name = "dgcMes"
        Me.dgcMes.ReadOnly = True
        Me.dgcMes.Width = 200
        '
        'dgcCuotas_medicas
        '
        Me.dgcCuotas_medicas.DataPropertyName = "CUOTAS_MEDICAS"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle2.Format = "#,###,##0.00"
        Me.dgcCuotas_medicas.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcCuotas_medicas.HeaderText = "CUOTAS MEDICAS"
        Me.dgcCuotas_medicas.Name = "dgcCuotas_medicas"
        Me.dgcCuotas_medicas.ReadOnly = True
        '
        'dgcDonaciones
        '
        Me.dgcDonaciones.DataPropertyName = "DONACIONES"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "#,###,##0.00"
        Me.dgcDonaciones.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcDonaciones.HeaderText = "DONACIONES"
        Me.dgcDonaciones.Name = "dgcDonaciones"
        Me.dgcDonaciones.ReadOnly = True
        '
        'dgcSeguro_vida
        '
        Me.dgcSeguro_vida.DataPropertyName = "SEGURO_VIDA"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "#,###,##0.00"
        Me.dgcSeguro_vida.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcSeguro_vida.HeaderText = "SEGURO DE VIDA"
        Me.dgcSeguro_vida.Name = "dgcSeguro_vida"
        Me.dgcSeguro_vida.ReadOnly = True
        '
        'dgcGastos_sepelio
        '
        Me.dgcGastos_sepelio.DataPropertyName = "GASTOS_SEPELIO"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "#,###,##0.00"
        Me.dgcGastos_sepelio.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcGastos_sepelio.HeaderText = "GASTOS DE SEPELIO"
        Me.dgcGastos_sepelio.Name = "dgcGastos_sepelio"
        Me.dgcGastos_sepelio.ReadOnly = True
        '
        'dgcIntereses_hipotecarios
        '
        Me.dgcIntereses_hipotecarios.DataPropertyName = "INTERESES_HIPOTECARIOS"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "#,###,##0.00"
        Me.dgcIntereses_hipotecarios.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcIntereses_hipotecarios.HeaderText = "INT. HIPOTECARIOS"
        Me.dgcIntereses_hipotecarios.Name = "dgcIntereses_hipotecarios"
        Me.dgcIntereses_hipotecarios.ReadOnly = True
        '
        'dgcPersonal_domesticio
        '
        Me.dgcPersonal_domesticio.DataPropertyName = "PERSONAL_DOMESTICO"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "#,###,##0.00"
        Me.dgcPersonal_domesticio.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcPersonal_domesticio.HeaderText = "PERSONAL DOMESTICO"
        Me.dgcPersonal_domesticio.Name = "dgcPersonal_domesticio"
        Me.dgcPersonal_domesticio.ReadOnly = True
        '
        'cmdCopiarEjercicioAnterior
        '
        Me.cmdCopiarEjercicioAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopiarEjercicioAnterior.Location = New System.Drawing.Point(884, 92)
        Me.cmdCopiarEjercicioAnterior.Name = "cmdCopiarEjercicioAnterior"
        Me.cmdCopiarEjercicioAnterior.Size = New System.Drawing.Size(103, 53)
        Me.cmdCopiarEjercicioAnterior.TabIndex = 20
        Me.cmdCopiarEjercicioAnterior.Text = "Copiar desde el Ejercicio anterior"
        Me.cmdCopiarEjercicioAnterior.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopiarEjercicioAnterior.UseVisualStyleBackColor = True
        '
        'cmdModificarRenglon
        '
        Me.cmdModificarRenglon.Location = New System.Drawing.Point(884, 151)
        Me.cmdModificarRenglon.Name = "cmdModificarRenglon"
        Me.cmdModificarRenglon.Size = New System.Drawing.Size(103, 31)
        Me.cmdModificarRenglon.TabIndex = 21
        Me.cmdModificarRenglon.Text = "&Modificar renglón"
        Me.cmdModificarRenglon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarRenglon.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(884, 379)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(103, 28)
        Me.cmdSalir.TabIndex = 22
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 418)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(994, 22)
        Me.StatusStrip1.TabIndex = 10085
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SteelBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(994, 33)
        Me.Label2.TabIndex = 10086
        Me.Label2.Text = "DEDUCCIONES GENERALES TOPES"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSJ_Archivos_ganancias_deducciones_topes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(994, 440)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdModificarRenglon)
        Me.Controls.Add(Me.cmdCopiarEjercicioAnterior)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmSJ_Archivos_ganancias_deducciones_topes"
        Me.Text = "Deducciones Generales Topes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEjercicio As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCopiarEjercicioAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdModificarRenglon As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents dgcNumero_mes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCuotas_medicas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDonaciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSeguro_vida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcGastos_sepelio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIntereses_hipotecarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPersonal_domesticio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
