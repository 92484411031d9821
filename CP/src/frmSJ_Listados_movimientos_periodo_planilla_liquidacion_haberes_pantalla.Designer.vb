<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Listados_movimientos_periodo_planilla_liquidacion_haberes_pantalla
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cmdSalir = New System.Windows.Forms.Button
        Me.dg = New System.Windows.Forms.DataGridView
        Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcCuil = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcTotal_remunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcTotal_sac = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcTotal_no_remunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcTotal_asignacion_familiar = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcTotal_retencion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcTotal_neto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lv = New System.Windows.Forms.ListView
        Me.lvc = New System.Windows.Forms.ColumnHeader
        Me.lvcCodigo_area = New System.Windows.Forms.ColumnHeader
        Me.lvcDescripcion_area = New System.Windows.Forms.ColumnHeader
        Me.lvcCodigo_particion = New System.Windows.Forms.ColumnHeader
        Me.lvcDescripcion_particion = New System.Windows.Forms.ColumnHeader
        Me.lvcNumero_planilla = New System.Windows.Forms.ColumnHeader
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(0, 700)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(75, 23)
        Me.cmdSalir.TabIndex = 113
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcLegajo, Me.dgcNombre, Me.dgcCuil, Me.dgcTotal_remunerativo, Me.dgcTotal_sac, Me.dgcTotal_no_remunerativo, Me.dgcTotal_asignacion_familiar, Me.dgcTotal_retencion, Me.dgcTotal_neto})
        Me.dg.Location = New System.Drawing.Point(6, 112)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(973, 425)
        Me.dg.TabIndex = 114
        '
        'dgcLegajo
        '
        Me.dgcLegajo.DataPropertyName = "LEGAJO"
        Me.dgcLegajo.HeaderText = "LEGAJO"
        Me.dgcLegajo.Name = "dgcLegajo"
        Me.dgcLegajo.ReadOnly = True
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 200
        '
        'dgcCuil
        '
        Me.dgcCuil.DataPropertyName = "CUIL"
        Me.dgcCuil.HeaderText = "CUIL"
        Me.dgcCuil.Name = "dgcCuil"
        Me.dgcCuil.ReadOnly = True
        '
        'dgcTotal_remunerativo
        '
        Me.dgcTotal_remunerativo.DataPropertyName = "TOTAL_REMUNERATIVO"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "#,###,##0.00"
        Me.dgcTotal_remunerativo.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcTotal_remunerativo.HeaderText = "TOTAL REMUNERATIVOS"
        Me.dgcTotal_remunerativo.Name = "dgcTotal_remunerativo"
        Me.dgcTotal_remunerativo.ReadOnly = True
        Me.dgcTotal_remunerativo.Width = 110
        '
        'dgcTotal_sac
        '
        Me.dgcTotal_sac.DataPropertyName = "TOTAL_SAC"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "#,###,##0.00"
        Me.dgcTotal_sac.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcTotal_sac.HeaderText = "TOTAL SAC"
        Me.dgcTotal_sac.Name = "dgcTotal_sac"
        Me.dgcTotal_sac.ReadOnly = True
        '
        'dgcTotal_no_remunerativo
        '
        Me.dgcTotal_no_remunerativo.DataPropertyName = "TOTAL_NO_REMUNERATIVO"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "#,###,##0.00"
        Me.dgcTotal_no_remunerativo.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcTotal_no_remunerativo.HeaderText = "TOTAL NO REMUNERATIVOS"
        Me.dgcTotal_no_remunerativo.Name = "dgcTotal_no_remunerativo"
        Me.dgcTotal_no_remunerativo.ReadOnly = True
        Me.dgcTotal_no_remunerativo.Width = 110
        '
        'dgcTotal_asignacion_familiar
        '
        Me.dgcTotal_asignacion_familiar.DataPropertyName = "TOTAL_ASIGNACION_FAMILIAR"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "#,###,##0.00"
        Me.dgcTotal_asignacion_familiar.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcTotal_asignacion_familiar.HeaderText = "TOTAL ASIGNACION FAMILIAR"
        Me.dgcTotal_asignacion_familiar.Name = "dgcTotal_asignacion_familiar"
        Me.dgcTotal_asignacion_familiar.ReadOnly = True
        Me.dgcTotal_asignacion_familiar.Width = 110
        '
        'dgcTotal_retencion
        '
        Me.dgcTotal_retencion.DataPropertyName = "TOTAL_RETENCION"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "#,###,##0.00"
        Me.dgcTotal_retencion.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcTotal_retencion.HeaderText = "TOTAL DESCUENTOS"
        Me.dgcTotal_retencion.Name = "dgcTotal_retencion"
        Me.dgcTotal_retencion.ReadOnly = True
        '
        'dgcTotal_neto
        '
        Me.dgcTotal_neto.DataPropertyName = "NETO"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "#,###,##0.00"
        Me.dgcTotal_neto.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcTotal_neto.HeaderText = "TOTAL NETO"
        Me.dgcTotal_neto.Name = "dgcTotal_neto"
        Me.dgcTotal_neto.ReadOnly = True
        '
        'lv
        '
        Me.lv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvc, Me.lvcCodigo_area, Me.lvcDescripcion_area, Me.lvcCodigo_particion, Me.lvcDescripcion_particion, Me.lvcNumero_planilla})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(6, 12)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(973, 94)
        Me.lv.TabIndex = 157
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'lvc
        '
        Me.lvc.Text = ""
        Me.lvc.Width = 30
        '
        'lvcCodigo_area
        '
        Me.lvcCodigo_area.Text = "CODIGO"
        Me.lvcCodigo_area.Width = 100
        '
        'lvcDescripcion_area
        '
        Me.lvcDescripcion_area.Text = "DESCRIPCION"
        Me.lvcDescripcion_area.Width = 400
        '
        'lvcCodigo_particion
        '
        Me.lvcCodigo_particion.Text = "PARTICION"
        Me.lvcCodigo_particion.Width = 0
        '
        'lvcDescripcion_particion
        '
        Me.lvcDescripcion_particion.Text = "PARTICION"
        Me.lvcDescripcion_particion.Width = 200
        '
        'lvcNumero_planilla
        '
        Me.lvcNumero_planilla.Text = "Nº DE PALNILLA"
        Me.lvcNumero_planilla.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcNumero_planilla.Width = 100
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 158
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(62, 19)
        Me.ToolStripStatusLabel1.Text = "ESC->Salir"
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(82, 19)
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: 0"
        '
        'frmListados_movimientos_periodo_planilla_liquidacion_haberes_pantalla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lv)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.cmdSalir)
        Me.Name = "frmListados_movimientos_periodo_planilla_liquidacion_haberes_pantalla"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Planilla de liquidación de haberes"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents lvc As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCodigo_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcDescripcion_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lvcCodigo_particion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcNumero_planilla As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcDescripcion_particion As System.Windows.Forms.ColumnHeader
    Friend WithEvents dgcLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCuil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTotal_remunerativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTotal_sac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTotal_no_remunerativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTotal_asignacion_familiar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTotal_retencion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTotal_neto As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
