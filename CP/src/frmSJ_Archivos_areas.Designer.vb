<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Archivos_areas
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Archivos_areas))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.dgcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgc1F_alta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgc1F_modi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgc1Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtTitulo = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NuevoAreaToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ModificarAreaToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.BorrarAreaToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.dg2 = New System.Windows.Forms.DataGridView
        Me.dgcCodigo_particion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcDescripcion_particion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgc2F_alta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgc2F_modi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgc2Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.NuevoParticionToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ModificarParticionToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.BorrarParticionToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.cmdSalir = New System.Windows.Forms.Button
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        Me.dg1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCodigo, Me.dgcDescripcion, Me.dgc1F_alta, Me.dgc1F_modi, Me.dgc1Usuario})
        Me.dg1.Location = New System.Drawing.Point(0, 87)
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dg1.Size = New System.Drawing.Size(895, 110)
        Me.dg1.TabIndex = 3
        '
        'dgcCodigo
        '
        Me.dgcCodigo.DataPropertyName = "CODIGO"
        Me.dgcCodigo.HeaderText = "CODIGO"
        Me.dgcCodigo.Name = "dgcCodigo"
        Me.dgcCodigo.ReadOnly = True
        Me.dgcCodigo.Width = 90
        '
        'dgcDescripcion
        '
        Me.dgcDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion.Name = "dgcDescripcion"
        Me.dgcDescripcion.ReadOnly = True
        Me.dgcDescripcion.Width = 300
        '
        'dgc1F_alta
        '
        Me.dgc1F_alta.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle5.Format = "d"
        Me.dgc1F_alta.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgc1F_alta.HeaderText = "F_ALTA"
        Me.dgc1F_alta.Name = "dgc1F_alta"
        Me.dgc1F_alta.ReadOnly = True
        '
        'dgc1F_modi
        '
        Me.dgc1F_modi.DataPropertyName = "F_MODI"
        DataGridViewCellStyle6.Format = "d"
        Me.dgc1F_modi.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgc1F_modi.HeaderText = "F_MODI"
        Me.dgc1F_modi.Name = "dgc1F_modi"
        Me.dgc1F_modi.ReadOnly = True
        '
        'dgc1Usuario
        '
        Me.dgc1Usuario.DataPropertyName = "USUARIO"
        Me.dgc1Usuario.HeaderText = "USUARIO"
        Me.dgc1Usuario.Name = "dgc1Usuario"
        Me.dgc1Usuario.ReadOnly = True
        '
        'txtTitulo
        '
        Me.txtTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.ForeColor = System.Drawing.Color.White
        Me.txtTitulo.Location = New System.Drawing.Point(0, 0)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(895, 37)
        Me.txtTitulo.TabIndex = 5
        Me.txtTitulo.Text = "AREAS Y PARTICIONES"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoAreaToolStripButton, Me.ToolStripSeparator1, Me.ModificarAreaToolStripButton, Me.ToolStripSeparator4, Me.BorrarAreaToolStripButton, Me.ToolStripSeparator2, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 38)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(895, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NuevoAreaToolStripButton
        '
        Me.NuevoAreaToolStripButton.Image = CType(resources.GetObject("NuevoAreaToolStripButton.Image"), System.Drawing.Image)
        Me.NuevoAreaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoAreaToolStripButton.Name = "NuevoAreaToolStripButton"
        Me.NuevoAreaToolStripButton.Size = New System.Drawing.Size(62, 22)
        Me.NuevoAreaToolStripButton.Text = "&Nuevo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarAreaToolStripButton
        '
        Me.ModificarAreaToolStripButton.Image = My.Resources.Resources.pencil
        Me.ModificarAreaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarAreaToolStripButton.Name = "ModificarAreaToolStripButton"
        Me.ModificarAreaToolStripButton.Size = New System.Drawing.Size(78, 22)
        Me.ModificarAreaToolStripButton.Text = "&Modificar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarAreaToolStripButton
        '
        Me.BorrarAreaToolStripButton.Image = My.Resources.Resources.Cancelar
        Me.BorrarAreaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarAreaToolStripButton.Name = "BorrarAreaToolStripButton"
        Me.BorrarAreaToolStripButton.Size = New System.Drawing.Size(59, 22)
        Me.BorrarAreaToolStripButton.Text = "&Borrar"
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
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 408)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(895, 24)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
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
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(80, 19)
        Me.RegistrosToolStripStatusLabel.Text = "Registros:      "
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        Me.dg2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCodigo_particion, Me.dgcDescripcion_particion, Me.dgc2F_alta, Me.dgc2F_modi, Me.dgc2Usuario})
        Me.dg2.Location = New System.Drawing.Point(0, 248)
        Me.dg2.Name = "dg2"
        Me.dg2.ReadOnly = True
        Me.dg2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dg2.Size = New System.Drawing.Size(895, 157)
        Me.dg2.TabIndex = 8
        '
        'dgcCodigo_particion
        '
        Me.dgcCodigo_particion.DataPropertyName = "CODIGO_PARTICION"
        Me.dgcCodigo_particion.HeaderText = "CODIGO"
        Me.dgcCodigo_particion.Name = "dgcCodigo_particion"
        Me.dgcCodigo_particion.ReadOnly = True
        Me.dgcCodigo_particion.Width = 90
        '
        'dgcDescripcion_particion
        '
        Me.dgcDescripcion_particion.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcion_particion.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion_particion.Name = "dgcDescripcion_particion"
        Me.dgcDescripcion_particion.ReadOnly = True
        Me.dgcDescripcion_particion.Width = 300
        '
        'dgc2F_alta
        '
        Me.dgc2F_alta.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle7.Format = "d"
        Me.dgc2F_alta.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgc2F_alta.HeaderText = "F_ALTA"
        Me.dgc2F_alta.Name = "dgc2F_alta"
        Me.dgc2F_alta.ReadOnly = True
        '
        'dgc2F_modi
        '
        Me.dgc2F_modi.DataPropertyName = "F_MODI"
        DataGridViewCellStyle8.Format = "d"
        Me.dgc2F_modi.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgc2F_modi.HeaderText = "F_MODI"
        Me.dgc2F_modi.Name = "dgc2F_modi"
        Me.dgc2F_modi.ReadOnly = True
        '
        'dgc2Usuario
        '
        Me.dgc2Usuario.DataPropertyName = "USUARIO"
        Me.dgc2Usuario.HeaderText = "USUARIO"
        Me.dgc2Usuario.Name = "dgc2Usuario"
        Me.dgc2Usuario.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(895, 23)
        Me.Label1.TabIndex = 184
        Me.Label1.Text = "PARTICIONES"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(895, 23)
        Me.Label2.TabIndex = 185
        Me.Label2.Text = "AREAS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoParticionToolStripButton1, Me.ToolStripSeparator5, Me.ModificarParticionToolStripButton2, Me.ToolStripSeparator6, Me.BorrarParticionToolStripButton3})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 223)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(895, 25)
        Me.ToolStrip2.TabIndex = 186
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'NuevoParticionToolStripButton1
        '
        Me.NuevoParticionToolStripButton1.Image = CType(resources.GetObject("NuevoParticionToolStripButton1.Image"), System.Drawing.Image)
        Me.NuevoParticionToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoParticionToolStripButton1.Name = "NuevoParticionToolStripButton1"
        Me.NuevoParticionToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.NuevoParticionToolStripButton1.Text = "&Nuevo"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarParticionToolStripButton2
        '
        Me.ModificarParticionToolStripButton2.Image = My.Resources.Resources.pencil
        Me.ModificarParticionToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarParticionToolStripButton2.Name = "ModificarParticionToolStripButton2"
        Me.ModificarParticionToolStripButton2.Size = New System.Drawing.Size(78, 22)
        Me.ModificarParticionToolStripButton2.Text = "&Modificar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarParticionToolStripButton3
        '
        Me.BorrarParticionToolStripButton3.Image = My.Resources.Resources.Cancelar
        Me.BorrarParticionToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarParticionToolStripButton3.Name = "BorrarParticionToolStripButton3"
        Me.BorrarParticionToolStripButton3.Size = New System.Drawing.Size(59, 22)
        Me.BorrarParticionToolStripButton3.Text = "&Borrar"
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(0, 700)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(105, 30)
        Me.cmdSalir.TabIndex = 187
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'frmSJ_Archivos_areas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(895, 432)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.dg1)
        Me.KeyPreview = True
        Me.Name = "frmSJ_Archivos_areas"
        Me.Text = "Areas y particiones"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NuevoAreaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ModificarAreaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarAreaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents NuevoParticionToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ModificarParticionToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarParticionToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents dgcCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1F_alta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1F_modi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc1Usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo_particion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_particion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2F_alta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2F_modi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgc2Usuario As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
