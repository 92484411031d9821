<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Movimientos_recibos_nuevo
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Movimientos_recibos_nuevo))
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcOrden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidad_impresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecio_impreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRemunerativos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNoremunerativos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAsignacionesFamiliares = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetenciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcContribuciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcOtros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecio2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidad2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCalculo_activo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCalculo_monto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCalculo_importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCalculo_porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCalculo_precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCalculo_cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCalculo_valido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.Label()
        Me.txtLegajo = New System.Windows.Forms.TextBox()
        Me.txtFecha_liquidacion = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSac = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNeto = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtOtros = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.txtContribuciones = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtRetenciones = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtAsignacionesfamiliares = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNoremunerativos = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtRemunerativos = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LiquidacionToolStrip = New System.Windows.Forms.ToolStrip()
        Me.LiquidarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.PeriodoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GrupoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.EdicionToolStrip = New System.Windows.Forms.ToolStrip()
        Me.GrabarToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ModificarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelarToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdBuscarLegajo = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.GrabadoToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ActualizarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Salir2ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LiquidacionToolStrip.SuspendLayout
        Me.StatusStrip1.SuspendLayout
        Me.EdicionToolStrip.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.GrabadoToolStrip2.SuspendLayout
        Me.StatusStrip2.SuspendLayout
        Me.SuspendLayout
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = false
        Me.dg.AllowUserToDeleteRows = false
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcOrden, Me.dgcCodigo, Me.dgcDescripcion, Me.dgcCantidad_impresa, Me.dgcPrecio_impreso, Me.dgcRemunerativos, Me.dgcNoremunerativos, Me.dgcAsignacionesFamiliares, Me.dgcRetenciones, Me.dgcContribuciones, Me.dgcOtros, Me.dgcImporte, Me.dgcPorcentaje, Me.dgcPrecio2, Me.dgcCantidad2, Me.dgcCalculo_activo, Me.dgcCalculo_monto, Me.dgcCalculo_importe, Me.dgcCalculo_porcentaje, Me.dgcCalculo_precio, Me.dgcCalculo_cantidad, Me.dgcCalculo_valido})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle2
        Me.dg.Location = New System.Drawing.Point(0, 78)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = true
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dg.RowHeadersWidth = 35
        Me.dg.Size = New System.Drawing.Size(984, 363)
        Me.dg.TabIndex = 7
        '
        'dgcOrden
        '
        Me.dgcOrden.DataPropertyName = "ORDEN"
        Me.dgcOrden.Frozen = true
        Me.dgcOrden.HeaderText = "ORDEN"
        Me.dgcOrden.Name = "dgcOrden"
        Me.dgcOrden.ReadOnly = true
        Me.dgcOrden.Visible = false
        '
        'dgcCodigo
        '
        Me.dgcCodigo.DataPropertyName = "CODIGO"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcCodigo.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcCodigo.Frozen = true
        Me.dgcCodigo.HeaderText = "CODIGO"
        Me.dgcCodigo.Name = "dgcCodigo"
        Me.dgcCodigo.ReadOnly = true
        Me.dgcCodigo.Width = 65
        '
        'dgcDescripcion
        '
        Me.dgcDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcion.Frozen = true
        Me.dgcDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion.Name = "dgcDescripcion"
        Me.dgcDescripcion.ReadOnly = true
        Me.dgcDescripcion.Width = 180
        '
        'dgcCantidad_impresa
        '
        Me.dgcCantidad_impresa.DataPropertyName = "CANTIDAD_IMPRESA"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.NullValue = Nothing
        Me.dgcCantidad_impresa.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcCantidad_impresa.HeaderText = "CANTIDAD/%"
        Me.dgcCantidad_impresa.Name = "dgcCantidad_impresa"
        Me.dgcCantidad_impresa.ReadOnly = true
        Me.dgcCantidad_impresa.Width = 80
        '
        'dgcPrecio_impreso
        '
        Me.dgcPrecio_impreso.DataPropertyName = "PRECIO_IMPRESO"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcPrecio_impreso.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcPrecio_impreso.HeaderText = "PRECIO"
        Me.dgcPrecio_impreso.Name = "dgcPrecio_impreso"
        Me.dgcPrecio_impreso.ReadOnly = true
        Me.dgcPrecio_impreso.Width = 60
        '
        'dgcRemunerativos
        '
        Me.dgcRemunerativos.DataPropertyName = "REMUNERATIVOS"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcRemunerativos.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcRemunerativos.HeaderText = "C/APORTES"
        Me.dgcRemunerativos.Name = "dgcRemunerativos"
        Me.dgcRemunerativos.ReadOnly = true
        Me.dgcRemunerativos.Width = 80
        '
        'dgcNoremunerativos
        '
        Me.dgcNoremunerativos.DataPropertyName = "NO_REMUNERATIVOS"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcNoremunerativos.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcNoremunerativos.HeaderText = "S/APORTES"
        Me.dgcNoremunerativos.Name = "dgcNoremunerativos"
        Me.dgcNoremunerativos.ReadOnly = true
        Me.dgcNoremunerativos.Width = 80
        '
        'dgcAsignacionesFamiliares
        '
        Me.dgcAsignacionesFamiliares.DataPropertyName = "ASIGNACIONES_FAMILIARES"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dgcAsignacionesFamiliares.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcAsignacionesFamiliares.HeaderText = "A/FAMILIA"
        Me.dgcAsignacionesFamiliares.Name = "dgcAsignacionesFamiliares"
        Me.dgcAsignacionesFamiliares.ReadOnly = true
        Me.dgcAsignacionesFamiliares.Width = 90
        '
        'dgcRetenciones
        '
        Me.dgcRetenciones.DataPropertyName = "RETENCIONES"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcRetenciones.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcRetenciones.HeaderText = "RETENCIONES"
        Me.dgcRetenciones.Name = "dgcRetenciones"
        Me.dgcRetenciones.ReadOnly = true
        Me.dgcRetenciones.Width = 90
        '
        'dgcContribuciones
        '
        Me.dgcContribuciones.DataPropertyName = "CONTRIBUCIONES"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcContribuciones.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgcContribuciones.HeaderText = "CONTRIBUCIONES"
        Me.dgcContribuciones.Name = "dgcContribuciones"
        Me.dgcContribuciones.ReadOnly = true
        Me.dgcContribuciones.Width = 90
        '
        'dgcOtros
        '
        Me.dgcOtros.DataPropertyName = "OTROS"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcOtros.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcOtros.HeaderText = "OTROS"
        Me.dgcOtros.Name = "dgcOtros"
        Me.dgcOtros.ReadOnly = true
        Me.dgcOtros.Width = 90
        '
        'dgcImporte
        '
        Me.dgcImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N4"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.dgcImporte.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcImporte.HeaderText = "IMPORTE"
        Me.dgcImporte.Name = "dgcImporte"
        Me.dgcImporte.ReadOnly = true
        '
        'dgcPorcentaje
        '
        Me.dgcPorcentaje.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N4"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.dgcPorcentaje.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcPorcentaje.HeaderText = "PORCENTAJE"
        Me.dgcPorcentaje.Name = "dgcPorcentaje"
        Me.dgcPorcentaje.ReadOnly = true
        '
        'dgcPrecio2
        '
        Me.dgcPrecio2.DataPropertyName = "PRECIO"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N4"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.dgcPrecio2.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgcPrecio2.HeaderText = "PRECIO"
        Me.dgcPrecio2.Name = "dgcPrecio2"
        Me.dgcPrecio2.ReadOnly = true
        '
        'dgcCantidad2
        '
        Me.dgcCantidad2.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N4"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.dgcCantidad2.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgcCantidad2.HeaderText = "CANTIDAD"
        Me.dgcCantidad2.Name = "dgcCantidad2"
        Me.dgcCantidad2.ReadOnly = true
        '
        'dgcCalculo_activo
        '
        Me.dgcCalculo_activo.DataPropertyName = "CALCULO_ACTIVO"
        Me.dgcCalculo_activo.HeaderText = "ACTIVO"
        Me.dgcCalculo_activo.Name = "dgcCalculo_activo"
        Me.dgcCalculo_activo.ReadOnly = true
        Me.dgcCalculo_activo.Width = 250
        '
        'dgcCalculo_monto
        '
        Me.dgcCalculo_monto.DataPropertyName = "CALCULO_MONTO"
        Me.dgcCalculo_monto.HeaderText = "MONTO"
        Me.dgcCalculo_monto.Name = "dgcCalculo_monto"
        Me.dgcCalculo_monto.ReadOnly = true
        Me.dgcCalculo_monto.Width = 250
        '
        'dgcCalculo_importe
        '
        Me.dgcCalculo_importe.DataPropertyName = "CALCULO_IMPORTE"
        Me.dgcCalculo_importe.HeaderText = "IMPORTE"
        Me.dgcCalculo_importe.Name = "dgcCalculo_importe"
        Me.dgcCalculo_importe.ReadOnly = true
        Me.dgcCalculo_importe.Width = 250
        '
        'dgcCalculo_porcentaje
        '
        Me.dgcCalculo_porcentaje.DataPropertyName = "CALCULO_PORCENTAJE"
        Me.dgcCalculo_porcentaje.HeaderText = "PORCENTAJE"
        Me.dgcCalculo_porcentaje.Name = "dgcCalculo_porcentaje"
        Me.dgcCalculo_porcentaje.ReadOnly = true
        Me.dgcCalculo_porcentaje.Width = 250
        '
        'dgcCalculo_precio
        '
        Me.dgcCalculo_precio.DataPropertyName = "CALCULO_PRECIO"
        Me.dgcCalculo_precio.HeaderText = "PRECIO"
        Me.dgcCalculo_precio.Name = "dgcCalculo_precio"
        Me.dgcCalculo_precio.ReadOnly = true
        Me.dgcCalculo_precio.Width = 250
        '
        'dgcCalculo_cantidad
        '
        Me.dgcCalculo_cantidad.DataPropertyName = "CALCULO_CANTIDAD"
        Me.dgcCalculo_cantidad.HeaderText = "CANTIDAD"
        Me.dgcCalculo_cantidad.Name = "dgcCalculo_cantidad"
        Me.dgcCalculo_cantidad.ReadOnly = true
        Me.dgcCalculo_cantidad.Width = 250
        '
        'dgcCalculo_valido
        '
        Me.dgcCalculo_valido.DataPropertyName = "CALCULO_VALIDO"
        Me.dgcCalculo_valido.HeaderText = "VALIDO"
        Me.dgcCalculo_valido.Name = "dgcCalculo_valido"
        Me.dgcCalculo_valido.ReadOnly = true
        Me.dgcCalculo_valido.Width = 250
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(4, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Nº DE LEGAJO"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(191, 10)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(437, 20)
        Me.txtNombre.TabIndex = 1
        '
        'txtLegajo
        '
        Me.txtLegajo.Location = New System.Drawing.Point(93, 8)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(73, 20)
        Me.txtLegajo.TabIndex = 0
        '
        'txtFecha_liquidacion
        '
        Me.txtFecha_liquidacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtFecha_liquidacion.Enabled = false
        Me.txtFecha_liquidacion.Location = New System.Drawing.Point(724, 13)
        Me.txtFecha_liquidacion.Mask = "00/00/0000"
        Me.txtFecha_liquidacion.Name = "txtFecha_liquidacion"
        Me.txtFecha_liquidacion.Size = New System.Drawing.Size(80, 20)
        Me.txtFecha_liquidacion.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = true
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(822, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "RECIBO Nº"
        '
        'txtNumero
        '
        Me.txtNumero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtNumero.BackColor = System.Drawing.Color.Silver
        Me.txtNumero.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNumero.Location = New System.Drawing.Point(892, 12)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(77, 21)
        Me.txtNumero.TabIndex = 2
        Me.txtNumero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = true
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(645, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "FECHA LIQ."
        '
        'txtSac
        '
        Me.txtSac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.txtSac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtSac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSac.ForeColor = System.Drawing.Color.White
        Me.txtSac.Location = New System.Drawing.Point(109, 460)
        Me.txtSac.Name = "txtSac"
        Me.txtSac.Size = New System.Drawing.Size(105, 26)
        Me.txtSac.TabIndex = 10016
        Me.txtSac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(109, 444)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 42)
        Me.Label6.TabIndex = 10017
        Me.Label6.Text = "SAC"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNeto
        '
        Me.txtNeto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtNeto.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtNeto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNeto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNeto.ForeColor = System.Drawing.Color.White
        Me.txtNeto.Location = New System.Drawing.Point(868, 460)
        Me.txtNeto.Name = "txtNeto"
        Me.txtNeto.Size = New System.Drawing.Size(111, 26)
        Me.txtNeto.TabIndex = 10014
        Me.txtNeto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(868, 444)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 42)
        Me.Label1.TabIndex = 10015
        Me.Label1.Text = "NETO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtOtros
        '
        Me.txtOtros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.txtOtros.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtOtros.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOtros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtOtros.ForeColor = System.Drawing.Color.White
        Me.txtOtros.Location = New System.Drawing.Point(639, 460)
        Me.txtOtros.Name = "txtOtros"
        Me.txtOtros.Size = New System.Drawing.Size(105, 26)
        Me.txtOtros.TabIndex = 10012
        Me.txtOtros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label121
        '
        Me.Label121.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label121.BackColor = System.Drawing.Color.White
        Me.Label121.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label121.ForeColor = System.Drawing.Color.Navy
        Me.Label121.Location = New System.Drawing.Point(639, 444)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(105, 42)
        Me.Label121.TabIndex = 10013
        Me.Label121.Text = "OTROS"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtContribuciones
        '
        Me.txtContribuciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.txtContribuciones.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtContribuciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtContribuciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtContribuciones.ForeColor = System.Drawing.Color.White
        Me.txtContribuciones.Location = New System.Drawing.Point(533, 460)
        Me.txtContribuciones.Name = "txtContribuciones"
        Me.txtContribuciones.Size = New System.Drawing.Size(105, 26)
        Me.txtContribuciones.TabIndex = 10010
        Me.txtContribuciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(533, 444)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 42)
        Me.Label14.TabIndex = 10011
        Me.Label14.Text = "CONTRIBUCIONES"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtRetenciones
        '
        Me.txtRetenciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.txtRetenciones.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtRetenciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRetenciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRetenciones.ForeColor = System.Drawing.Color.White
        Me.txtRetenciones.Location = New System.Drawing.Point(427, 460)
        Me.txtRetenciones.Name = "txtRetenciones"
        Me.txtRetenciones.Size = New System.Drawing.Size(105, 26)
        Me.txtRetenciones.TabIndex = 10008
        Me.txtRetenciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(427, 444)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 42)
        Me.Label12.TabIndex = 10009
        Me.Label12.Text = "RETENCIONES"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAsignacionesfamiliares
        '
        Me.txtAsignacionesfamiliares.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.txtAsignacionesfamiliares.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtAsignacionesfamiliares.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAsignacionesfamiliares.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAsignacionesfamiliares.ForeColor = System.Drawing.Color.White
        Me.txtAsignacionesfamiliares.Location = New System.Drawing.Point(321, 460)
        Me.txtAsignacionesfamiliares.Name = "txtAsignacionesfamiliares"
        Me.txtAsignacionesfamiliares.Size = New System.Drawing.Size(105, 26)
        Me.txtAsignacionesfamiliares.TabIndex = 10006
        Me.txtAsignacionesfamiliares.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(321, 444)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 42)
        Me.Label10.TabIndex = 10007
        Me.Label10.Text = "A/FAMILIAR"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNoremunerativos
        '
        Me.txtNoremunerativos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.txtNoremunerativos.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtNoremunerativos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNoremunerativos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNoremunerativos.ForeColor = System.Drawing.Color.White
        Me.txtNoremunerativos.Location = New System.Drawing.Point(215, 460)
        Me.txtNoremunerativos.Name = "txtNoremunerativos"
        Me.txtNoremunerativos.Size = New System.Drawing.Size(105, 26)
        Me.txtNoremunerativos.TabIndex = 10004
        Me.txtNoremunerativos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(215, 444)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 42)
        Me.Label8.TabIndex = 10005
        Me.Label8.Text = "S/APORTES"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtRemunerativos
        '
        Me.txtRemunerativos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.txtRemunerativos.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtRemunerativos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRemunerativos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRemunerativos.ForeColor = System.Drawing.Color.White
        Me.txtRemunerativos.Location = New System.Drawing.Point(4, 460)
        Me.txtRemunerativos.Name = "txtRemunerativos"
        Me.txtRemunerativos.Size = New System.Drawing.Size(105, 26)
        Me.txtRemunerativos.TabIndex = 10002
        Me.txtRemunerativos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(4, 444)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 42)
        Me.Label7.TabIndex = 10003
        Me.Label7.Text = "C/APORTES"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LiquidacionToolStrip
        '
        Me.LiquidacionToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LiquidarToolStripButton1, Me.ToolStripSeparator6, Me.SalirToolStripButton2})
        Me.LiquidacionToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.LiquidacionToolStrip.Name = "LiquidacionToolStrip"
        Me.LiquidacionToolStrip.Size = New System.Drawing.Size(984, 25)
        Me.LiquidacionToolStrip.TabIndex = 10018
        Me.LiquidacionToolStrip.Text = "ToolStrip1"
        '
        'LiquidarToolStripButton1
        '
        Me.LiquidarToolStripButton1.Image = My.Resources.Resources.Media_01
        Me.LiquidarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LiquidarToolStripButton1.Name = "LiquidarToolStripButton1"
        Me.LiquidarToolStripButton1.Size = New System.Drawing.Size(79, 22)
        Me.LiquidarToolStripButton1.Text = "&Liquidar..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton2
        '
        Me.SalirToolStripButton2.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton2.Name = "SalirToolStripButton2"
        Me.SalirToolStripButton2.Size = New System.Drawing.Size(73, 22)
        Me.SalirToolStripButton2.Text = "&Cancelar"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PeriodoToolStripStatusLabel, Me.GrupoToolStripStatusLabel, Me.Status, Me.ToolStripProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 490)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 10019
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'PeriodoToolStripStatusLabel
        '
        Me.PeriodoToolStripStatusLabel.AutoSize = false
        Me.PeriodoToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.PeriodoToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.PeriodoToolStripStatusLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PeriodoToolStripStatusLabel.Name = "PeriodoToolStripStatusLabel"
        Me.PeriodoToolStripStatusLabel.Size = New System.Drawing.Size(300, 17)
        Me.PeriodoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GrupoToolStripStatusLabel
        '
        Me.GrupoToolStripStatusLabel.AutoSize = false
        Me.GrupoToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.GrupoToolStripStatusLabel.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right),System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.GrupoToolStripStatusLabel.Name = "GrupoToolStripStatusLabel"
        Me.GrupoToolStripStatusLabel.Size = New System.Drawing.Size(200, 17)
        Me.GrupoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Status
        '
        Me.Status.AutoSize = false
        Me.Status.BackColor = System.Drawing.SystemColors.Control
        Me.Status.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.Status.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(250, 17)
        Me.Status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripProgressBar
        '
        Me.ToolStripProgressBar.Name = "ToolStripProgressBar"
        Me.ToolStripProgressBar.Size = New System.Drawing.Size(240, 16)
        '
        'EdicionToolStrip
        '
        Me.EdicionToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrabarToolStripButton2, Me.NuevoToolStripButton, Me.ModificarToolStripButton, Me.BorrarToolStripButton, Me.ToolStripSeparator7, Me.CancelarToolStripButton3})
        Me.EdicionToolStrip.Location = New System.Drawing.Point(0, 25)
        Me.EdicionToolStrip.Name = "EdicionToolStrip"
        Me.EdicionToolStrip.Size = New System.Drawing.Size(984, 25)
        Me.EdicionToolStrip.TabIndex = 10020
        Me.EdicionToolStrip.Text = "ToolStrip2"
        Me.EdicionToolStrip.Visible = false
        '
        'GrabarToolStripButton2
        '
        Me.GrabarToolStripButton2.Image = My.Resources.Resources.disk_blue
        Me.GrabarToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrabarToolStripButton2.Name = "GrabarToolStripButton2"
        Me.GrabarToolStripButton2.Size = New System.Drawing.Size(62, 22)
        Me.GrabarToolStripButton2.Text = "&Grabar"
        '
        'NuevoToolStripButton
        '
        Me.NuevoToolStripButton.Image = CType(resources.GetObject("NuevoToolStripButton.Image"),System.Drawing.Image)
        Me.NuevoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton.Name = "NuevoToolStripButton"
        Me.NuevoToolStripButton.Size = New System.Drawing.Size(69, 22)
        Me.NuevoToolStripButton.Text = "&Agregar"
        '
        'ModificarToolStripButton
        '
        Me.ModificarToolStripButton.Image = CType(resources.GetObject("ModificarToolStripButton.Image"),System.Drawing.Image)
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
        Me.BorrarToolStripButton.Size = New System.Drawing.Size(60, 22)
        Me.BorrarToolStripButton.Text = "&Quitar"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'CancelarToolStripButton3
        '
        Me.CancelarToolStripButton3.Image = My.Resources.Resources.stopp
        Me.CancelarToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CancelarToolStripButton3.Name = "CancelarToolStripButton3"
        Me.CancelarToolStripButton3.Size = New System.Drawing.Size(73, 22)
        Me.CancelarToolStripButton3.Text = "&Cancelar"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.txtLegajo)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtFecha_liquidacion)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtNombre)
        Me.Panel1.Controls.Add(Me.txtNumero)
        Me.Panel1.Controls.Add(Me.cmdBuscarLegajo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(4, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(975, 42)
        Me.Panel1.TabIndex = 0
        '
        'cmdBuscarLegajo
        '
        Me.cmdBuscarLegajo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLegajo.BackgroundImage = CType(resources.GetObject("cmdBuscarLegajo.BackgroundImage"),System.Drawing.Image)
        Me.cmdBuscarLegajo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLegajo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLegajo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLegajo.ImageKey = "CP 09.ico"
        Me.cmdBuscarLegajo.Location = New System.Drawing.Point(168, 9)
        Me.cmdBuscarLegajo.Name = "cmdBuscarLegajo"
        Me.cmdBuscarLegajo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLegajo.TabIndex = 6
        Me.cmdBuscarLegajo.TabStop = false
        Me.cmdBuscarLegajo.UseVisualStyleBackColor = false
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(456, 209)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(120, 58)
        Me.cmdSalir.TabIndex = 10022
        Me.cmdSalir.Text = "cmdCancelar"
        Me.cmdSalir.UseVisualStyleBackColor = true
        '
        'GrabadoToolStrip2
        '
        Me.GrabadoToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActualizarToolStripButton1, Me.ToolStripSeparator1, Me.Salir2ToolStripButton2})
        Me.GrabadoToolStrip2.Location = New System.Drawing.Point(0, 25)
        Me.GrabadoToolStrip2.Name = "GrabadoToolStrip2"
        Me.GrabadoToolStrip2.Size = New System.Drawing.Size(984, 25)
        Me.GrabadoToolStrip2.TabIndex = 10023
        Me.GrabadoToolStrip2.Text = "ToolStrip1"
        Me.GrabadoToolStrip2.Visible = false
        '
        'ActualizarToolStripButton1
        '
        Me.ActualizarToolStripButton1.Image = My.Resources.Resources.pencil
        Me.ActualizarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ActualizarToolStripButton1.Name = "ActualizarToolStripButton1"
        Me.ActualizarToolStripButton1.Size = New System.Drawing.Size(79, 22)
        Me.ActualizarToolStripButton1.Text = "&Actualizar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'Salir2ToolStripButton2
        '
        Me.Salir2ToolStripButton2.Image = My.Resources.Resources.shell32_2211
        Me.Salir2ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Salir2ToolStripButton2.Name = "Salir2ToolStripButton2"
        Me.Salir2ToolStripButton2.Size = New System.Drawing.Size(49, 22)
        Me.Salir2ToolStripButton2.Text = "&Salir"
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 512)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip2.TabIndex = 10024
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(52, 19)
        Me.ToolStripStatusLabel1.Text = "ESC Salir"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(75, 19)
        Me.ToolStripStatusLabel2.Text = "F12 Liquidar"
        '
        'frmSJ_Movimientos_recibos_nuevo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 536)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.GrabadoToolStrip2)
        Me.Controls.Add(Me.txtSac)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNeto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtOtros)
        Me.Controls.Add(Me.Label121)
        Me.Controls.Add(Me.txtContribuciones)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtRetenciones)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtAsignacionesfamiliares)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtNoremunerativos)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtRemunerativos)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.EdicionToolStrip)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.LiquidacionToolStrip)
        Me.KeyPreview = true
        Me.Name = "frmSJ_Movimientos_recibos_nuevo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Liquidación individual"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit
        Me.LiquidacionToolStrip.ResumeLayout(false)
        Me.LiquidacionToolStrip.PerformLayout
        Me.StatusStrip1.ResumeLayout(false)
        Me.StatusStrip1.PerformLayout
        Me.EdicionToolStrip.ResumeLayout(false)
        Me.EdicionToolStrip.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.GrabadoToolStrip2.ResumeLayout(false)
        Me.GrabadoToolStrip2.PerformLayout
        Me.StatusStrip2.ResumeLayout(false)
        Me.StatusStrip2.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents cmdBuscarLegajo As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.Label
    Friend WithEvents txtLegajo As System.Windows.Forms.TextBox
    Friend WithEvents txtFecha_liquidacion As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSac As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNeto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtOtros As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents txtContribuciones As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtRetenciones As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtAsignacionesfamiliares As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNoremunerativos As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtRemunerativos As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LiquidacionToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents LiquidarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SalirToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents PeriodoToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GrupoToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents EdicionToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents GrabarToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CancelarToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ModificarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BorrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents GrabadoToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents Salir2ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ActualizarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dgcOrden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidad_impresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecio_impreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRemunerativos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNoremunerativos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAsignacionesFamiliares As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetenciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcContribuciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcOtros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecio2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidad2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCalculo_activo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCalculo_monto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCalculo_importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCalculo_porcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCalculo_precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCalculo_cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCalculo_valido As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
