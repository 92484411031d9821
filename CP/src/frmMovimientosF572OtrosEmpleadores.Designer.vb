<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosF572OtrosEmpleadores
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLegajo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.cmdAgregar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.txtInstructivo = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCUIT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDomicilio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcBruto1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion_ju1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion_os1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion_sv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion_gr1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcBruto2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion_ju2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion_os2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion_sv2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion_gr2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion_ga = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtLegajo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(916, 51)
        Me.GroupBox1.TabIndex = 80
        Me.GroupBox1.TabStop = False
        '
        'txtLegajo
        '
        Me.txtLegajo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLegajo.Location = New System.Drawing.Point(84, 16)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(826, 20)
        Me.txtLegajo.TabIndex = 1
        Me.txtLegajo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "LEGAJO"
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(830, 439)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(99, 28)
        Me.cmdSalir.TabIndex = 40
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.dgcMes, Me.dgcNombre, Me.dgcCUIT, Me.dgcDomicilio, Me.dgcFecha, Me.dgcBruto1, Me.dgcRetencion_ju1, Me.dgcRetencion_os1, Me.dgcRetencion_sv1, Me.dgcRetencion_gr1, Me.dgcBruto2, Me.dgcRetencion_ju2, Me.dgcRetencion_os2, Me.dgcRetencion_sv2, Me.dgcRetencion_gr2, Me.dgcRetencion_ga, Me.dgcComentarios})
        Me.dg.Location = New System.Drawing.Point(13, 71)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(916, 326)
        Me.dg.TabIndex = 50
        '
        'cmdAgregar
        '
        Me.cmdAgregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAgregar.Location = New System.Drawing.Point(13, 439)
        Me.cmdAgregar.Name = "cmdAgregar"
        Me.cmdAgregar.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregar.TabIndex = 0
        Me.cmdAgregar.Text = "&Agregar..."
        Me.cmdAgregar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregar.UseVisualStyleBackColor = True
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(118, 439)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificar.TabIndex = 20
        Me.cmdModificar.Text = "&Modificar..."
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificar.UseVisualStyleBackColor = True
        '
        'cmdBorrar
        '
        Me.cmdBorrar.Location = New System.Drawing.Point(223, 439)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrar.TabIndex = 30
        Me.cmdBorrar.Text = "&Borrar"
        Me.cmdBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrar.UseVisualStyleBackColor = True
        '
        'txtInstructivo
        '
        Me.txtInstructivo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtInstructivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtInstructivo.Location = New System.Drawing.Point(13, 404)
        Me.txtInstructivo.Name = "txtInstructivo"
        Me.txtInstructivo.Size = New System.Drawing.Size(916, 23)
        Me.txtInstructivo.TabIndex = 1003
        Me.txtInstructivo.Text = "Solicitar recibo de sueldos del mes devengado"
        Me.txtInstructivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 475)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(941, 22)
        Me.StatusStrip1.TabIndex = 1004
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "ANIO"
        Me.Column1.HeaderText = "AÑO"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'dgcMes
        '
        Me.dgcMes.DataPropertyName = "MES"
        DataGridViewCellStyle1.Format = "00"
        Me.dgcMes.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcMes.HeaderText = "MES"
        Me.dgcMes.Name = "dgcMes"
        Me.dgcMes.ReadOnly = True
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 250
        '
        'dgcCUIT
        '
        Me.dgcCUIT.DataPropertyName = "CUIT"
        Me.dgcCUIT.HeaderText = "CUIT"
        Me.dgcCUIT.Name = "dgcCUIT"
        Me.dgcCUIT.ReadOnly = True
        '
        'dgcDomicilio
        '
        Me.dgcDomicilio.DataPropertyName = "DOMICILIO"
        Me.dgcDomicilio.HeaderText = "DOMICILIO"
        Me.dgcDomicilio.Name = "dgcDomicilio"
        Me.dgcDomicilio.ReadOnly = True
        Me.dgcDomicilio.Width = 150
        '
        'dgcFecha
        '
        Me.dgcFecha.DataPropertyName = "FECHA"
        DataGridViewCellStyle2.Format = "d"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.dgcFecha.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcFecha.HeaderText = "FECHA"
        Me.dgcFecha.Name = "dgcFecha"
        Me.dgcFecha.ReadOnly = True
        '
        'dgcBruto1
        '
        Me.dgcBruto1.DataPropertyName = "BRUTO1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.dgcBruto1.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcBruto1.HeaderText = "BRUTO (1)"
        Me.dgcBruto1.Name = "dgcBruto1"
        Me.dgcBruto1.ReadOnly = True
        '
        'dgcRetencion_ju1
        '
        Me.dgcRetencion_ju1.DataPropertyName = "RETENCION_JU1"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.dgcRetencion_ju1.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcRetencion_ju1.HeaderText = "JUB (1)"
        Me.dgcRetencion_ju1.Name = "dgcRetencion_ju1"
        Me.dgcRetencion_ju1.ReadOnly = True
        '
        'dgcRetencion_os1
        '
        Me.dgcRetencion_os1.DataPropertyName = "RETENCION_OS1"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.dgcRetencion_os1.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcRetencion_os1.HeaderText = "OB.SOC.(1)"
        Me.dgcRetencion_os1.Name = "dgcRetencion_os1"
        Me.dgcRetencion_os1.ReadOnly = True
        '
        'dgcRetencion_sv1
        '
        Me.dgcRetencion_sv1.DataPropertyName = "RETENCION_SV1"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.dgcRetencion_sv1.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcRetencion_sv1.HeaderText = "SEG.VIDA (1)"
        Me.dgcRetencion_sv1.Name = "dgcRetencion_sv1"
        Me.dgcRetencion_sv1.ReadOnly = True
        '
        'dgcRetencion_gr1
        '
        Me.dgcRetencion_gr1.DataPropertyName = "RETENCION_GR1"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.dgcRetencion_gr1.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcRetencion_gr1.HeaderText = "RET.GRMIAL (1)"
        Me.dgcRetencion_gr1.Name = "dgcRetencion_gr1"
        Me.dgcRetencion_gr1.ReadOnly = True
        Me.dgcRetencion_gr1.Width = 120
        '
        'dgcBruto2
        '
        Me.dgcBruto2.DataPropertyName = "BRUTO2"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.dgcBruto2.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcBruto2.HeaderText = "BRUTO (2)"
        Me.dgcBruto2.Name = "dgcBruto2"
        Me.dgcBruto2.ReadOnly = True
        '
        'dgcRetencion_ju2
        '
        Me.dgcRetencion_ju2.DataPropertyName = "RETENCION_JU2"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dgcRetencion_ju2.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcRetencion_ju2.HeaderText = "JUB (2)"
        Me.dgcRetencion_ju2.Name = "dgcRetencion_ju2"
        Me.dgcRetencion_ju2.ReadOnly = True
        '
        'dgcRetencion_os2
        '
        Me.dgcRetencion_os2.DataPropertyName = "RETENCION_OS2"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.dgcRetencion_os2.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcRetencion_os2.HeaderText = "OB.SOC (2)"
        Me.dgcRetencion_os2.Name = "dgcRetencion_os2"
        Me.dgcRetencion_os2.ReadOnly = True
        '
        'dgcRetencion_sv2
        '
        Me.dgcRetencion_sv2.DataPropertyName = "RETENCION_SV2"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.dgcRetencion_sv2.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgcRetencion_sv2.HeaderText = "SEG.VIDA (2)"
        Me.dgcRetencion_sv2.Name = "dgcRetencion_sv2"
        Me.dgcRetencion_sv2.ReadOnly = True
        '
        'dgcRetencion_gr2
        '
        Me.dgcRetencion_gr2.DataPropertyName = "RETENCION_GR2"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.dgcRetencion_gr2.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcRetencion_gr2.HeaderText = "RET.GRMIAL (2)"
        Me.dgcRetencion_gr2.Name = "dgcRetencion_gr2"
        Me.dgcRetencion_gr2.ReadOnly = True
        Me.dgcRetencion_gr2.Width = 120
        '
        'dgcRetencion_ga
        '
        Me.dgcRetencion_ga.DataPropertyName = "IMPUESTO"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.dgcRetencion_ga.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcRetencion_ga.HeaderText = "IMPUESTO"
        Me.dgcRetencion_ga.Name = "dgcRetencion_ga"
        Me.dgcRetencion_ga.ReadOnly = True
        Me.dgcRetencion_ga.Width = 120
        '
        'dgcComentarios
        '
        Me.dgcComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcComentarios.HeaderText = "COMENTARIOS"
        Me.dgcComentarios.Name = "dgcComentarios"
        Me.dgcComentarios.ReadOnly = True
        Me.dgcComentarios.Width = 300
        '
        'frmMovimientosF572OtrosEmpleadores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(941, 497)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtInstructivo)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.cmdBorrar)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdAgregar)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmMovimientosF572OtrosEmpleadores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "F.572 - Otros empleadores"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLegajo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents cmdAgregar As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdBorrar As System.Windows.Forms.Button
    Friend WithEvents txtInstructivo As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCUIT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDomicilio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcBruto1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion_ju1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion_os1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion_sv1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion_gr1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcBruto2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion_ju2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion_os2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion_sv2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion_gr2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion_ga As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
