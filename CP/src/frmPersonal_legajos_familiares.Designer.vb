<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonal_legajos_familiares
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPersonal_legajos_familiares))
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcActivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcApellido_casado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNacimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSexo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNacionalidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcParentesco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcEstudio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAnio_lectivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_constancia_escolar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSalud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAdherente_os = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcAdherente_sf = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcGrupo_familiar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_alta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcf_modi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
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
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dg.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcActivo, Me.dgcNombre, Me.dgcApellido_casado, Me.dgcTipo_documento, Me.dgcNumero_documento, Me.dgcNacimiento, Me.dgcSexo, Me.dgcNacionalidad, Me.dgcParentesco, Me.dgcEstudio, Me.dgcAnio_lectivo, Me.dgcTipo_constancia_escolar, Me.dgcSalud, Me.dgcAdherente_os, Me.dgcAdherente_sf, Me.dgcGrupo_familiar, Me.dgcf_alta, Me.dgcf_modi, Me.dgcUsuario})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg.Location = New System.Drawing.Point(0, 28)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dg.Size = New System.Drawing.Size(884, 489)
        Me.dg.TabIndex = 4
        '
        'dgcActivo
        '
        Me.dgcActivo.DataPropertyName = "ACTIVO"
        Me.dgcActivo.HeaderText = "ACTIVO"
        Me.dgcActivo.Name = "dgcActivo"
        Me.dgcActivo.ReadOnly = True
        Me.dgcActivo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcActivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcActivo.Width = 50
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 180
        '
        'dgcApellido_casado
        '
        Me.dgcApellido_casado.DataPropertyName = "APELLIDO_CASADO"
        Me.dgcApellido_casado.HeaderText = "APELLIDO CASADO"
        Me.dgcApellido_casado.Name = "dgcApellido_casado"
        Me.dgcApellido_casado.ReadOnly = True
        Me.dgcApellido_casado.Visible = False
        '
        'dgcTipo_documento
        '
        Me.dgcTipo_documento.DataPropertyName = "DESCRIPCION_TIPO_DOCUMENTO"
        Me.dgcTipo_documento.HeaderText = "TIPO DE DOCUMENTO"
        Me.dgcTipo_documento.Name = "dgcTipo_documento"
        Me.dgcTipo_documento.ReadOnly = True
        Me.dgcTipo_documento.Width = 150
        '
        'dgcNumero_documento
        '
        Me.dgcNumero_documento.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgcNumero_documento.HeaderText = "Nº DOCUMENTO"
        Me.dgcNumero_documento.Name = "dgcNumero_documento"
        Me.dgcNumero_documento.ReadOnly = True
        Me.dgcNumero_documento.Width = 120
        '
        'dgcNacimiento
        '
        Me.dgcNacimiento.DataPropertyName = "FECHA_NACIMIENTO"
        Me.dgcNacimiento.HeaderText = "NACIMIENTO"
        Me.dgcNacimiento.Name = "dgcNacimiento"
        Me.dgcNacimiento.ReadOnly = True
        '
        'dgcSexo
        '
        Me.dgcSexo.DataPropertyName = "DESCRIPCION_TIPO_SEXO"
        Me.dgcSexo.HeaderText = "SEXO"
        Me.dgcSexo.Name = "dgcSexo"
        Me.dgcSexo.ReadOnly = True
        Me.dgcSexo.Width = 80
        '
        'dgcNacionalidad
        '
        Me.dgcNacionalidad.DataPropertyName = "NACIONALIDAD"
        Me.dgcNacionalidad.HeaderText = "NACIONALIDAD"
        Me.dgcNacionalidad.Name = "dgcNacionalidad"
        Me.dgcNacionalidad.ReadOnly = True
        Me.dgcNacionalidad.Width = 150
        '
        'dgcParentesco
        '
        Me.dgcParentesco.DataPropertyName = "DESCRIPCION_TIPO_PARENTESCO"
        Me.dgcParentesco.HeaderText = "PARENTESCO"
        Me.dgcParentesco.Name = "dgcParentesco"
        Me.dgcParentesco.ReadOnly = True
        '
        'dgcEstudio
        '
        Me.dgcEstudio.DataPropertyName = "DESCRIPCION_TIPO_NIVEL_ESCOLAR"
        Me.dgcEstudio.HeaderText = "NIVEL ESCOLAR"
        Me.dgcEstudio.Name = "dgcEstudio"
        Me.dgcEstudio.ReadOnly = True
        Me.dgcEstudio.Width = 150
        '
        'dgcAnio_lectivo
        '
        Me.dgcAnio_lectivo.DataPropertyName = "ANIO_LECTIVO"
        Me.dgcAnio_lectivo.HeaderText = "AÑO LECTIVO"
        Me.dgcAnio_lectivo.Name = "dgcAnio_lectivo"
        Me.dgcAnio_lectivo.ReadOnly = True
        Me.dgcAnio_lectivo.Width = 110
        '
        'dgcTipo_constancia_escolar
        '
        Me.dgcTipo_constancia_escolar.DataPropertyName = "DESCRIPCION_TIPO_CONSTANCIA_ESCOLAR"
        Me.dgcTipo_constancia_escolar.HeaderText = "CONSTANCIA ESCOLAR"
        Me.dgcTipo_constancia_escolar.Name = "dgcTipo_constancia_escolar"
        Me.dgcTipo_constancia_escolar.ReadOnly = True
        Me.dgcTipo_constancia_escolar.Width = 160
        '
        'dgcSalud
        '
        Me.dgcSalud.DataPropertyName = "DESCRIPCION_TIPO_SALUD"
        Me.dgcSalud.HeaderText = "SALUD"
        Me.dgcSalud.Name = "dgcSalud"
        Me.dgcSalud.ReadOnly = True
        '
        'dgcAdherente_os
        '
        Me.dgcAdherente_os.DataPropertyName = "ADHERENTE_OS"
        Me.dgcAdherente_os.HeaderText = "ADHERENTE OS"
        Me.dgcAdherente_os.Name = "dgcAdherente_os"
        Me.dgcAdherente_os.ReadOnly = True
        Me.dgcAdherente_os.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcAdherente_os.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcAdherente_os.Width = 120
        '
        'dgcAdherente_sf
        '
        Me.dgcAdherente_sf.DataPropertyName = "ADHERENTE_SF"
        Me.dgcAdherente_sf.HeaderText = "ADHERENTE SF"
        Me.dgcAdherente_sf.Name = "dgcAdherente_sf"
        Me.dgcAdherente_sf.ReadOnly = True
        Me.dgcAdherente_sf.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcAdherente_sf.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcAdherente_sf.Width = 120
        '
        'dgcGrupo_familiar
        '
        Me.dgcGrupo_familiar.DataPropertyName = "GRUPO_FAMILIAR"
        Me.dgcGrupo_familiar.HeaderText = "G. FAMILIAR"
        Me.dgcGrupo_familiar.Name = "dgcGrupo_familiar"
        Me.dgcGrupo_familiar.ReadOnly = True
        Me.dgcGrupo_familiar.Width = 120
        '
        'dgcf_alta
        '
        Me.dgcf_alta.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle11.Format = "d"
        Me.dgcf_alta.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgcf_alta.HeaderText = "F_ALTA"
        Me.dgcf_alta.Name = "dgcf_alta"
        Me.dgcf_alta.ReadOnly = True
        '
        'dgcf_modi
        '
        Me.dgcf_modi.DataPropertyName = "F_MODI"
        DataGridViewCellStyle12.Format = "d"
        Me.dgcf_modi.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcf_modi.HeaderText = "F_MODI"
        Me.dgcf_modi.Name = "dgcf_modi"
        Me.dgcf_modi.ReadOnly = True
        '
        'dgcUsuario
        '
        Me.dgcUsuario.DataPropertyName = "USUARIO"
        Me.dgcUsuario.HeaderText = "USUARIO"
        Me.dgcUsuario.Name = "dgcUsuario"
        Me.dgcUsuario.ReadOnly = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton, Me.ToolStripSeparator1, Me.ModificarToolStripButton, Me.ToolStripSeparator4, Me.BorrarToolStripButton, Me.ToolStripSeparator2, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(884, 25)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NuevoToolStripButton
        '
        Me.NuevoToolStripButton.Image = CType(resources.GetObject("NuevoToolStripButton.Image"), System.Drawing.Image)
        Me.NuevoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton.Name = "NuevoToolStripButton"
        Me.NuevoToolStripButton.Size = New System.Drawing.Size(62, 22)
        Me.NuevoToolStripButton.Text = "&Nuevo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarToolStripButton
        '
        Me.ModificarToolStripButton.Image = CType(resources.GetObject("ModificarToolStripButton.Image"), System.Drawing.Image)
        Me.ModificarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarToolStripButton.Name = "ModificarToolStripButton"
        Me.ModificarToolStripButton.Size = New System.Drawing.Size(78, 22)
        Me.ModificarToolStripButton.Text = "&Modificar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarToolStripButton
        '
        Me.BorrarToolStripButton.Image = My.Resources.Resources.delete
        Me.BorrarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton.Name = "BorrarToolStripButton"
        Me.BorrarToolStripButton.Size = New System.Drawing.Size(59, 22)
        Me.BorrarToolStripButton.Text = "&Borrar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 520)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(884, 22)
        Me.StatusStrip1.TabIndex = 18
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'frmPersonal_legajos_familiares
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 542)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.dg)
        Me.Name = "frmPersonal_legajos_familiares"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Grupo familiar"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ModificarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgcActivo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcApellido_casado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNacimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSexo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNacionalidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcParentesco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcEstudio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAnio_lectivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_constancia_escolar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSalud As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAdherente_os As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcAdherente_sf As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcGrupo_familiar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_alta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_modi As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
