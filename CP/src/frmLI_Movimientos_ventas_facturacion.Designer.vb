<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Movimientos_ventas_facturacion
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NuevoToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ModificarToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.BorrarToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.BuscarToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.PeriodoActivoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ElMesPasadoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.FiltroHoyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FiltroEstaSemanaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FiltroEsteMesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FiltroEsteAñoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.BuscarParametrizadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.AnularToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RevertirAnularToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.VistasToolStripButton3 = New System.Windows.Forms.ToolStripDropDownButton
        Me.CuadriculaUsuarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CuadriculaPredeterminadaToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator
        Me.GuardarCuadriculaUsuarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.dg = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NuevoToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ModificarToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BorrarToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TotalToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ProcesoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ProgresoToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.cmdSalir = New System.Windows.Forms.Button
        Me.txtTitulo = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtBuscar = New System.Windows.Forms.TextBox
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.dgcRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcAnulado = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dgcFecha = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcNumero1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcTipo_comprobante = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcNumero2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcDescripcion_tipo_documento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcNumero_documento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcTipo_condicion_iva = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcCondicion_venta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcNombre_provincia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcDescripcion_tipo_concepto_fe = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcCAE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcF_alta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcF_modi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton1, Me.ToolStripSeparator12, Me.ModificarToolStripButton1, Me.ToolStripSeparator2, Me.BorrarToolStripButton1, Me.ToolStripSeparator10, Me.BuscarToolStripDropDownButton, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripSeparator5, Me.VistasToolStripButton3, Me.ToolStripSeparator6, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 33)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 3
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
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'ModificarToolStripButton1
        '
        Me.ModificarToolStripButton1.Image = My.Resources.Resources.pencil
        Me.ModificarToolStripButton1.Name = "ModificarToolStripButton1"
        Me.ModificarToolStripButton1.Size = New System.Drawing.Size(78, 22)
        Me.ModificarToolStripButton1.Text = "&Modificar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarToolStripButton1
        '
        Me.BorrarToolStripButton1.Image = My.Resources.Resources.delete
        Me.BorrarToolStripButton1.Name = "BorrarToolStripButton1"
        Me.BorrarToolStripButton1.Size = New System.Drawing.Size(59, 22)
        Me.BorrarToolStripButton1.Text = "&Borrar"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'BuscarToolStripDropDownButton
        '
        Me.BuscarToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PeriodoActivoToolStripMenuItem1, Me.ToolStripSeparator1, Me.ElMesPasadoToolStripMenuItem1, Me.ToolStripSeparator4, Me.FiltroHoyToolStripMenuItem, Me.FiltroEstaSemanaToolStripMenuItem, Me.FiltroEsteMesToolStripMenuItem, Me.FiltroEsteAñoToolStripMenuItem, Me.ToolStripSeparator7, Me.BuscarParametrizadoToolStripMenuItem})
        Me.BuscarToolStripDropDownButton.Image = My.Resources.Resources.CP_09
        Me.BuscarToolStripDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BuscarToolStripDropDownButton.Name = "BuscarToolStripDropDownButton"
        Me.BuscarToolStripDropDownButton.Size = New System.Drawing.Size(71, 22)
        Me.BuscarToolStripDropDownButton.Text = "&Buscar"
        '
        'PeriodoActivoToolStripMenuItem1
        '
        Me.PeriodoActivoToolStripMenuItem1.Name = "PeriodoActivoToolStripMenuItem1"
        Me.PeriodoActivoToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.PeriodoActivoToolStripMenuItem1.Text = "Período activo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(147, 6)
        '
        'ElMesPasadoToolStripMenuItem1
        '
        Me.ElMesPasadoToolStripMenuItem1.Name = "ElMesPasadoToolStripMenuItem1"
        Me.ElMesPasadoToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.ElMesPasadoToolStripMenuItem1.Text = "&El mes pasado"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(147, 6)
        '
        'FiltroHoyToolStripMenuItem
        '
        Me.FiltroHoyToolStripMenuItem.Name = "FiltroHoyToolStripMenuItem"
        Me.FiltroHoyToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.FiltroHoyToolStripMenuItem.Text = "&Hoy"
        '
        'FiltroEstaSemanaToolStripMenuItem
        '
        Me.FiltroEstaSemanaToolStripMenuItem.Name = "FiltroEstaSemanaToolStripMenuItem"
        Me.FiltroEstaSemanaToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.FiltroEstaSemanaToolStripMenuItem.Text = "&Esta semana"
        '
        'FiltroEsteMesToolStripMenuItem
        '
        Me.FiltroEsteMesToolStripMenuItem.Name = "FiltroEsteMesToolStripMenuItem"
        Me.FiltroEsteMesToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.FiltroEsteMesToolStripMenuItem.Text = "&Este mes"
        '
        'FiltroEsteAñoToolStripMenuItem
        '
        Me.FiltroEsteAñoToolStripMenuItem.Name = "FiltroEsteAñoToolStripMenuItem"
        Me.FiltroEsteAñoToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.FiltroEsteAñoToolStripMenuItem.Text = "&Este año"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(147, 6)
        '
        'BuscarParametrizadoToolStripMenuItem
        '
        Me.BuscarParametrizadoToolStripMenuItem.Name = "BuscarParametrizadoToolStripMenuItem"
        Me.BuscarParametrizadoToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.BuscarParametrizadoToolStripMenuItem.Text = "&Parametrizado"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnularToolStripMenuItem, Me.RevertirAnularToolStripMenuItem})
        Me.ToolStripButton1.Image = My.Resources.Resources.pen_blue
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(88, 22)
        Me.ToolStripButton1.Text = "&Actualizar"
        '
        'AnularToolStripMenuItem
        '
        Me.AnularToolStripMenuItem.Name = "AnularToolStripMenuItem"
        Me.AnularToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.AnularToolStripMenuItem.Text = "&Anular"
        '
        'RevertirAnularToolStripMenuItem
        '
        Me.RevertirAnularToolStripMenuItem.Name = "RevertirAnularToolStripMenuItem"
        Me.RevertirAnularToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.RevertirAnularToolStripMenuItem.Text = "&Revertir anular"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'VistasToolStripButton3
        '
        Me.VistasToolStripButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CuadriculaUsuarioToolStripMenuItem, Me.CuadriculaPredeterminadaToolStripMenuItem2, Me.ToolStripSeparator29, Me.GuardarCuadriculaUsuarioToolStripMenuItem})
        Me.VistasToolStripButton3.Image = My.Resources.Resources.photo_scenery
        Me.VistasToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.VistasToolStripButton3.Name = "VistasToolStripButton3"
        Me.VistasToolStripButton3.Size = New System.Drawing.Size(52, 22)
        Me.VistasToolStripButton3.Text = "Ver"
        '
        'CuadriculaUsuarioToolStripMenuItem
        '
        Me.CuadriculaUsuarioToolStripMenuItem.Image = My.Resources.Resources.table_view
        Me.CuadriculaUsuarioToolStripMenuItem.Name = "CuadriculaUsuarioToolStripMenuItem"
        Me.CuadriculaUsuarioToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.CuadriculaUsuarioToolStripMenuItem.Text = "&Cuadricula del usuario"
        '
        'CuadriculaPredeterminadaToolStripMenuItem2
        '
        Me.CuadriculaPredeterminadaToolStripMenuItem2.Image = My.Resources.Resources.table_sql
        Me.CuadriculaPredeterminadaToolStripMenuItem2.Name = "CuadriculaPredeterminadaToolStripMenuItem2"
        Me.CuadriculaPredeterminadaToolStripMenuItem2.Size = New System.Drawing.Size(235, 22)
        Me.CuadriculaPredeterminadaToolStripMenuItem2.Text = "&Cuadricula predeterminada"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(232, 6)
        '
        'GuardarCuadriculaUsuarioToolStripMenuItem
        '
        Me.GuardarCuadriculaUsuarioToolStripMenuItem.Image = My.Resources.Resources.disk_blue
        Me.GuardarCuadriculaUsuarioToolStripMenuItem.Name = "GuardarCuadriculaUsuarioToolStripMenuItem"
        Me.GuardarCuadriculaUsuarioToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.GuardarCuadriculaUsuarioToolStripMenuItem.Text = "&Guardar cuadrícula del usuario"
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRegistro, Me.dgcPeriodo, Me.dgcAnulado, Me.dgcFecha, Me.dgcNumero1, Me.dgcTipo_comprobante, Me.dgcNumero2, Me.Column7, Me.dgcDescripcion_tipo_documento, Me.dgcNumero_documento, Me.dgcNombre, Me.dgcTipo_condicion_iva, Me.dgcCondicion_venta, Me.dgcNombre_provincia, Me.dgcTotal, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column8, Me.Column9, Me.Column11, Me.Column10, Me.Column12, Me.dgcDescripcion, Me.dgcDescripcion_tipo_concepto_fe, Me.dgcCAE, Me.Column13, Me.dgcF_alta, Me.dgcF_modi, Me.dgcUsuario})
        Me.dg.ContextMenuStrip = Me.ContextMenuStrip2
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg.EnableHeadersVisualStyles = False
        Me.dg.Location = New System.Drawing.Point(0, 99)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg.RowTemplate.Height = 40
        Me.dg.Size = New System.Drawing.Size(984, 406)
        Me.dg.TabIndex = 0
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripMenuItem2, Me.ModificarToolStripMenuItem2, Me.BorrarToolStripMenuItem2})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(126, 70)
        '
        'NuevoToolStripMenuItem2
        '
        Me.NuevoToolStripMenuItem2.Image = My.Resources.Resources.document_new
        Me.NuevoToolStripMenuItem2.Name = "NuevoToolStripMenuItem2"
        Me.NuevoToolStripMenuItem2.Size = New System.Drawing.Size(125, 22)
        Me.NuevoToolStripMenuItem2.Text = "&Nuevo"
        '
        'ModificarToolStripMenuItem2
        '
        Me.ModificarToolStripMenuItem2.Image = My.Resources.Resources.document_edit
        Me.ModificarToolStripMenuItem2.Name = "ModificarToolStripMenuItem2"
        Me.ModificarToolStripMenuItem2.Size = New System.Drawing.Size(125, 22)
        Me.ModificarToolStripMenuItem2.Text = "&Modificar"
        '
        'BorrarToolStripMenuItem2
        '
        Me.BorrarToolStripMenuItem2.Image = My.Resources.Resources.delete
        Me.BorrarToolStripMenuItem2.Name = "BorrarToolStripMenuItem2"
        Me.BorrarToolStripMenuItem2.Size = New System.Drawing.Size(125, 22)
        Me.BorrarToolStripMenuItem2.Text = "&Borrar"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.RegistrosToolStripStatusLabel, Me.ToolStripStatusLabel3, Me.TotalToolStripStatusLabel2, Me.ProcesoToolStripStatusLabel, Me.ProgresoToolStripProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 508)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(100, 19)
        Me.ToolStripStatusLabel2.Text = "REGISTROS"
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.AutoSize = False
        Me.RegistrosToolStripStatusLabel.BackColor = System.Drawing.Color.White
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(100, 19)
        Me.RegistrosToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(100, 19)
        Me.ToolStripStatusLabel3.Text = "TOTAL            "
        '
        'TotalToolStripStatusLabel2
        '
        Me.TotalToolStripStatusLabel2.AutoSize = False
        Me.TotalToolStripStatusLabel2.BackColor = System.Drawing.Color.White
        Me.TotalToolStripStatusLabel2.Name = "TotalToolStripStatusLabel2"
        Me.TotalToolStripStatusLabel2.Size = New System.Drawing.Size(100, 19)
        Me.TotalToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProcesoToolStripStatusLabel
        '
        Me.ProcesoToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ProcesoToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ProcesoToolStripStatusLabel.Name = "ProcesoToolStripStatusLabel"
        Me.ProcesoToolStripStatusLabel.Size = New System.Drawing.Size(146, 19)
        Me.ProcesoToolStripStatusLabel.Text = "                                             "
        '
        'ProgresoToolStripProgressBar
        '
        Me.ProgresoToolStripProgressBar.Name = "ProgresoToolStripProgressBar"
        Me.ProgresoToolStripProgressBar.Size = New System.Drawing.Size(300, 18)
        Me.ProgresoToolStripProgressBar.Visible = False
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(0, 1259)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(75, 23)
        Me.cmdSalir.TabIndex = 6
        Me.cmdSalir.Text = "&Salir"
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
        Me.txtTitulo.Size = New System.Drawing.Size(984, 33)
        Me.txtTitulo.TabIndex = 10073
        Me.txtTitulo.Text = "COMPROBANTES DE VENTA"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtBuscar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 58)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 36)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 20)
        Me.Label2.TabIndex = 10155
        Me.Label2.Text = "Buscar"
        '
        'txtBuscar
        '
        Me.txtBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscar.Location = New System.Drawing.Point(66, 5)
        Me.txtBuscar.Multiline = True
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(915, 24)
        Me.txtBuscar.TabIndex = 0
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'dgcRegistro
        '
        Me.dgcRegistro.DataPropertyName = "REGISTRO"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcRegistro.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcRegistro.Frozen = True
        Me.dgcRegistro.HeaderText = "REGISTRO"
        Me.dgcRegistro.Name = "dgcRegistro"
        Me.dgcRegistro.ReadOnly = True
        '
        'dgcPeriodo
        '
        Me.dgcPeriodo.DataPropertyName = "PERIODO"
        Me.dgcPeriodo.Frozen = True
        Me.dgcPeriodo.HeaderText = "PERIODO"
        Me.dgcPeriodo.Name = "dgcPeriodo"
        Me.dgcPeriodo.ReadOnly = True
        Me.dgcPeriodo.Width = 80
        '
        'dgcAnulado
        '
        Me.dgcAnulado.DataPropertyName = "ANULADO"
        Me.dgcAnulado.Frozen = True
        Me.dgcAnulado.HeaderText = "ANULADO"
        Me.dgcAnulado.Name = "dgcAnulado"
        Me.dgcAnulado.ReadOnly = True
        Me.dgcAnulado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcAnulado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcAnulado.Width = 70
        '
        'dgcFecha
        '
        Me.dgcFecha.DataPropertyName = "FECHA"
        DataGridViewCellStyle6.Format = "d"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.dgcFecha.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcFecha.Frozen = True
        Me.dgcFecha.HeaderText = "FECHA"
        Me.dgcFecha.Name = "dgcFecha"
        Me.dgcFecha.ReadOnly = True
        Me.dgcFecha.Width = 80
        '
        'dgcNumero1
        '
        Me.dgcNumero1.DataPropertyName = "NUMERO1"
        DataGridViewCellStyle7.Format = "00000"
        Me.dgcNumero1.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcNumero1.Frozen = True
        Me.dgcNumero1.HeaderText = "PUNTO VENTA"
        Me.dgcNumero1.Name = "dgcNumero1"
        Me.dgcNumero1.ReadOnly = True
        Me.dgcNumero1.Width = 110
        '
        'dgcTipo_comprobante
        '
        Me.dgcTipo_comprobante.DataPropertyName = "DESCRIPCION_TIPO_COMPROBANTE"
        Me.dgcTipo_comprobante.Frozen = True
        Me.dgcTipo_comprobante.HeaderText = "TIPO COMPROBANTE"
        Me.dgcTipo_comprobante.Name = "dgcTipo_comprobante"
        Me.dgcTipo_comprobante.ReadOnly = True
        Me.dgcTipo_comprobante.Width = 150
        '
        'dgcNumero2
        '
        Me.dgcNumero2.DataPropertyName = "NUMERO2"
        DataGridViewCellStyle8.Format = "00000000"
        Me.dgcNumero2.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcNumero2.Frozen = True
        Me.dgcNumero2.HeaderText = "NUMERO"
        Me.dgcNumero2.Name = "dgcNumero2"
        Me.dgcNumero2.ReadOnly = True
        Me.dgcNumero2.Width = 80
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "NUMERO2_HASTA"
        DataGridViewCellStyle9.Format = "00000000"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column7.HeaderText = "HASTA"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'dgcDescripcion_tipo_documento
        '
        Me.dgcDescripcion_tipo_documento.DataPropertyName = "DESCRIPCION_TIPO_DOCUMENTO"
        Me.dgcDescripcion_tipo_documento.HeaderText = "TIPO DOCUMENTO"
        Me.dgcDescripcion_tipo_documento.Name = "dgcDescripcion_tipo_documento"
        Me.dgcDescripcion_tipo_documento.ReadOnly = True
        Me.dgcDescripcion_tipo_documento.Width = 130
        '
        'dgcNumero_documento
        '
        Me.dgcNumero_documento.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgcNumero_documento.FillWeight = 130.0!
        Me.dgcNumero_documento.HeaderText = "Nº DE DOCUMENTO"
        Me.dgcNumero_documento.Name = "dgcNumero_documento"
        Me.dgcNumero_documento.ReadOnly = True
        Me.dgcNumero_documento.Width = 150
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 200
        '
        'dgcTipo_condicion_iva
        '
        Me.dgcTipo_condicion_iva.DataPropertyName = "DESCRIPCION_TIPO_CONDICION_IVA"
        Me.dgcTipo_condicion_iva.HeaderText = "CONDICION IVA"
        Me.dgcTipo_condicion_iva.Name = "dgcTipo_condicion_iva"
        Me.dgcTipo_condicion_iva.ReadOnly = True
        Me.dgcTipo_condicion_iva.Width = 150
        '
        'dgcCondicion_venta
        '
        Me.dgcCondicion_venta.DataPropertyName = "DESCRIPCION_TIPO_CONDICION_VENTA"
        Me.dgcCondicion_venta.HeaderText = "CONDICION VENTA"
        Me.dgcCondicion_venta.Name = "dgcCondicion_venta"
        Me.dgcCondicion_venta.ReadOnly = True
        Me.dgcCondicion_venta.Width = 120
        '
        'dgcNombre_provincia
        '
        Me.dgcNombre_provincia.DataPropertyName = "NOMBRE_PROVINCIA"
        Me.dgcNombre_provincia.HeaderText = "PROVINCIA"
        Me.dgcNombre_provincia.Name = "dgcNombre_provincia"
        Me.dgcNombre_provincia.ReadOnly = True
        Me.dgcNombre_provincia.Width = 120
        '
        'dgcTotal
        '
        Me.dgcTotal.DataPropertyName = "IMPORTE_TOTAL"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.Format = "#,###,##0.00"
        Me.dgcTotal.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcTotal.HeaderText = "TOTAL"
        Me.dgcTotal.Name = "dgcTotal"
        Me.dgcTotal.ReadOnly = True
        Me.dgcTotal.Width = 120
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "IMPORTE_GRAVADO"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "#,###,##0.00"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column1.HeaderText = "GRAVADO"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 120
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "IMPORTE_EXENTO"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "#,###,##0.00"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column2.HeaderText = "EXENTO"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 120
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "IMPORTE_NO_GRAVADO"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "#,###,##0.00"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column3.HeaderText = "NO GRAVADO"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 120
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "IMPORTE_IVA"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "#,###,##0.00"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column4.HeaderText = "IVA"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 120
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "#,###,##0.00"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column5.HeaderText = "IVA NO CATEGORIZADO"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 150
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "IMPORTE_PERCEPCION_IVA"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "#,###,##0.00"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column6.HeaderText = "PERCEPCION IVA"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 120
        '
        'Column8
        '
        Me.Column8.DataPropertyName = "IMPORTE_PERCEPCION_IIBB"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "#,###,##0.00"
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column8.HeaderText = "PERCEPCION IIBB"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 120
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "IMPORTE_PERCEPCION_MUNICIPAL"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "#,###,##0.00"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column9.HeaderText = "PERCEPCION MUNICIPAL"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Width = 150
        '
        'Column11
        '
        Me.Column11.DataPropertyName = "IMPORTE_PERCEPCION_NACIONAL"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "#,###,##0.00"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column11.HeaderText = "PERCEPCION NACIONAL"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 150
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "IMPORTE_IMPUESTOS_INTERNOS"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "#,###,##0.00"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column10.HeaderText = "IMPUESTOS INTERNOS"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 150
        '
        'Column12
        '
        Me.Column12.DataPropertyName = "IMPORTE_OTROS_TRIBUTOS"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "#,###,##0.00"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column12.HeaderText = "OTROS TRIBUTOS"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Width = 120
        '
        'dgcDescripcion
        '
        Me.dgcDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion.Name = "dgcDescripcion"
        Me.dgcDescripcion.ReadOnly = True
        Me.dgcDescripcion.Width = 600
        '
        'dgcDescripcion_tipo_concepto_fe
        '
        Me.dgcDescripcion_tipo_concepto_fe.DataPropertyName = "DESCRIPCION_TIPO_CONCEPTO_FE"
        Me.dgcDescripcion_tipo_concepto_fe.HeaderText = "TIPO DE CONCEPTO"
        Me.dgcDescripcion_tipo_concepto_fe.Name = "dgcDescripcion_tipo_concepto_fe"
        Me.dgcDescripcion_tipo_concepto_fe.ReadOnly = True
        Me.dgcDescripcion_tipo_concepto_fe.Width = 250
        '
        'dgcCAE
        '
        Me.dgcCAE.DataPropertyName = "NUMERO_CAEI"
        Me.dgcCAE.HeaderText = "CAE"
        Me.dgcCAE.Name = "dgcCAE"
        Me.dgcCAE.ReadOnly = True
        Me.dgcCAE.Width = 150
        '
        'Column13
        '
        Me.Column13.DataPropertyName = "DESCRIPCION_TIPO_CARGA"
        Me.Column13.HeaderText = "TIPO DE CARGA"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 150
        '
        'dgcF_alta
        '
        Me.dgcF_alta.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle22.Format = "d"
        Me.dgcF_alta.DefaultCellStyle = DataGridViewCellStyle22
        Me.dgcF_alta.HeaderText = "F_ALTA"
        Me.dgcF_alta.Name = "dgcF_alta"
        Me.dgcF_alta.ReadOnly = True
        '
        'dgcF_modi
        '
        Me.dgcF_modi.DataPropertyName = "F_MODI"
        DataGridViewCellStyle23.Format = "d"
        Me.dgcF_modi.DefaultCellStyle = DataGridViewCellStyle23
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
        'frmLI_Movimientos_ventas_facturacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 532)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "frmLI_Movimientos_ventas_facturacion"
        Me.Tag = ""
        Me.Text = "Comprobantes de venta"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BuscarToolStripDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents FiltroHoyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FiltroEstaSemanaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FiltroEsteMesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FiltroEsteAñoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BuscarParametrizadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents ProcesoToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgresoToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NuevoToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BorrarToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TotalToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ModificarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PeriodoActivoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ElMesPasadoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AnularToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RevertirAnularToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents VistasToolStripButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CuadriculaUsuarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CuadriculaPredeterminadaToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GuardarCuadriculaUsuarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dgcRegistro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPeriodo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAnulado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_comprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_tipo_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_condicion_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCondicion_venta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre_provincia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_tipo_concepto_fe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCAE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcF_alta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcF_modi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
