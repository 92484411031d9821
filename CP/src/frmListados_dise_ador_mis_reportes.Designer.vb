<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_diseñador_mis_reportes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListados_diseñador_mis_reportes))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ImportarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExportarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CargarRegistroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrabarRegistroToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.BorrarRegistroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropiedadesToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.NuevaColumnaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EditarColumnaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.BorrarColumnaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ListaCamposToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SubirCampoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BajarCampoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLongitud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTitulo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTitulo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTitulo3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAlineado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTotaliza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFormula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFormato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpenDlg = New System.Windows.Forms.OpenFileDialog()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripSeparator3, Me.CargarRegistroToolStripMenuItem, Me.GrabarRegistroToolStripButton, Me.BorrarRegistroToolStripMenuItem, Me.ToolStripSeparator1, Me.PropiedadesToolStripButton, Me.NuevaColumnaToolStripButton, Me.EditarColumnaToolStripButton, Me.BorrarColumnaToolStripButton, Me.ListaCamposToolStripButton, Me.SubirCampoToolStripMenuItem, Me.BajarCampoToolStripMenuItem, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1027, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton, Me.ImportarToolStripButton, Me.ExportarToolStripButton})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(60, 25)
        Me.ToolStripMenuItem2.Text = "&Archivo"
        '
        'NuevoToolStripButton
        '
        Me.NuevoToolStripButton.Image = CType(resources.GetObject("NuevoToolStripButton.Image"), System.Drawing.Image)
        Me.NuevoToolStripButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NuevoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton.Name = "NuevoToolStripButton"
        Me.NuevoToolStripButton.Size = New System.Drawing.Size(62, 20)
        Me.NuevoToolStripButton.Text = "&Nuevo"
        Me.NuevoToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImportarToolStripButton
        '
        Me.ImportarToolStripButton.Image = CType(resources.GetObject("ImportarToolStripButton.Image"), System.Drawing.Image)
        Me.ImportarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportarToolStripButton.Name = "ImportarToolStripButton"
        Me.ImportarToolStripButton.Size = New System.Drawing.Size(144, 20)
        Me.ImportarToolStripButton.Text = "&Importar Archivo XML"
        Me.ImportarToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ExportarToolStripButton
        '
        Me.ExportarToolStripButton.Image = CType(resources.GetObject("ExportarToolStripButton.Image"), System.Drawing.Image)
        Me.ExportarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportarToolStripButton.Name = "ExportarToolStripButton"
        Me.ExportarToolStripButton.Size = New System.Drawing.Size(141, 20)
        Me.ExportarToolStripButton.Text = "&Exportar Archivo XML"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'CargarRegistroToolStripMenuItem
        '
        Me.CargarRegistroToolStripMenuItem.Image = CType(resources.GetObject("CargarRegistroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CargarRegistroToolStripMenuItem.Name = "CargarRegistroToolStripMenuItem"
        Me.CargarRegistroToolStripMenuItem.Size = New System.Drawing.Size(70, 25)
        Me.CargarRegistroToolStripMenuItem.Text = "&Cargar"
        '
        'GrabarRegistroToolStripButton
        '
        Me.GrabarRegistroToolStripButton.Image = CType(resources.GetObject("GrabarRegistroToolStripButton.Image"), System.Drawing.Image)
        Me.GrabarRegistroToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrabarRegistroToolStripButton.Name = "GrabarRegistroToolStripButton"
        Me.GrabarRegistroToolStripButton.Size = New System.Drawing.Size(62, 22)
        Me.GrabarRegistroToolStripButton.Text = "&Grabar"
        '
        'BorrarRegistroToolStripMenuItem
        '
        Me.BorrarRegistroToolStripMenuItem.Image = CType(resources.GetObject("BorrarRegistroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BorrarRegistroToolStripMenuItem.Name = "BorrarRegistroToolStripMenuItem"
        Me.BorrarRegistroToolStripMenuItem.Size = New System.Drawing.Size(67, 25)
        Me.BorrarRegistroToolStripMenuItem.Text = "&Borrar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'PropiedadesToolStripButton
        '
        Me.PropiedadesToolStripButton.Image = CType(resources.GetObject("PropiedadesToolStripButton.Image"), System.Drawing.Image)
        Me.PropiedadesToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PropiedadesToolStripButton.Name = "PropiedadesToolStripButton"
        Me.PropiedadesToolStripButton.Size = New System.Drawing.Size(92, 22)
        Me.PropiedadesToolStripButton.Text = "Propiedades"
        '
        'NuevaColumnaToolStripButton
        '
        Me.NuevaColumnaToolStripButton.Image = CType(resources.GetObject("NuevaColumnaToolStripButton.Image"), System.Drawing.Image)
        Me.NuevaColumnaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevaColumnaToolStripButton.Name = "NuevaColumnaToolStripButton"
        Me.NuevaColumnaToolStripButton.Size = New System.Drawing.Size(111, 22)
        Me.NuevaColumnaToolStripButton.Text = "&Nueva columna"
        '
        'EditarColumnaToolStripButton
        '
        Me.EditarColumnaToolStripButton.Image = CType(resources.GetObject("EditarColumnaToolStripButton.Image"), System.Drawing.Image)
        Me.EditarColumnaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditarColumnaToolStripButton.Name = "EditarColumnaToolStripButton"
        Me.EditarColumnaToolStripButton.Size = New System.Drawing.Size(83, 22)
        Me.EditarColumnaToolStripButton.Text = "&Editar colu"
        Me.EditarColumnaToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BorrarColumnaToolStripButton
        '
        Me.BorrarColumnaToolStripButton.Image = CType(resources.GetObject("BorrarColumnaToolStripButton.Image"), System.Drawing.Image)
        Me.BorrarColumnaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarColumnaToolStripButton.Name = "BorrarColumnaToolStripButton"
        Me.BorrarColumnaToolStripButton.Size = New System.Drawing.Size(85, 22)
        Me.BorrarColumnaToolStripButton.Text = "&Borrar colu"
        '
        'ListaCamposToolStripButton
        '
        Me.ListaCamposToolStripButton.Image = CType(resources.GetObject("ListaCamposToolStripButton.Image"), System.Drawing.Image)
        Me.ListaCamposToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ListaCamposToolStripButton.Name = "ListaCamposToolStripButton"
        Me.ListaCamposToolStripButton.Size = New System.Drawing.Size(112, 22)
        Me.ListaCamposToolStripButton.Text = "Lista de campos"
        '
        'SubirCampoToolStripMenuItem
        '
        Me.SubirCampoToolStripMenuItem.Name = "SubirCampoToolStripMenuItem"
        Me.SubirCampoToolStripMenuItem.Size = New System.Drawing.Size(72, 25)
        Me.SubirCampoToolStripMenuItem.Text = "Subir colu"
        '
        'BajarCampoToolStripMenuItem
        '
        Me.BajarCampoToolStripMenuItem.Name = "BajarCampoToolStripMenuItem"
        Me.BajarCampoToolStripMenuItem.Size = New System.Drawing.Size(71, 25)
        Me.BajarCampoToolStripMenuItem.Text = "Bajar colu"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.shell32_2211
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripButton1.Text = "&Salir"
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
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcNombre, Me.dgcLongitud, Me.dgcTitulo1, Me.dgcTitulo2, Me.dgcTitulo3, Me.dgcAlineado, Me.dgcTotaliza, Me.dgcFormula, Me.dgcFormato})
        Me.dg.Location = New System.Drawing.Point(13, 29)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(1002, 621)
        Me.dg.TabIndex = 1
        '
        'dgcNombre
        '
        Me.dgcNombre.HeaderText = "COLUMNA"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        '
        'dgcLongitud
        '
        Me.dgcLongitud.HeaderText = "LONGITUD"
        Me.dgcLongitud.Name = "dgcLongitud"
        Me.dgcLongitud.ReadOnly = True
        '
        'dgcTitulo1
        '
        Me.dgcTitulo1.HeaderText = "TITULO 1"
        Me.dgcTitulo1.Name = "dgcTitulo1"
        Me.dgcTitulo1.ReadOnly = True
        Me.dgcTitulo1.Width = 150
        '
        'dgcTitulo2
        '
        Me.dgcTitulo2.HeaderText = "TITULO 2"
        Me.dgcTitulo2.Name = "dgcTitulo2"
        Me.dgcTitulo2.ReadOnly = True
        Me.dgcTitulo2.Width = 150
        '
        'dgcTitulo3
        '
        Me.dgcTitulo3.HeaderText = "TITULO 3"
        Me.dgcTitulo3.Name = "dgcTitulo3"
        Me.dgcTitulo3.ReadOnly = True
        Me.dgcTitulo3.Width = 150
        '
        'dgcAlineado
        '
        Me.dgcAlineado.HeaderText = "ALINEADO"
        Me.dgcAlineado.Name = "dgcAlineado"
        Me.dgcAlineado.ReadOnly = True
        '
        'dgcTotaliza
        '
        Me.dgcTotaliza.HeaderText = "TOTALIZA"
        Me.dgcTotaliza.Name = "dgcTotaliza"
        Me.dgcTotaliza.ReadOnly = True
        '
        'dgcFormula
        '
        Me.dgcFormula.HeaderText = "FORMULA"
        Me.dgcFormula.Name = "dgcFormula"
        Me.dgcFormula.ReadOnly = True
        Me.dgcFormula.Width = 350
        '
        'dgcFormato
        '
        Me.dgcFormato.HeaderText = "FORMATO"
        Me.dgcFormato.Name = "dgcFormato"
        Me.dgcFormato.ReadOnly = True
        '
        'OpenDlg
        '
        Me.OpenDlg.FileName = "OpenFileDialog1"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'frmListados_diseñador_mis_reportes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1027, 662)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimizeBox = False
        Me.Name = "frmListados_diseñador_mis_reportes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Diseño de Informes"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents OpenDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PropiedadesToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NuevaColumnaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditarColumnaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BorrarColumnaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GrabarRegistroToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListaCamposToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BorrarRegistroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CargarRegistroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLongitud As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTitulo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTitulo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTitulo3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAlineado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTotaliza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFormula As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFormato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SubirCampoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BajarCampoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
