<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Buscar_persona2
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCuil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero_casa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPiso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDpto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLocalidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcProvincia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcNumero, Me.dgcNombre, Me.dgcTipo_documento, Me.dgcCuil, Me.Column1, Me.dgcCalle, Me.dgcNumero_casa, Me.dgcPiso, Me.dgcDpto, Me.dgcLocalidad, Me.dgcCP, Me.dgcProvincia})
        Me.dg.Location = New System.Drawing.Point(0, 0)
        Me.dg.MultiSelect = False
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(984, 468)
        Me.dg.TabIndex = 1
        '
        'dgcNumero
        '
        Me.dgcNumero.DataPropertyName = "NUMERO"
        Me.dgcNumero.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcNumero.Frozen = True
        Me.dgcNumero.HeaderText = "NUMERO"
        Me.dgcNumero.Name = "dgcNumero"
        Me.dgcNumero.ReadOnly = True
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcNombre.Frozen = True
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 250
        '
        'dgcTipo_documento
        '
        Me.dgcTipo_documento.DataPropertyName = "DESCRIPCION_TIPO_DOCUMENTO"
        Me.dgcTipo_documento.HeaderText = "TIPO DOCUMENTO"
        Me.dgcTipo_documento.Name = "dgcTipo_documento"
        Me.dgcTipo_documento.ReadOnly = True
        Me.dgcTipo_documento.Width = 130
        '
        'dgcCuil
        '
        Me.dgcCuil.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgcCuil.FillWeight = 130.0!
        Me.dgcCuil.HeaderText = "Nº DE DOCUMENTO"
        Me.dgcCuil.Name = "dgcCuil"
        Me.dgcCuil.ReadOnly = True
        Me.dgcCuil.Width = 160
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "DESCRIPCION_TIPO_CONDICION_IVA"
        Me.Column1.HeaderText = "CONDICION IVA"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 200
        '
        'dgcCalle
        '
        Me.dgcCalle.DataPropertyName = "CALLE"
        Me.dgcCalle.HeaderText = "CALLE"
        Me.dgcCalle.Name = "dgcCalle"
        Me.dgcCalle.ReadOnly = True
        Me.dgcCalle.Width = 250
        '
        'dgcNumero_casa
        '
        Me.dgcNumero_casa.DataPropertyName = "NUMERO_CASA"
        Me.dgcNumero_casa.HeaderText = "Nº CASA"
        Me.dgcNumero_casa.Name = "dgcNumero_casa"
        Me.dgcNumero_casa.ReadOnly = True
        '
        'dgcPiso
        '
        Me.dgcPiso.DataPropertyName = "PISO"
        Me.dgcPiso.HeaderText = "PISO"
        Me.dgcPiso.Name = "dgcPiso"
        Me.dgcPiso.ReadOnly = True
        '
        'dgcDpto
        '
        Me.dgcDpto.DataPropertyName = "DPTO"
        Me.dgcDpto.HeaderText = "DPTO"
        Me.dgcDpto.Name = "dgcDpto"
        Me.dgcDpto.ReadOnly = True
        '
        'dgcLocalidad
        '
        Me.dgcLocalidad.DataPropertyName = "LOCALIDAD"
        Me.dgcLocalidad.HeaderText = "LOCALIDAD"
        Me.dgcLocalidad.Name = "dgcLocalidad"
        Me.dgcLocalidad.ReadOnly = True
        Me.dgcLocalidad.Width = 200
        '
        'dgcCP
        '
        Me.dgcCP.DataPropertyName = "CP"
        Me.dgcCP.HeaderText = "CP"
        Me.dgcCP.Name = "dgcCP"
        Me.dgcCP.ReadOnly = True
        '
        'dgcProvincia
        '
        Me.dgcProvincia.DataPropertyName = "NOMBRE_PROVINCIA"
        Me.dgcProvincia.HeaderText = "PROVINCIA"
        Me.dgcProvincia.Name = "dgcProvincia"
        Me.dgcProvincia.ReadOnly = True
        Me.dgcProvincia.Width = 200
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 510)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(877, 469)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(102, 28)
        Me.cmdCancelar.TabIndex = 16
        Me.cmdCancelar.Text = "&Cancelar     "
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.Location = New System.Drawing.Point(769, 469)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(102, 28)
        Me.cmdAceptar.TabIndex = 15
        Me.cmdAceptar.Text = "&Seleccionar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'frmBuscarClientes2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(984, 532)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.dg)
        Me.KeyPreview = True
        Me.Name = "frmBuscarClientes2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buscar clientes"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents dgcNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCuil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_casa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPiso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDpto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLocalidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcProvincia As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
