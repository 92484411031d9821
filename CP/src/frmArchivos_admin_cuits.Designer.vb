<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArchivos_admin_cuits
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArchivos_admin_cuits))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.UsuarioToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.SQLServerMelriliaToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NuevoToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ModificarToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.BorrarToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.DesactivarToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ActivarToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ActualizarToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.CargarLogotipoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.SalirToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.cmdSalir = New System.Windows.Forms.Button
        Me.txtTitulo = New System.Windows.Forms.Label
        Me.dg = New System.Windows.Forms.DataGridView
        Me.dgcRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcCuit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcActividad = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcRelleno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.UsuarioToolStripStatusLabel, Me.SQLServerMelriliaToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 0
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'UsuarioToolStripStatusLabel
        '
        Me.UsuarioToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.UsuarioToolStripStatusLabel.Name = "UsuarioToolStripStatusLabel"
        Me.UsuarioToolStripStatusLabel.Size = New System.Drawing.Size(51, 19)
        Me.UsuarioToolStripStatusLabel.Text = "Usuario"
        '
        'SQLServerMelriliaToolStripStatusLabel2
        '
        Me.SQLServerMelriliaToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.SQLServerMelriliaToolStripStatusLabel2.Name = "SQLServerMelriliaToolStripStatusLabel2"
        Me.SQLServerMelriliaToolStripStatusLabel2.Size = New System.Drawing.Size(125, 19)
        Me.SQLServerMelriliaToolStripStatusLabel2.Text = "                                      "
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton1, Me.ToolStripSeparator3, Me.ModificarToolStripButton2, Me.ToolStripSeparator4, Me.BorrarToolStripButton3, Me.ToolStripSeparator1, Me.DesactivarToolStripButton4, Me.ToolStripSeparator6, Me.ActivarToolStripButton5, Me.ToolStripSeparator2, Me.ActualizarToolStripButton1, Me.ToolStripSeparator5, Me.SalirToolStripButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 37)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 63
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NuevoToolStripButton1
        '
        Me.NuevoToolStripButton1.Image = My.Resources.Resources.document_new
        Me.NuevoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton1.Name = "NuevoToolStripButton1"
        Me.NuevoToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.NuevoToolStripButton1.Text = "&Nuevo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarToolStripButton2
        '
        Me.ModificarToolStripButton2.Image = My.Resources.Resources.pencil
        Me.ModificarToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarToolStripButton2.Name = "ModificarToolStripButton2"
        Me.ModificarToolStripButton2.Size = New System.Drawing.Size(78, 22)
        Me.ModificarToolStripButton2.Text = "&Modificar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarToolStripButton3
        '
        Me.BorrarToolStripButton3.Image = My.Resources.Resources.delete
        Me.BorrarToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton3.Name = "BorrarToolStripButton3"
        Me.BorrarToolStripButton3.Size = New System.Drawing.Size(59, 22)
        Me.BorrarToolStripButton3.Text = "&Borrar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'DesactivarToolStripButton4
        '
        Me.DesactivarToolStripButton4.Image = My.Resources.Resources.shell32_200
        Me.DesactivarToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DesactivarToolStripButton4.Name = "DesactivarToolStripButton4"
        Me.DesactivarToolStripButton4.Size = New System.Drawing.Size(81, 22)
        Me.DesactivarToolStripButton4.Text = "&Desactivar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ActivarToolStripButton5
        '
        Me.ActivarToolStripButton5.Image = My.Resources.Resources.check2
        Me.ActivarToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ActivarToolStripButton5.Name = "ActivarToolStripButton5"
        Me.ActivarToolStripButton5.Size = New System.Drawing.Size(64, 22)
        Me.ActivarToolStripButton5.Text = "&Activar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ActualizarToolStripButton1
        '
        Me.ActualizarToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CargarLogotipoToolStripMenuItem})
        Me.ActualizarToolStripButton1.Image = My.Resources.Resources.pen_blue
        Me.ActualizarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ActualizarToolStripButton1.Name = "ActualizarToolStripButton1"
        Me.ActualizarToolStripButton1.Size = New System.Drawing.Size(88, 22)
        Me.ActualizarToolStripButton1.Text = "&Actualizar"
        '
        'CargarLogotipoToolStripMenuItem
        '
        Me.CargarLogotipoToolStripMenuItem.Name = "CargarLogotipoToolStripMenuItem"
        Me.CargarLogotipoToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.CargarLogotipoToolStripMenuItem.Text = "Cargar logotipo"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton3
        '
        Me.SalirToolStripButton3.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton3.Name = "SalirToolStripButton3"
        Me.SalirToolStripButton3.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton3.Text = "&Salir"
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(0, 795)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(98, 28)
        Me.cmdSalir.TabIndex = 65
        Me.cmdSalir.TabStop = False
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'txtTitulo
        '
        Me.txtTitulo.BackColor = System.Drawing.Color.SteelBlue
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.ForeColor = System.Drawing.Color.White
        Me.txtTitulo.Location = New System.Drawing.Point(0, 0)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(984, 37)
        Me.txtTitulo.TabIndex = 66
        Me.txtTitulo.Text = "CUITS"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRegistro, Me.dgcCuit, Me.dgcNombre, Me.dgcActividad, Me.dgcRelleno})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle2
        Me.dg.Location = New System.Drawing.Point(0, 65)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(984, 470)
        Me.dg.TabIndex = 0
        '
        'dgcRegistro
        '
        Me.dgcRegistro.DataPropertyName = "REGISTRO"
        Me.dgcRegistro.HeaderText = "ID EMPRESA"
        Me.dgcRegistro.Name = "dgcRegistro"
        Me.dgcRegistro.ReadOnly = True
        Me.dgcRegistro.Visible = False
        '
        'dgcCuit
        '
        Me.dgcCuit.DataPropertyName = "CUIT"
        Me.dgcCuit.HeaderText = "CUIT"
        Me.dgcCuit.Name = "dgcCuit"
        Me.dgcCuit.ReadOnly = True
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE O RAZON SOCIAL"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 350
        '
        'dgcActividad
        '
        Me.dgcActividad.DataPropertyName = "ACTIVIDAD"
        Me.dgcActividad.HeaderText = "ACTIVIDAD"
        Me.dgcActividad.Name = "dgcActividad"
        Me.dgcActividad.ReadOnly = True
        Me.dgcActividad.Width = 350
        '
        'dgcRelleno
        '
        Me.dgcRelleno.HeaderText = ""
        Me.dgcRelleno.Name = "dgcRelleno"
        Me.dgcRelleno.ReadOnly = True
        Me.dgcRelleno.Width = 10000
        '
        'frmArchivos_admin_cuits1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmArchivos_admin_cuits1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CUITs"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SalirToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents UsuarioToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SQLServerMelriliaToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NuevoToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ModificarToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DesactivarToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ActivarToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgcRegistro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCuit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcActividad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRelleno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ActualizarToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CargarLogotipoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
