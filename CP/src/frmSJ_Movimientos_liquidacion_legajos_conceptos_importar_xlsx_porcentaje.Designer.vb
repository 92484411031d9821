<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_porcentaje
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
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcOk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcImporteLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcError = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(873, 509)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(99, 28)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.Location = New System.Drawing.Point(768, 509)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(99, 28)
        Me.cmdGrabar.TabIndex = 5
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcOk, Me.dgcImporteLegajo, Me.dgcImporteNombre, Me.dgcImporteImporte, Me.dgcImporteComentarios, Me.dgcError})
        Me.dg.Location = New System.Drawing.Point(12, 12)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(960, 491)
        Me.dg.TabIndex = 8
        '
        'dgcOk
        '
        Me.dgcOk.DataPropertyName = "OK"
        Me.dgcOk.HeaderText = "OK"
        Me.dgcOk.Name = "dgcOk"
        Me.dgcOk.ReadOnly = True
        Me.dgcOk.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcOk.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcOk.Width = 60
        '
        'dgcImporteLegajo
        '
        Me.dgcImporteLegajo.DataPropertyName = "LEGAJO"
        Me.dgcImporteLegajo.HeaderText = "LEGAJO"
        Me.dgcImporteLegajo.Name = "dgcImporteLegajo"
        Me.dgcImporteLegajo.ReadOnly = True
        '
        'dgcImporteNombre
        '
        Me.dgcImporteNombre.DataPropertyName = "NOMBRE"
        Me.dgcImporteNombre.HeaderText = "NOMBRE"
        Me.dgcImporteNombre.Name = "dgcImporteNombre"
        Me.dgcImporteNombre.ReadOnly = True
        Me.dgcImporteNombre.Width = 250
        '
        'dgcImporteImporte
        '
        Me.dgcImporteImporte.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "#,##0.00########"
        Me.dgcImporteImporte.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcImporteImporte.HeaderText = "PORCENTAJE"
        Me.dgcImporteImporte.Name = "dgcImporteImporte"
        Me.dgcImporteImporte.ReadOnly = True
        '
        'dgcImporteComentarios
        '
        Me.dgcImporteComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcImporteComentarios.HeaderText = "COMENTARIOS"
        Me.dgcImporteComentarios.Name = "dgcImporteComentarios"
        Me.dgcImporteComentarios.ReadOnly = True
        Me.dgcImporteComentarios.Width = 350
        '
        'dgcError
        '
        Me.dgcError.DataPropertyName = "ERROR"
        Me.dgcError.HeaderText = "ERROR"
        Me.dgcError.Name = "dgcError"
        Me.dgcError.ReadOnly = True
        Me.dgcError.Width = 500
        '
        'frmLegajosConceptosFijosPorConcepto_importar_porcentaje_xlsx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Name = "frmLegajosConceptosFijosPorConcepto_importar_porcentaje_xlsx"
        Me.Text = "Importar desde Microsoft Excel"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents dgcOk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcImporteLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporteNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporteImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporteComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcError As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
