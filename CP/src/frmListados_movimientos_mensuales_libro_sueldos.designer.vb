<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_movimientos_mensuales_libro_sueldos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListados_movimientos_mensuales_libro_sueldos))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.PantallaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImpresoraToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeleccionarTodoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeseleccionarTodoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.tc = New System.Windows.Forms.TabControl()
        Me.TabPageNombre = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPageArea = New System.Windows.Forms.TabPage()
        Me.lvAreas = New System.Windows.Forms.ListView()
        Me.lvcAreas = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAreas_codigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAreas_descripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPageCategoria = New System.Windows.Forms.TabPage()
        Me.lvCategorias = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPageSituacion = New System.Windows.Forms.TabPage()
        Me.lvSituacion = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPageLiquidacion = New System.Windows.Forms.TabPage()
        Me.lvLiquidacion = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.TabPageNombre.SuspendLayout()
        Me.TabPageArea.SuspendLayout()
        Me.TabPageCategoria.SuspendLayout()
        Me.TabPageSituacion.SuspendLayout()
        Me.TabPageLiquidacion.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(12, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "PERIODO"
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(97, 39)
        Me.txtPeriodo.Mask = "00/0000"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(62, 20)
        Me.txtPeriodo.TabIndex = 0
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(800, 500)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(114, 27)
        Me.cmdSalir.TabIndex = 13
        Me.cmdSalir.Text = "&Salir                "
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 440)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 70
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(10, 495)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 113
        Me.Button1.Text = "&Salir"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PantallaToolStripButton, Me.ToolStripSeparator10, Me.ImpresoraToolStripButton, Me.ToolStripSeparator1, Me.SeleccionarTodoToolStripButton, Me.ToolStripSeparator3, Me.DeseleccionarTodoToolStripButton, Me.ToolStripSeparator2, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip1.TabIndex = 114
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'PantallaToolStripButton
        '
        Me.PantallaToolStripButton.Image = CType(resources.GetObject("PantallaToolStripButton.Image"), System.Drawing.Image)
        Me.PantallaToolStripButton.ImageTransparentColor = System.Drawing.Color.Linen
        Me.PantallaToolStripButton.Name = "PantallaToolStripButton"
        Me.PantallaToolStripButton.Size = New System.Drawing.Size(69, 22)
        Me.PantallaToolStripButton.Text = "&Pantalla"
        Me.PantallaToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ImpresoraToolStripButton
        '
        Me.ImpresoraToolStripButton.Image = CType(resources.GetObject("ImpresoraToolStripButton.Image"), System.Drawing.Image)
        Me.ImpresoraToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImpresoraToolStripButton.Name = "ImpresoraToolStripButton"
        Me.ImpresoraToolStripButton.Size = New System.Drawing.Size(80, 22)
        Me.ImpresoraToolStripButton.Text = "&Impresora"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'SeleccionarTodoToolStripButton
        '
        Me.SeleccionarTodoToolStripButton.Image = My.Resources.Resources.check
        Me.SeleccionarTodoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SeleccionarTodoToolStripButton.Name = "SeleccionarTodoToolStripButton"
        Me.SeleccionarTodoToolStripButton.Size = New System.Drawing.Size(115, 22)
        Me.SeleccionarTodoToolStripButton.Text = "Seleccionar todo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'DeseleccionarTodoToolStripButton
        '
        Me.DeseleccionarTodoToolStripButton.Image = My.Resources.Resources.selection
        Me.DeseleccionarTodoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeseleccionarTodoToolStripButton.Name = "DeseleccionarTodoToolStripButton"
        Me.DeseleccionarTodoToolStripButton.Size = New System.Drawing.Size(128, 22)
        Me.DeseleccionarTodoToolStripButton.Text = "Deseleccionar todo"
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
        'tc
        '
        Me.tc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tc.Controls.Add(Me.TabPageNombre)
        Me.tc.Controls.Add(Me.TabPageArea)
        Me.tc.Controls.Add(Me.TabPageCategoria)
        Me.tc.Controls.Add(Me.TabPageSituacion)
        Me.tc.Controls.Add(Me.TabPageLiquidacion)
        Me.tc.Location = New System.Drawing.Point(10, 75)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(762, 362)
        Me.tc.TabIndex = 115
        '
        'TabPageNombre
        '
        Me.TabPageNombre.Controls.Add(Me.Label2)
        Me.TabPageNombre.Location = New System.Drawing.Point(4, 22)
        Me.TabPageNombre.Name = "TabPageNombre"
        Me.TabPageNombre.Size = New System.Drawing.Size(754, 336)
        Me.TabPageNombre.TabIndex = 4
        Me.TabPageNombre.Text = "Sin agrupar"
        Me.TabPageNombre.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(16, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Lista el padrón incluído en la liquidación sin agruparlos"
        '
        'TabPageArea
        '
        Me.TabPageArea.Controls.Add(Me.lvAreas)
        Me.TabPageArea.Location = New System.Drawing.Point(4, 22)
        Me.TabPageArea.Name = "TabPageArea"
        Me.TabPageArea.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageArea.Size = New System.Drawing.Size(754, 336)
        Me.TabPageArea.TabIndex = 1
        Me.TabPageArea.Text = "Agrupado por área"
        Me.TabPageArea.UseVisualStyleBackColor = True
        '
        'lvAreas
        '
        Me.lvAreas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvAreas.CheckBoxes = True
        Me.lvAreas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcAreas, Me.lvcAreas_codigo, Me.lvcAreas_descripcion})
        Me.lvAreas.FullRowSelect = True
        Me.lvAreas.GridLines = True
        Me.lvAreas.HideSelection = False
        Me.lvAreas.Location = New System.Drawing.Point(9, 6)
        Me.lvAreas.Name = "lvAreas"
        Me.lvAreas.Size = New System.Drawing.Size(736, 324)
        Me.lvAreas.TabIndex = 89
        Me.lvAreas.UseCompatibleStateImageBehavior = False
        Me.lvAreas.View = System.Windows.Forms.View.Details
        '
        'lvcAreas
        '
        Me.lvcAreas.Text = ""
        Me.lvcAreas.Width = 30
        '
        'lvcAreas_codigo
        '
        Me.lvcAreas_codigo.Text = "CODIGO"
        Me.lvcAreas_codigo.Width = 100
        '
        'lvcAreas_descripcion
        '
        Me.lvcAreas_descripcion.Text = "DESCRIPCION"
        Me.lvcAreas_descripcion.Width = 300
        '
        'TabPageCategoria
        '
        Me.TabPageCategoria.Controls.Add(Me.lvCategorias)
        Me.TabPageCategoria.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCategoria.Name = "TabPageCategoria"
        Me.TabPageCategoria.Size = New System.Drawing.Size(754, 336)
        Me.TabPageCategoria.TabIndex = 2
        Me.TabPageCategoria.Text = "Agrupado por categoría"
        Me.TabPageCategoria.UseVisualStyleBackColor = True
        '
        'lvCategorias
        '
        Me.lvCategorias.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvCategorias.CheckBoxes = True
        Me.lvCategorias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvCategorias.FullRowSelect = True
        Me.lvCategorias.GridLines = True
        Me.lvCategorias.HideSelection = False
        Me.lvCategorias.Location = New System.Drawing.Point(9, 6)
        Me.lvCategorias.Name = "lvCategorias"
        Me.lvCategorias.Size = New System.Drawing.Size(736, 324)
        Me.lvCategorias.TabIndex = 90
        Me.lvCategorias.UseCompatibleStateImageBehavior = False
        Me.lvCategorias.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 30
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "CODIGO"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "DESCRIPCION"
        Me.ColumnHeader3.Width = 300
        '
        'TabPageSituacion
        '
        Me.TabPageSituacion.Controls.Add(Me.lvSituacion)
        Me.TabPageSituacion.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSituacion.Name = "TabPageSituacion"
        Me.TabPageSituacion.Size = New System.Drawing.Size(754, 336)
        Me.TabPageSituacion.TabIndex = 3
        Me.TabPageSituacion.Text = "Agrupado por situación de revista"
        Me.TabPageSituacion.UseVisualStyleBackColor = True
        '
        'lvSituacion
        '
        Me.lvSituacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvSituacion.CheckBoxes = True
        Me.lvSituacion.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvSituacion.FullRowSelect = True
        Me.lvSituacion.GridLines = True
        Me.lvSituacion.HideSelection = False
        Me.lvSituacion.Location = New System.Drawing.Point(9, 6)
        Me.lvSituacion.Name = "lvSituacion"
        Me.lvSituacion.Size = New System.Drawing.Size(736, 324)
        Me.lvSituacion.TabIndex = 90
        Me.lvSituacion.UseCompatibleStateImageBehavior = False
        Me.lvSituacion.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = ""
        Me.ColumnHeader4.Width = 30
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "CODIGO"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "DESCRIPCION"
        Me.ColumnHeader6.Width = 300
        '
        'TabPageLiquidacion
        '
        Me.TabPageLiquidacion.Controls.Add(Me.lvLiquidacion)
        Me.TabPageLiquidacion.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLiquidacion.Name = "TabPageLiquidacion"
        Me.TabPageLiquidacion.Size = New System.Drawing.Size(754, 336)
        Me.TabPageLiquidacion.TabIndex = 5
        Me.TabPageLiquidacion.Text = "Agrupado por liquidación"
        Me.TabPageLiquidacion.UseVisualStyleBackColor = True
        '
        'lvLiquidacion
        '
        Me.lvLiquidacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvLiquidacion.CheckBoxes = True
        Me.lvLiquidacion.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvLiquidacion.FullRowSelect = True
        Me.lvLiquidacion.GridLines = True
        Me.lvLiquidacion.HideSelection = False
        Me.lvLiquidacion.Location = New System.Drawing.Point(9, 6)
        Me.lvLiquidacion.Name = "lvLiquidacion"
        Me.lvLiquidacion.Size = New System.Drawing.Size(736, 324)
        Me.lvLiquidacion.TabIndex = 90
        Me.lvLiquidacion.UseCompatibleStateImageBehavior = False
        Me.lvLiquidacion.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = ""
        Me.ColumnHeader7.Width = 30
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Nº LIQUIDACION"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "DESCRIPCION"
        Me.ColumnHeader9.Width = 300
        '
        'frmListados_movimientos_mensuales_libro_sueldos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(784, 462)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Name = "frmListados_movimientos_mensuales_libro_sueldos"
        Me.Text = "Libro de sueldos por mes"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tc.ResumeLayout(False)
        Me.TabPageNombre.ResumeLayout(False)
        Me.TabPageNombre.PerformLayout()
        Me.TabPageArea.ResumeLayout(False)
        Me.TabPageCategoria.ResumeLayout(False)
        Me.TabPageSituacion.ResumeLayout(False)
        Me.TabPageLiquidacion.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PantallaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImpresoraToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeleccionarTodoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents TabPageArea As System.Windows.Forms.TabPage
    Friend WithEvents lvAreas As System.Windows.Forms.ListView
    Friend WithEvents lvcAreas As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcAreas_codigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcAreas_descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageCategoria As System.Windows.Forms.TabPage
    Friend WithEvents lvCategorias As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageSituacion As System.Windows.Forms.TabPage
    Friend WithEvents lvSituacion As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageNombre As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPageLiquidacion As System.Windows.Forms.TabPage
    Friend WithEvents lvLiquidacion As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents DeseleccionarTodoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class
