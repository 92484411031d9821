<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Personal_legajos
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Personal_legajos))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ModificarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.BuscarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ActualizarToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ConceptosFijosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizacionesConceptosMensualesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.FamiliaresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrestamosMacroSueldoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SituaciónDeRevista931ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReingresoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CambiarFechaDeBajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.EspecialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncluirEnCECEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirEnCECEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.IncluirFaecysToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirFaecysToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Column4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFecha_egreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column46 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column45 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcF_alta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcF_modi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.txtTitulo.Size = New System.Drawing.Size(984, 37)
        Me.txtTitulo.TabIndex = 6
        Me.txtTitulo.Text = "LEGAJOS"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton, Me.ToolStripSeparator1, Me.ModificarToolStripButton, Me.ToolStripSeparator4, Me.BorrarToolStripButton, Me.ToolStripSeparator2, Me.BuscarToolStripButton1, Me.ToolStripSeparator3, Me.ActualizarToolStripDropDownButton1, Me.ToolStripSeparator5, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 37)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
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
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.RegistrosToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel2.Text = "ESC -> Salir"
        '
        'RegistrosToolStripStatusLabel1
        '
        Me.RegistrosToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.RegistrosToolStripStatusLabel1.Name = "RegistrosToolStripStatusLabel1"
        Me.RegistrosToolStripStatusLabel1.Size = New System.Drawing.Size(62, 17)
        Me.RegistrosToolStripStatusLabel1.Text = "REGISTRO:"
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
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column4, Me.dgcLegajo, Me.Column2, Me.Column1, Me.Column6, Me.Column16, Me.Column3, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column17, Me.dgcFecha_egreso, Me.Column18, Me.Column19, Me.Column20, Me.Column21, Me.Column22, Me.Column5, Me.Column23, Me.Column24, Me.Column25, Me.Column26, Me.Column27, Me.Column28, Me.Column29, Me.Column30, Me.Column43, Me.Column44, Me.Column31, Me.Column32, Me.Column33, Me.Column34, Me.Column35, Me.Column36, Me.Column37, Me.Column38, Me.Column39, Me.Column40, Me.Column41, Me.Column42, Me.Column46, Me.Column45, Me.dgcF_alta, Me.dgcF_modi, Me.dgcUsuario})
        Me.dg.EnableHeadersVisualStyles = False
        Me.dg.Location = New System.Drawing.Point(0, 104)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.RowTemplate.Height = 44
        Me.dg.Size = New System.Drawing.Size(984, 433)
        Me.dg.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtBuscar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 62)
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
        'NuevoToolStripButton
        '
        Me.NuevoToolStripButton.Image = CType(resources.GetObject("NuevoToolStripButton.Image"), System.Drawing.Image)
        Me.NuevoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton.Name = "NuevoToolStripButton"
        Me.NuevoToolStripButton.Size = New System.Drawing.Size(62, 22)
        Me.NuevoToolStripButton.Text = "&Nuevo"
        '
        'ModificarToolStripButton
        '
        Me.ModificarToolStripButton.Image = My.Resources.Resources.pencil
        Me.ModificarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModificarToolStripButton.Name = "ModificarToolStripButton"
        Me.ModificarToolStripButton.Size = New System.Drawing.Size(78, 22)
        Me.ModificarToolStripButton.Text = "&Modificar"
        '
        'BorrarToolStripButton
        '
        Me.BorrarToolStripButton.Image = My.Resources.Resources.delete
        Me.BorrarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton.Name = "BorrarToolStripButton"
        Me.BorrarToolStripButton.Size = New System.Drawing.Size(59, 22)
        Me.BorrarToolStripButton.Text = "&Borrar"
        '
        'BuscarToolStripButton1
        '
        Me.BuscarToolStripButton1.Image = CType(resources.GetObject("BuscarToolStripButton1.Image"), System.Drawing.Image)
        Me.BuscarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BuscarToolStripButton1.Name = "BuscarToolStripButton1"
        Me.BuscarToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.BuscarToolStripButton1.Text = "&Buscar"
        '
        'ActualizarToolStripDropDownButton1
        '
        Me.ActualizarToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConceptosFijosToolStripMenuItem1, Me.ActualizacionesConceptosMensualesToolStripMenuItem, Me.ToolStripSeparator9, Me.FamiliaresToolStripMenuItem, Me.PrestamosMacroSueldoToolStripMenuItem, Me.ToolStripSeparator6, Me.SituaciónDeRevista931ToolStripMenuItem, Me.ToolStripSeparator7, Me.BajaToolStripMenuItem, Me.ReingresoToolStripMenuItem, Me.ToolStripSeparator8, Me.CambiarFechaDeBajaToolStripMenuItem, Me.ToolStripSeparator10, Me.EspecialesToolStripMenuItem})
        Me.ActualizarToolStripDropDownButton1.Image = My.Resources.Resources.pen_blue
        Me.ActualizarToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ActualizarToolStripDropDownButton1.Name = "ActualizarToolStripDropDownButton1"
        Me.ActualizarToolStripDropDownButton1.Size = New System.Drawing.Size(118, 22)
        Me.ActualizarToolStripDropDownButton1.Text = "&Actualizaciones"
        '
        'ConceptosFijosToolStripMenuItem1
        '
        Me.ConceptosFijosToolStripMenuItem1.Image = My.Resources.Resources.paperclip
        Me.ConceptosFijosToolStripMenuItem1.Name = "ConceptosFijosToolStripMenuItem1"
        Me.ConceptosFijosToolStripMenuItem1.Size = New System.Drawing.Size(229, 22)
        Me.ConceptosFijosToolStripMenuItem1.Text = "&Conceptos fijos"
        '
        'ActualizacionesConceptosMensualesToolStripMenuItem
        '
        Me.ActualizacionesConceptosMensualesToolStripMenuItem.Image = My.Resources.Resources.paperclip
        Me.ActualizacionesConceptosMensualesToolStripMenuItem.Name = "ActualizacionesConceptosMensualesToolStripMenuItem"
        Me.ActualizacionesConceptosMensualesToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ActualizacionesConceptosMensualesToolStripMenuItem.Text = "&Conceptos mensuales"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(226, 6)
        '
        'FamiliaresToolStripMenuItem
        '
        Me.FamiliaresToolStripMenuItem.Name = "FamiliaresToolStripMenuItem"
        Me.FamiliaresToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.FamiliaresToolStripMenuItem.Text = "&Familiares"
        '
        'PrestamosMacroSueldoToolStripMenuItem
        '
        Me.PrestamosMacroSueldoToolStripMenuItem.Name = "PrestamosMacroSueldoToolStripMenuItem"
        Me.PrestamosMacroSueldoToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.PrestamosMacroSueldoToolStripMenuItem.Text = "&Prestamos Macro"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(226, 6)
        '
        'SituaciónDeRevista931ToolStripMenuItem
        '
        Me.SituaciónDeRevista931ToolStripMenuItem.Name = "SituaciónDeRevista931ToolStripMenuItem"
        Me.SituaciónDeRevista931ToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SituaciónDeRevista931ToolStripMenuItem.Text = "&Situación de revista para F931"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(226, 6)
        '
        'BajaToolStripMenuItem
        '
        Me.BajaToolStripMenuItem.Name = "BajaToolStripMenuItem"
        Me.BajaToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.BajaToolStripMenuItem.Text = "&Registrar baja"
        '
        'ReingresoToolStripMenuItem
        '
        Me.ReingresoToolStripMenuItem.Name = "ReingresoToolStripMenuItem"
        Me.ReingresoToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ReingresoToolStripMenuItem.Text = "&Reingreso"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(226, 6)
        '
        'CambiarFechaDeBajaToolStripMenuItem
        '
        Me.CambiarFechaDeBajaToolStripMenuItem.Name = "CambiarFechaDeBajaToolStripMenuItem"
        Me.CambiarFechaDeBajaToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.CambiarFechaDeBajaToolStripMenuItem.Text = "&Cambiar fecha de baja"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(226, 6)
        '
        'EspecialesToolStripMenuItem
        '
        Me.EspecialesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IncluirFaecysToolStripMenuItem1, Me.ExcluirFaecysToolStripMenuItem2, Me.ToolStripSeparator11, Me.IncluirEnCECEToolStripMenuItem, Me.ExcluirEnCECEToolStripMenuItem})
        Me.EspecialesToolStripMenuItem.Name = "EspecialesToolStripMenuItem"
        Me.EspecialesToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.EspecialesToolStripMenuItem.Text = "Especiales"
        '
        'IncluirEnCECEToolStripMenuItem
        '
        Me.IncluirEnCECEToolStripMenuItem.Name = "IncluirEnCECEToolStripMenuItem"
        Me.IncluirEnCECEToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.IncluirEnCECEToolStripMenuItem.Text = "Incluir en DDJJ CECE"
        '
        'ExcluirEnCECEToolStripMenuItem
        '
        Me.ExcluirEnCECEToolStripMenuItem.Name = "ExcluirEnCECEToolStripMenuItem"
        Me.ExcluirEnCECEToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ExcluirEnCECEToolStripMenuItem.Text = "Excluir en DDJJ CECE"
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(192, 6)
        '
        'IncluirFaecysToolStripMenuItem1
        '
        Me.IncluirFaecysToolStripMenuItem1.Name = "IncluirFaecysToolStripMenuItem1"
        Me.IncluirFaecysToolStripMenuItem1.Size = New System.Drawing.Size(195, 22)
        Me.IncluirFaecysToolStripMenuItem1.Text = "Incluir en DDJJ FAECYS"
        '
        'ExcluirFaecysToolStripMenuItem2
        '
        Me.ExcluirFaecysToolStripMenuItem2.Name = "ExcluirFaecysToolStripMenuItem2"
        Me.ExcluirFaecysToolStripMenuItem2.Size = New System.Drawing.Size(195, 22)
        Me.ExcluirFaecysToolStripMenuItem2.Text = "Excluir en DDJJ FAECYS"
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "ACTIVO"
        Me.Column4.HeaderText = "ACTIVO"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column4.Width = 60
        '
        'dgcLegajo
        '
        Me.dgcLegajo.DataPropertyName = "LEGAJO"
        Me.dgcLegajo.HeaderText = "LEGAJO"
        Me.dgcLegajo.Name = "dgcLegajo"
        Me.dgcLegajo.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "NOMBRE"
        Me.Column2.HeaderText = "NOMBRE"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 200
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "DESCRIPCION_TIPO_DOCUMENTO"
        Me.Column1.HeaderText = "TIPO DOCUMENTO"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 130
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.Column6.HeaderText = "NUMERO DOCUMENTO"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 160
        '
        'Column16
        '
        Me.Column16.DataPropertyName = "CUIL"
        Me.Column16.HeaderText = "CUIL"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.Column3.HeaderText = "CATEGORIA"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 200
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "FECHA_NACIMIENTO"
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column7.HeaderText = "NACIMIENTO"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.DataPropertyName = "DESCRIPCION_TIPO_SEXO"
        Me.Column8.HeaderText = "SEXO"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "NACIONALIDAD"
        Me.Column9.HeaderText = "NACIONALIDAD"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "DESCRIPCION_TIPO_ESTADO_CIVIL"
        Me.Column10.HeaderText = "ESTADO CIVIL"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'Column11
        '
        Me.Column11.DataPropertyName = "TITULO"
        Me.Column11.HeaderText = "TITULO"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.DataPropertyName = "DOMICILIO"
        Me.Column12.HeaderText = "DOMICILIO"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'Column13
        '
        Me.Column13.DataPropertyName = "LOCALIDAD"
        Me.Column13.HeaderText = "LOCALIDAD"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 200
        '
        'Column14
        '
        Me.Column14.DataPropertyName = "CP"
        Me.Column14.HeaderText = "CP"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        '
        'Column15
        '
        Me.Column15.DataPropertyName = "NOMBRE_PROVINCIA"
        Me.Column15.HeaderText = "PROVINCIA"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'Column17
        '
        Me.Column17.DataPropertyName = "FECHA_INGRESO"
        DataGridViewCellStyle4.Format = "dd/MM/yyyy"
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column17.HeaderText = "INGRESO"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        '
        'dgcFecha_egreso
        '
        Me.dgcFecha_egreso.DataPropertyName = "FECHA_EGRESO"
        DataGridViewCellStyle5.Format = "dd/MM/yyyy"
        Me.dgcFecha_egreso.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcFecha_egreso.HeaderText = "FECHA_EGRESO"
        Me.dgcFecha_egreso.Name = "dgcFecha_egreso"
        Me.dgcFecha_egreso.ReadOnly = True
        '
        'Column18
        '
        Me.Column18.DataPropertyName = "SICOSS_CODIGO_SITUACION"
        Me.Column18.HeaderText = "SICOSS_CODIGO_SITUACION"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        '
        'Column19
        '
        Me.Column19.DataPropertyName = "SICOSS_CODIGO_CONDICION"
        Me.Column19.HeaderText = "SICOSS_CODIGO_CONDICION "
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        '
        'Column20
        '
        Me.Column20.DataPropertyName = "SICOSS_CODIGO_SINIESTRADO"
        Me.Column20.HeaderText = "SICOSS_CODIGO_SINIESTRADO"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        '
        'Column21
        '
        Me.Column21.DataPropertyName = "SICOSS_CODIGO_ACTIVIDAD"
        Me.Column21.HeaderText = "SICOSS_CODIGO_ACTIVIDAD"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        '
        'Column22
        '
        Me.Column22.DataPropertyName = "SICOSS_CODIGO_CONTRATACION"
        Me.Column22.HeaderText = "SICOSS_CODIGO_CONTRATACION"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "SICOSS_LOCALIDAD"
        Me.Column5.HeaderText = "SICOSS_LOCALIDAD"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column23
        '
        Me.Column23.DataPropertyName = "SICOSS_CODIGO_OS"
        Me.Column23.HeaderText = "SICOSS_CODIGO_OS"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        '
        'Column24
        '
        Me.Column24.DataPropertyName = "SICOSS_TRABAJADOR_CONVENCIONADO"
        Me.Column24.HeaderText = "SICOSS_TRABAJADOR_CONVENCIONADO"
        Me.Column24.Name = "Column24"
        Me.Column24.ReadOnly = True
        '
        'Column25
        '
        Me.Column25.DataPropertyName = "SICOSS_CORRESPONDE_REDUCCION"
        Me.Column25.HeaderText = "SICOSS_CORRESPONDE_REDUCCION"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        '
        'Column26
        '
        Me.Column26.DataPropertyName = "SICOSS_SCVO"
        Me.Column26.HeaderText = "SICOSS_SCVO"
        Me.Column26.Name = "Column26"
        Me.Column26.ReadOnly = True
        '
        'Column27
        '
        Me.Column27.DataPropertyName = "SICOSS_PORC_TD"
        Me.Column27.HeaderText = "SICOSS_PORC_TD"
        Me.Column27.Name = "Column27"
        Me.Column27.ReadOnly = True
        '
        'Column28
        '
        Me.Column28.DataPropertyName = "SICOSS_PORC_APORTE_ADICIONAL_SS"
        Me.Column28.HeaderText = "SICOSS_PORC_APORTE_ADICIONAL_SS"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        '
        'Column29
        '
        Me.Column29.DataPropertyName = "SICOSS_OMITIR_931"
        Me.Column29.HeaderText = "SICOSS_OMITIR_931"
        Me.Column29.Name = "Column29"
        Me.Column29.ReadOnly = True
        '
        'Column30
        '
        Me.Column30.DataPropertyName = "SICOSS_OMITIR_931_OBSERVACIONES"
        Me.Column30.HeaderText = "SICOSS_OMITIR_931_OBSERVACIONES"
        Me.Column30.Name = "Column30"
        Me.Column30.ReadOnly = True
        '
        'Column43
        '
        Me.Column43.DataPropertyName = "SICOSS_CODIGO_ZONA"
        Me.Column43.HeaderText = "SICOSS_CODIGO_ZONA"
        Me.Column43.Name = "Column43"
        Me.Column43.ReadOnly = True
        '
        'Column44
        '
        Me.Column44.DataPropertyName = "SICOSS_FORMA_PAGO"
        Me.Column44.HeaderText = "SICOSS_FORMA_PAGO"
        Me.Column44.Name = "Column44"
        Me.Column44.ReadOnly = True
        '
        'Column31
        '
        Me.Column31.DataPropertyName = "TIPO_TABLA_DEDUCCION_GANANCIAS"
        Me.Column31.HeaderText = "TIPO_TABLA_DEDUCCION_GANANCIAS"
        Me.Column31.Name = "Column31"
        Me.Column31.ReadOnly = True
        '
        'Column32
        '
        Me.Column32.DataPropertyName = "VIGENCIA"
        Me.Column32.HeaderText = "VIGENCIA"
        Me.Column32.Name = "Column32"
        Me.Column32.ReadOnly = True
        '
        'Column33
        '
        Me.Column33.DataPropertyName = "COMENTARIOS_VIGENCIA"
        Me.Column33.HeaderText = "COMENTARIOS_VIGENCIA"
        Me.Column33.Name = "Column33"
        Me.Column33.ReadOnly = True
        '
        'Column34
        '
        Me.Column34.DataPropertyName = "MES_BAJA_DDJJ"
        Me.Column34.HeaderText = "MES_BAJA_DDJJ"
        Me.Column34.Name = "Column34"
        Me.Column34.ReadOnly = True
        '
        'Column35
        '
        Me.Column35.DataPropertyName = "COMENTARIOS_BAJA"
        Me.Column35.HeaderText = "COMENTARIOS_BAJA"
        Me.Column35.Name = "Column35"
        Me.Column35.ReadOnly = True
        '
        'Column36
        '
        Me.Column36.DataPropertyName = "COMENTARIOS"
        Me.Column36.HeaderText = "COMENTARIOS"
        Me.Column36.Name = "Column36"
        Me.Column36.ReadOnly = True
        '
        'Column37
        '
        Me.Column37.DataPropertyName = "LEYENDA_RECIBO"
        Me.Column37.HeaderText = "LEYENDA_RECIBO"
        Me.Column37.Name = "Column37"
        Me.Column37.ReadOnly = True
        '
        'Column38
        '
        Me.Column38.DataPropertyName = "UOCRA"
        Me.Column38.HeaderText = "UOCRA"
        Me.Column38.Name = "Column38"
        Me.Column38.ReadOnly = True
        '
        'Column39
        '
        Me.Column39.DataPropertyName = "UOCRA_AFILIADO"
        Me.Column39.HeaderText = "UOCRA_AFILIADO"
        Me.Column39.Name = "Column39"
        Me.Column39.ReadOnly = True
        '
        'Column40
        '
        Me.Column40.DataPropertyName = "UOCRA_CONVENIO"
        Me.Column40.HeaderText = "UOCRA_CONVENIO"
        Me.Column40.Name = "Column40"
        Me.Column40.ReadOnly = True
        '
        'Column41
        '
        Me.Column41.DataPropertyName = "UOCRA_ADMIN_PUBLICA"
        Me.Column41.HeaderText = "UOCRA_ADMIN_PUBLICA"
        Me.Column41.Name = "Column41"
        Me.Column41.ReadOnly = True
        '
        'Column42
        '
        Me.Column42.DataPropertyName = "UOCRA_CATEGORIA"
        Me.Column42.HeaderText = "UOCRA_CATEGORIA"
        Me.Column42.Name = "Column42"
        Me.Column42.ReadOnly = True
        '
        'Column46
        '
        Me.Column46.DataPropertyName = "CECE"
        Me.Column46.HeaderText = "CECE"
        Me.Column46.Name = "Column46"
        Me.Column46.ReadOnly = True
        Me.Column46.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column46.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column45
        '
        Me.Column45.DataPropertyName = "FAECYS"
        Me.Column45.HeaderText = "FAECYS"
        Me.Column45.Name = "Column45"
        Me.Column45.ReadOnly = True
        Me.Column45.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column45.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgcF_alta
        '
        Me.dgcF_alta.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle6.Format = "dd/MM/yyyy HH:mm"
        Me.dgcF_alta.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcF_alta.HeaderText = "F.ALTA"
        Me.dgcF_alta.Name = "dgcF_alta"
        Me.dgcF_alta.ReadOnly = True
        '
        'dgcF_modi
        '
        Me.dgcF_modi.DataPropertyName = "F_MODI"
        DataGridViewCellStyle7.Format = "dd/MM/yyyy HH:mm"
        Me.dgcF_modi.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcF_modi.HeaderText = "F.MODI"
        Me.dgcF_modi.Name = "dgcF_modi"
        Me.dgcF_modi.ReadOnly = True
        '
        'dgcUsuario
        '
        Me.dgcUsuario.DataPropertyName = "USUARIO"
        Me.dgcUsuario.HeaderText = "USUARIO"
        Me.dgcUsuario.Name = "dgcUsuario"
        Me.dgcUsuario.ReadOnly = True
        '
        'frmSJ_Personal_legajos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtTitulo)
        Me.KeyPreview = True
        Me.Name = "frmSJ_Personal_legajos"
        Me.Text = "Legajos"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ModificarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents RegistrosToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BuscarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents ActualizarToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents FamiliaresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrestamosMacroSueldoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SituaciónDeRevista931ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConceptosFijosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ActualizacionesConceptosMensualesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReingresoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CambiarFechaDeBajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EspecialesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncluirEnCECEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcluirEnCECEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncluirFaecysToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcluirFaecysToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFecha_egreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column46 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column45 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcF_alta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcF_modi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
