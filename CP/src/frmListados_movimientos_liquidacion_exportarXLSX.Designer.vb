<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_movimientos_liquidacion_exportarXLSX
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListados_movimientos_liquidacion_exportarXLSX))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ProgressBarToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.OrdenadoPorToolStripComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.AgrupadoPorToolStripComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExportarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivoSalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CargarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrabarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarRegistroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropiedadesToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EditarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarCamposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarTipoConceptoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarTotalTipoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarCampoCalculadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PersonalizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarColumnaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SubirCampoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BajarCampoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.lv = New System.Windows.Forms.ListView()
        Me.lvc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCampo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcLeyenda = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTipo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTotaliza = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcMonto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTotalizaMonto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcImporte = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTotalizaImporte = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcPorcentaje = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTotalizaPorcentaje = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcPrecio = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTotalizaPrecio = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCantidad = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTotalizaCantidad = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcComentarios = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MenuOpcionesRenglonContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SubirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BajarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDlg = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.MenuOpcionesRenglonContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgressBarToolStripProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1035, 22)
        Me.StatusStrip1.TabIndex = 76
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ProgressBarToolStripProgressBar
        '
        Me.ProgressBarToolStripProgressBar.Name = "ProgressBarToolStripProgressBar"
        Me.ProgressBarToolStripProgressBar.Size = New System.Drawing.Size(200, 16)
        Me.ProgressBarToolStripProgressBar.Visible = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.OrdenadoPorToolStripComboBox, Me.ToolStripLabel2, Me.AgrupadoPorToolStripComboBox})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 515)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1035, 25)
        Me.ToolStrip2.TabIndex = 81
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripLabel1.Text = "Ordenado por"
        '
        'OrdenadoPorToolStripComboBox
        '
        Me.OrdenadoPorToolStripComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OrdenadoPorToolStripComboBox.Name = "OrdenadoPorToolStripComboBox"
        Me.OrdenadoPorToolStripComboBox.Size = New System.Drawing.Size(240, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripLabel2.Text = "Agrupado por"
        '
        'AgrupadoPorToolStripComboBox
        '
        Me.AgrupadoPorToolStripComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AgrupadoPorToolStripComboBox.Name = "AgrupadoPorToolStripComboBox"
        Me.AgrupadoPorToolStripComboBox.Size = New System.Drawing.Size(240, 25)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowMerge = False
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.NuevoToolStripButton, Me.CargarToolStripMenuItem, Me.GrabarToolStripMenuItem, Me.BorrarRegistroToolStripMenuItem, Me.PropiedadesToolStripButton, Me.EditarToolStripMenuItem, Me.BorrarColumnaToolStripButton, Me.SubirCampoToolStripMenuItem, Me.BajarCampoToolStripMenuItem, Me.ExportarToolStripMenuItem, Me.SalirToolStripMenuItem1, Me.ToolStripMenuItem3})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1035, 27)
        Me.MenuStrip1.TabIndex = 82
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportarToolStripButton, Me.ExportarToolStripButton, Me.ToolStripSeparator2, Me.ArchivoSalirToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(60, 23)
        Me.ToolStripMenuItem2.Text = "&Archivo"
        '
        'ImportarToolStripButton
        '
        Me.ImportarToolStripButton.Image = CType(resources.GetObject("ImportarToolStripButton.Image"), System.Drawing.Image)
        Me.ImportarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportarToolStripButton.Name = "ImportarToolStripButton"
        Me.ImportarToolStripButton.Size = New System.Drawing.Size(73, 20)
        Me.ImportarToolStripButton.Text = "&Importar"
        Me.ImportarToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ExportarToolStripButton
        '
        Me.ExportarToolStripButton.Image = CType(resources.GetObject("ExportarToolStripButton.Image"), System.Drawing.Image)
        Me.ExportarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportarToolStripButton.Name = "ExportarToolStripButton"
        Me.ExportarToolStripButton.Size = New System.Drawing.Size(70, 20)
        Me.ExportarToolStripButton.Text = "&Exportar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(130, 6)
        '
        'ArchivoSalirToolStripMenuItem
        '
        Me.ArchivoSalirToolStripMenuItem.Name = "ArchivoSalirToolStripMenuItem"
        Me.ArchivoSalirToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.ArchivoSalirToolStripMenuItem.Text = "&Salir"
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
        'CargarToolStripMenuItem
        '
        Me.CargarToolStripMenuItem.Image = My.Resources.Resources.CP_09
        Me.CargarToolStripMenuItem.Name = "CargarToolStripMenuItem"
        Me.CargarToolStripMenuItem.Size = New System.Drawing.Size(70, 23)
        Me.CargarToolStripMenuItem.Text = "&Cargar"
        '
        'GrabarToolStripMenuItem
        '
        Me.GrabarToolStripMenuItem.Image = My.Resources.Resources.disk_blue
        Me.GrabarToolStripMenuItem.Name = "GrabarToolStripMenuItem"
        Me.GrabarToolStripMenuItem.Size = New System.Drawing.Size(70, 23)
        Me.GrabarToolStripMenuItem.Text = "&Grabar"
        '
        'BorrarRegistroToolStripMenuItem
        '
        Me.BorrarRegistroToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.BorrarRegistroToolStripMenuItem.Name = "BorrarRegistroToolStripMenuItem"
        Me.BorrarRegistroToolStripMenuItem.Size = New System.Drawing.Size(67, 23)
        Me.BorrarRegistroToolStripMenuItem.Text = "&Borrar"
        '
        'PropiedadesToolStripButton
        '
        Me.PropiedadesToolStripButton.Image = CType(resources.GetObject("PropiedadesToolStripButton.Image"), System.Drawing.Image)
        Me.PropiedadesToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PropiedadesToolStripButton.Name = "PropiedadesToolStripButton"
        Me.PropiedadesToolStripButton.Size = New System.Drawing.Size(92, 20)
        Me.PropiedadesToolStripButton.Text = "Propiedades"
        '
        'EditarToolStripMenuItem
        '
        Me.EditarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarCamposToolStripMenuItem, Me.AgregarTipoConceptoToolStripMenuItem, Me.AgregarTotalTipoToolStripMenuItem, Me.AgregarCampoCalculadoToolStripMenuItem, Me.ToolStripSeparator1, Me.PersonalizarToolStripMenuItem})
        Me.EditarToolStripMenuItem.Image = CType(resources.GetObject("EditarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EditarToolStripMenuItem.Name = "EditarToolStripMenuItem"
        Me.EditarToolStripMenuItem.Size = New System.Drawing.Size(89, 23)
        Me.EditarToolStripMenuItem.Text = "&Columnas"
        '
        'AgregarCamposToolStripMenuItem
        '
        Me.AgregarCamposToolStripMenuItem.Name = "AgregarCamposToolStripMenuItem"
        Me.AgregarCamposToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AgregarCamposToolStripMenuItem.Text = "&Agregar por campo"
        '
        'AgregarTipoConceptoToolStripMenuItem
        '
        Me.AgregarTipoConceptoToolStripMenuItem.Name = "AgregarTipoConceptoToolStripMenuItem"
        Me.AgregarTipoConceptoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AgregarTipoConceptoToolStripMenuItem.Text = "Agregar por tipo de concepto"
        '
        'AgregarTotalTipoToolStripMenuItem
        '
        Me.AgregarTotalTipoToolStripMenuItem.Name = "AgregarTotalTipoToolStripMenuItem"
        Me.AgregarTotalTipoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AgregarTotalTipoToolStripMenuItem.Text = "&Agregar campo total Tipo"
        '
        'AgregarCampoCalculadoToolStripMenuItem
        '
        Me.AgregarCampoCalculadoToolStripMenuItem.Name = "AgregarCampoCalculadoToolStripMenuItem"
        Me.AgregarCampoCalculadoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AgregarCampoCalculadoToolStripMenuItem.Text = "Agregar campo calculado"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(227, 6)
        '
        'PersonalizarToolStripMenuItem
        '
        Me.PersonalizarToolStripMenuItem.Name = "PersonalizarToolStripMenuItem"
        Me.PersonalizarToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PersonalizarToolStripMenuItem.Text = "Personalizar"
        '
        'BorrarColumnaToolStripButton
        '
        Me.BorrarColumnaToolStripButton.Image = CType(resources.GetObject("BorrarColumnaToolStripButton.Image"), System.Drawing.Image)
        Me.BorrarColumnaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarColumnaToolStripButton.Name = "BorrarColumnaToolStripButton"
        Me.BorrarColumnaToolStripButton.Size = New System.Drawing.Size(109, 20)
        Me.BorrarColumnaToolStripButton.Text = "&Borrar columna"
        '
        'SubirCampoToolStripMenuItem
        '
        Me.SubirCampoToolStripMenuItem.Image = My.Resources.Resources.arrow_up_blue
        Me.SubirCampoToolStripMenuItem.Name = "SubirCampoToolStripMenuItem"
        Me.SubirCampoToolStripMenuItem.Size = New System.Drawing.Size(112, 23)
        Me.SubirCampoToolStripMenuItem.Text = "Subir columna"
        '
        'BajarCampoToolStripMenuItem
        '
        Me.BajarCampoToolStripMenuItem.Image = My.Resources.Resources.arrow_down_blue
        Me.BajarCampoToolStripMenuItem.Name = "BajarCampoToolStripMenuItem"
        Me.BajarCampoToolStripMenuItem.Size = New System.Drawing.Size(111, 23)
        Me.BajarCampoToolStripMenuItem.Text = "Bajar columna"
        '
        'ExportarToolStripMenuItem
        '
        Me.ExportarToolStripMenuItem.Image = My.Resources.Resources.Excel
        Me.ExportarToolStripMenuItem.Name = "ExportarToolStripMenuItem"
        Me.ExportarToolStripMenuItem.Size = New System.Drawing.Size(78, 23)
        Me.ExportarToolStripMenuItem.Text = "&Exportar"
        '
        'SalirToolStripMenuItem1
        '
        Me.SalirToolStripMenuItem1.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripMenuItem1.Name = "SalirToolStripMenuItem1"
        Me.SalirToolStripMenuItem1.Size = New System.Drawing.Size(57, 23)
        Me.SalirToolStripMenuItem1.Text = "&Salir"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(12, 23)
        '
        'SaveDlg
        '
        '
        'lv
        '
        Me.lv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvc, Me.lvcCampo, Me.lvcLeyenda, Me.lvcTipo, Me.lvcTotaliza, Me.lvcMonto, Me.lvcTotalizaMonto, Me.lvcImporte, Me.lvcTotalizaImporte, Me.lvcPorcentaje, Me.lvcTotalizaPorcentaje, Me.lvcPrecio, Me.lvcTotalizaPrecio, Me.lvcCantidad, Me.lvcTotalizaCantidad, Me.lvcComentarios})
        Me.lv.ContextMenuStrip = Me.MenuOpcionesRenglonContextMenuStrip
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(12, 30)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(1011, 484)
        Me.lv.TabIndex = 84
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'lvc
        '
        Me.lvc.Text = ""
        Me.lvc.Width = 0
        '
        'lvcCampo
        '
        Me.lvcCampo.Text = "CAMPO"
        Me.lvcCampo.Width = 150
        '
        'lvcLeyenda
        '
        Me.lvcLeyenda.Text = "LEYENDA"
        Me.lvcLeyenda.Width = 250
        '
        'lvcTipo
        '
        Me.lvcTipo.Width = 0
        '
        'lvcTotaliza
        '
        Me.lvcTotaliza.Text = "TOTALIZA"
        Me.lvcTotaliza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvcTotaliza.Width = 80
        '
        'lvcMonto
        '
        Me.lvcMonto.Width = 0
        '
        'lvcTotalizaMonto
        '
        Me.lvcTotalizaMonto.DisplayIndex = 10
        Me.lvcTotalizaMonto.Width = 0
        '
        'lvcImporte
        '
        Me.lvcImporte.DisplayIndex = 6
        Me.lvcImporte.Width = 0
        '
        'lvcTotalizaImporte
        '
        Me.lvcTotalizaImporte.DisplayIndex = 11
        Me.lvcTotalizaImporte.Width = 0
        '
        'lvcPorcentaje
        '
        Me.lvcPorcentaje.DisplayIndex = 7
        Me.lvcPorcentaje.Width = 0
        '
        'lvcTotalizaPorcentaje
        '
        Me.lvcTotalizaPorcentaje.DisplayIndex = 12
        Me.lvcTotalizaPorcentaje.Width = 0
        '
        'lvcPrecio
        '
        Me.lvcPrecio.DisplayIndex = 8
        Me.lvcPrecio.Width = 0
        '
        'lvcTotalizaPrecio
        '
        Me.lvcTotalizaPrecio.DisplayIndex = 13
        Me.lvcTotalizaPrecio.Width = 0
        '
        'lvcCantidad
        '
        Me.lvcCantidad.DisplayIndex = 9
        Me.lvcCantidad.Width = 0
        '
        'lvcTotalizaCantidad
        '
        Me.lvcTotalizaCantidad.Width = 0
        '
        'lvcComentarios
        '
        Me.lvcComentarios.Text = "COMENTARIOS"
        Me.lvcComentarios.Width = 5000
        '
        'MenuOpcionesRenglonContextMenuStrip
        '
        Me.MenuOpcionesRenglonContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubirToolStripMenuItem, Me.BajarToolStripMenuItem})
        Me.MenuOpcionesRenglonContextMenuStrip.Name = "MenuOpcionesRenglonContextMenuStrip"
        Me.MenuOpcionesRenglonContextMenuStrip.Size = New System.Drawing.Size(102, 48)
        '
        'SubirToolStripMenuItem
        '
        Me.SubirToolStripMenuItem.Name = "SubirToolStripMenuItem"
        Me.SubirToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.SubirToolStripMenuItem.Text = "Subir"
        '
        'BajarToolStripMenuItem
        '
        Me.BajarToolStripMenuItem.Name = "BajarToolStripMenuItem"
        Me.BajarToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.BajarToolStripMenuItem.Text = "Bajar"
        '
        'OpenDlg
        '
        Me.OpenDlg.FileName = "OpenFileDialog1"
        '
        'frmListados_movimientos_liquidacion_exportarXLSX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1035, 562)
        Me.Controls.Add(Me.lv)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmListados_movimientos_liquidacion_exportarXLSX"
        Me.Text = "Exportar liquidación a Microsoft Excel"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.MenuOpcionesRenglonContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents OrdenadoPorToolStripComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents AgrupadoPorToolStripComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents EditarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgregarCamposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgregarTotalTipoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PropiedadesToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents lvc As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCampo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcLeyenda As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTotaliza As System.Windows.Forms.ColumnHeader
    Friend WithEvents OpenDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BorrarColumnaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvcMonto As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcPorcentaje As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents AgregarTipoConceptoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lvcTotalizaMonto As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTotalizaImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTotalizaPorcentaje As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTotalizaPrecio As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTotalizaCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcComentarios As System.Windows.Forms.ColumnHeader
    Friend WithEvents AgregarCampoCalculadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PersonalizarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOpcionesRenglonContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SubirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BajarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubirCampoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BajarCampoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ArchivoSalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CargarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrabarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BorrarRegistroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
End Class
