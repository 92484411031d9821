<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Personal_legajos_prestamos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Personal_legajos_prestamos))
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcNumero_prestamo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcFecha_alta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLegajo_pagador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre_pagador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActivarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DesactivarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcNumero_prestamo, Me.dgcActivo, Me.dgcFecha_alta, Me.dgcLegajo_pagador, Me.dgcNombre_pagador, Me.dgcComentarios})
        Me.dg.Location = New System.Drawing.Point(0, 28)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(884, 409)
        Me.dg.TabIndex = 4
        '
        'dgcNumero_prestamo
        '
        Me.dgcNumero_prestamo.DataPropertyName = "NUMERO_PRESTAMO"
        Me.dgcNumero_prestamo.HeaderText = "Nº PRESTAMO"
        Me.dgcNumero_prestamo.Name = "dgcNumero_prestamo"
        Me.dgcNumero_prestamo.ReadOnly = True
        Me.dgcNumero_prestamo.Width = 110
        '
        'dgcActivo
        '
        Me.dgcActivo.DataPropertyName = "ACTIVO"
        Me.dgcActivo.HeaderText = "ACTIVO"
        Me.dgcActivo.Name = "dgcActivo"
        Me.dgcActivo.ReadOnly = True
        Me.dgcActivo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcActivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgcFecha_alta
        '
        Me.dgcFecha_alta.DataPropertyName = "FECHA_ALTA"
        Me.dgcFecha_alta.HeaderText = "F. ALTA"
        Me.dgcFecha_alta.Name = "dgcFecha_alta"
        Me.dgcFecha_alta.ReadOnly = True
        '
        'dgcLegajo_pagador
        '
        Me.dgcLegajo_pagador.DataPropertyName = "LEGAJO_PAGADOR"
        Me.dgcLegajo_pagador.HeaderText = "LEGAJO (PAGADOR)"
        Me.dgcLegajo_pagador.Name = "dgcLegajo_pagador"
        Me.dgcLegajo_pagador.ReadOnly = True
        Me.dgcLegajo_pagador.Width = 140
        '
        'dgcNombre_pagador
        '
        Me.dgcNombre_pagador.DataPropertyName = "NOMBRE_PAGADOR"
        Me.dgcNombre_pagador.HeaderText = "NOMBRE (PAGADOR)"
        Me.dgcNombre_pagador.Name = "dgcNombre_pagador"
        Me.dgcNombre_pagador.ReadOnly = True
        Me.dgcNombre_pagador.Width = 200
        '
        'dgcComentarios
        '
        Me.dgcComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcComentarios.HeaderText = "COMENTARIOS"
        Me.dgcComentarios.Name = "dgcComentarios"
        Me.dgcComentarios.ReadOnly = True
        Me.dgcComentarios.Width = 300
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton, Me.ToolStripSeparator1, Me.ModificarToolStripButton, Me.ToolStripSeparator4, Me.BorrarToolStripButton, Me.ToolStripSeparator2, Me.ActivarToolStripButton1, Me.ToolStripSeparator5, Me.DesactivarToolStripButton1, Me.ToolStripSeparator3, Me.SalirToolStripButton})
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
        'ActivarToolStripButton1
        '
        Me.ActivarToolStripButton1.Image = My.Resources.Resources.check
        Me.ActivarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ActivarToolStripButton1.Name = "ActivarToolStripButton1"
        Me.ActivarToolStripButton1.Size = New System.Drawing.Size(64, 22)
        Me.ActivarToolStripButton1.Text = "&Activar"
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SalirToolStripButton.Image = CType(resources.GetObject("SalirToolStripButton.Image"), System.Drawing.Image)
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(33, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 440)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(884, 22)
        Me.StatusStrip1.TabIndex = 19
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'DesactivarToolStripButton1
        '
        Me.DesactivarToolStripButton1.Image = My.Resources.Resources.Alerta
        Me.DesactivarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DesactivarToolStripButton1.Name = "DesactivarToolStripButton1"
        Me.DesactivarToolStripButton1.Size = New System.Drawing.Size(81, 22)
        Me.DesactivarToolStripButton1.Text = "&Desactivar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'frmSJ_Personal_legajos_prestamos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 462)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.dg)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSJ_Personal_legajos_prestamos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Prestamos Banco Macro"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dg As DataGridView
    Friend WithEvents dgcNumero_prestamo As DataGridViewTextBoxColumn
    Friend WithEvents dgcActivo As DataGridViewCheckBoxColumn
    Friend WithEvents dgcFecha_alta As DataGridViewTextBoxColumn
    Friend WithEvents dgcLegajo_pagador As DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre_pagador As DataGridViewTextBoxColumn
    Friend WithEvents dgcComentarios As DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents NuevoToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ModificarToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents BorrarToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents SalirToolStripButton As ToolStripButton
    Friend WithEvents ActivarToolStripButton1 As ToolStripButton
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents DesactivarToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
End Class
