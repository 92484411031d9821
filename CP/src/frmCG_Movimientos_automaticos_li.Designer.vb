<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCG_Movimientos_automaticos_li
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ImportarIVAToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BuscarToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EsteEjercicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BúsquedaPersonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAnio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcF_alta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcF_modi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.RegistrosToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 507)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(952, 22)
        Me.StatusStrip1.TabIndex = 14
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel2.Text = "ESC -> Salir"
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(68, 17)
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS:"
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
        Me.txtTitulo.Size = New System.Drawing.Size(952, 37)
        Me.txtTitulo.TabIndex = 16
        Me.txtTitulo.Text = "ASIENTOS AUTOMATICOS DE COMPRAS Y VENTAS"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportarIVAToolStripButton, Me.ToolStripSeparator1, Me.BorrarToolStripButton, Me.ToolStripSeparator2, Me.BuscarToolStripDropDownButton, Me.ToolStripSeparator3, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 37)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(952, 25)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ImportarIVAToolStripButton
        '
        Me.ImportarIVAToolStripButton.Image = My.Resources.Resources.Media_01
        Me.ImportarIVAToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportarIVAToolStripButton.Name = "ImportarIVAToolStripButton"
        Me.ImportarIVAToolStripButton.Size = New System.Drawing.Size(84, 22)
        Me.ImportarIVAToolStripButton.Text = "&Cálculos ..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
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
        'BuscarToolStripDropDownButton
        '
        Me.BuscarToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EsteEjercicioToolStripMenuItem, Me.BúsquedaPersonalToolStripMenuItem})
        Me.BuscarToolStripDropDownButton.Image = My.Resources.Resources.CP_09
        Me.BuscarToolStripDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BuscarToolStripDropDownButton.Name = "BuscarToolStripDropDownButton"
        Me.BuscarToolStripDropDownButton.Size = New System.Drawing.Size(71, 22)
        Me.BuscarToolStripDropDownButton.Text = "&Buscar"
        '
        'EsteEjercicioToolStripMenuItem
        '
        Me.EsteEjercicioToolStripMenuItem.Name = "EsteEjercicioToolStripMenuItem"
        Me.EsteEjercicioToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.EsteEjercicioToolStripMenuItem.Text = "&Este ejercicio"
        '
        'BúsquedaPersonalToolStripMenuItem
        '
        Me.BúsquedaPersonalToolStripMenuItem.Name = "BúsquedaPersonalToolStripMenuItem"
        Me.BúsquedaPersonalToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.BúsquedaPersonalToolStripMenuItem.Text = "Búsqueda personal"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcTipo, Me.dgcAnio, Me.dgcMes, Me.Column6, Me.Column3, Me.Column1, Me.Column4, Me.Column2, Me.dgcF_alta, Me.dgcF_modi, Me.dgcUsuario, Me.Column5})
        Me.dg.Location = New System.Drawing.Point(0, 62)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.RowTemplate.Height = 30
        Me.dg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dg.Size = New System.Drawing.Size(952, 442)
        Me.dg.TabIndex = 18
        '
        'dgcTipo
        '
        Me.dgcTipo.DataPropertyName = "TIPO"
        Me.dgcTipo.HeaderText = "TIPO"
        Me.dgcTipo.Name = "dgcTipo"
        Me.dgcTipo.ReadOnly = True
        Me.dgcTipo.Visible = False
        '
        'dgcAnio
        '
        Me.dgcAnio.DataPropertyName = "ANIO"
        Me.dgcAnio.HeaderText = "ANIO"
        Me.dgcAnio.Name = "dgcAnio"
        Me.dgcAnio.ReadOnly = True
        Me.dgcAnio.Visible = False
        '
        'dgcMes
        '
        Me.dgcMes.DataPropertyName = "MES"
        Me.dgcMes.HeaderText = "MES"
        Me.dgcMes.Name = "dgcMes"
        Me.dgcMes.ReadOnly = True
        Me.dgcMes.Visible = False
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "EJERCICIO"
        Me.Column6.HeaderText = "EJERCICIO"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 80
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "PERIODO"
        DataGridViewCellStyle3.Format = "d"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column3.HeaderText = "PERIODO"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "DESCRIPCION_TIPO"
        Me.Column1.HeaderText = "TIPO"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 150
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "NUMERO_ASIENTO"
        Me.Column4.HeaderText = "Nº ASIENTO"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "DESCRIPCION_ASIENTO"
        Me.Column2.HeaderText = "DESCRIPCION"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 350
        '
        'dgcF_alta
        '
        Me.dgcF_alta.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle4.Format = "d"
        Me.dgcF_alta.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcF_alta.HeaderText = "F_ALTA"
        Me.dgcF_alta.Name = "dgcF_alta"
        Me.dgcF_alta.ReadOnly = True
        '
        'dgcF_modi
        '
        Me.dgcF_modi.DataPropertyName = "F_MODI"
        DataGridViewCellStyle5.Format = "d"
        Me.dgcF_modi.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcF_modi.HeaderText = "F_MODI"
        Me.dgcF_modi.Name = "dgcF_modi"
        Me.dgcF_modi.ReadOnly = True
        '
        'dgcUsuario
        '
        Me.dgcUsuario.DataPropertyName = "USUARIO"
        Me.dgcUsuario.HeaderText = "USUARIO"
        Me.dgcUsuario.Name = "dgcUsuario"
        Me.dgcUsuario.ReadOnly = True
        Me.dgcUsuario.Width = 200
        '
        'Column5
        '
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 1000
        '
        'frmCG_Movimientos_automaticos_li
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(952, 529)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.KeyPreview = True
        Me.Name = "frmCG_Movimientos_automaticos_li"
        Me.Text = "Asientos automáticos de compras y ventas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ImportarIVAToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BorrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BuscarToolStripDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EsteEjercicioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BúsquedaPersonalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgcTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAnio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcF_alta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcF_modi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
