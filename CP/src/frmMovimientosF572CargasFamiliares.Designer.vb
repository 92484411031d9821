<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosF572CargasFamiliares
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLegajo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.cmdAgregar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdCopiarEjercicioAnterior = New System.Windows.Forms.Button()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDNI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNacimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcParentesco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncapacitado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcFecha_alta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFecha_baja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.dgcMes, Me.dgcNombre, Me.dgcDNI, Me.dgcNacimiento, Me.dgcParentesco, Me.dgcIncapacitado, Me.dgcFecha_alta, Me.dgcFecha_baja, Me.dgcFecha, Me.dgcComentarios})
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
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 477)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(941, 22)
        Me.StatusStrip1.TabIndex = 1001
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(13, 403)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(916, 23)
        Me.Label2.TabIndex = 1002
        Me.Label2.Text = "Las cargas de familia se informan en la F.572 al inicio del ejercicio y los cambi" &
            "os en F.572 rectificativas en los meses sucesivos."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCopiarEjercicioAnterior
        '
        Me.cmdCopiarEjercicioAnterior.Location = New System.Drawing.Point(328, 439)
        Me.cmdCopiarEjercicioAnterior.Name = "cmdCopiarEjercicioAnterior"
        Me.cmdCopiarEjercicioAnterior.Size = New System.Drawing.Size(181, 28)
        Me.cmdCopiarEjercicioAnterior.TabIndex = 1003
        Me.cmdCopiarEjercicioAnterior.Text = "&Copiar de ej. anterior..."
        Me.cmdCopiarEjercicioAnterior.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopiarEjercicioAnterior.UseVisualStyleBackColor = True
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "ANIO"
        Me.Column1.HeaderText = "ANIO"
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
        'dgcDNI
        '
        Me.dgcDNI.DataPropertyName = "DNI"
        Me.dgcDNI.HeaderText = "DNI"
        Me.dgcDNI.Name = "dgcDNI"
        Me.dgcDNI.ReadOnly = True
        '
        'dgcNacimiento
        '
        Me.dgcNacimiento.DataPropertyName = "NACIMIENTO"
        Me.dgcNacimiento.HeaderText = "NACIMIENTO"
        Me.dgcNacimiento.Name = "dgcNacimiento"
        Me.dgcNacimiento.ReadOnly = True
        '
        'dgcParentesco
        '
        Me.dgcParentesco.DataPropertyName = "PARENTESCO"
        Me.dgcParentesco.HeaderText = "PARENTESCO"
        Me.dgcParentesco.Name = "dgcParentesco"
        Me.dgcParentesco.ReadOnly = True
        '
        'dgcIncapacitado
        '
        Me.dgcIncapacitado.DataPropertyName = "INCAPACITADO"
        Me.dgcIncapacitado.HeaderText = "INCAPACITADO"
        Me.dgcIncapacitado.Name = "dgcIncapacitado"
        Me.dgcIncapacitado.ReadOnly = True
        Me.dgcIncapacitado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcIncapacitado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgcFecha_alta
        '
        Me.dgcFecha_alta.DataPropertyName = "FECHA_ALTA"
        Me.dgcFecha_alta.HeaderText = "F.ALTA"
        Me.dgcFecha_alta.Name = "dgcFecha_alta"
        Me.dgcFecha_alta.ReadOnly = True
        '
        'dgcFecha_baja
        '
        Me.dgcFecha_baja.DataPropertyName = "FECHA_BAJA"
        Me.dgcFecha_baja.HeaderText = "F.BAJA"
        Me.dgcFecha_baja.Name = "dgcFecha_baja"
        Me.dgcFecha_baja.ReadOnly = True
        '
        'dgcFecha
        '
        Me.dgcFecha.DataPropertyName = "FECHA"
        Me.dgcFecha.HeaderText = "FECHA"
        Me.dgcFecha.Name = "dgcFecha"
        Me.dgcFecha.ReadOnly = True
        '
        'dgcComentarios
        '
        Me.dgcComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcComentarios.HeaderText = "COMENTARIOS"
        Me.dgcComentarios.Name = "dgcComentarios"
        Me.dgcComentarios.ReadOnly = True
        Me.dgcComentarios.Width = 300
        '
        'frmMovimientosF572CargasFamiliares
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(941, 499)
        Me.Controls.Add(Me.cmdCopiarEjercicioAnterior)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.cmdBorrar)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdAgregar)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmMovimientosF572CargasFamiliares"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "F.572 - Cargas de familia"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdCopiarEjercicioAnterior As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDNI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNacimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcParentesco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncapacitado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcFecha_alta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFecha_baja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
