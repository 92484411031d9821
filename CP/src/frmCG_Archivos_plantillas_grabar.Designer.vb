<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCG_Archivos_plantillas_grabar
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "NOMBRE"
        Me.Label1.Name = "Label1"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(90, 12)
        Me.txtNombre.Size = New System.Drawing.Size(300, 20)
        Me.txtNombre.MaxLength = 40
        Me.txtNombre.TabIndex = 0
        Me.txtNombre.Name = "txtNombre"
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Location = New System.Drawing.Point(400, 10)
        Me.cmdNuevo.Size = New System.Drawing.Size(70, 28)
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdNuevo.UseVisualStyleBackColor = True
        Me.cmdNuevo.TabIndex = 1
        Me.cmdNuevo.Name = "cmdNuevo"
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(475, 10)
        Me.cmdModificar.Size = New System.Drawing.Size(75, 28)
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.UseVisualStyleBackColor = True
        Me.cmdModificar.TabIndex = 2
        Me.cmdModificar.Name = "cmdModificar"
        '
        'cmdBorrar
        '
        Me.cmdBorrar.Location = New System.Drawing.Point(555, 10)
        Me.cmdBorrar.Size = New System.Drawing.Size(70, 28)
        Me.cmdBorrar.Text = "&Borrar"
        Me.cmdBorrar.UseVisualStyleBackColor = True
        Me.cmdBorrar.TabIndex = 3
        Me.cmdBorrar.Name = "cmdBorrar"
        '
        'dg
        '
        Me.dg.AutoGenerateColumns = False
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Location = New System.Drawing.Point(0, 45)
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersVisible = False
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(640, 310)
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcNombre, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.TabIndex = 4
        Me.dg.Name = "dg"
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "CAMPO"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 200
        Me.dgcNombre.Name = "dgcNombre"
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "CODIGO_CUENTA"
        Me.Column2.HeaderText = "CUENTA"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 110
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "TIPO_IMPUTACION"
        Me.Column3.HeaderText = "IMPUTACION"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 80
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "IMPORTE_INICIAL"
        Me.Column4.HeaderText = "IMPORTE INICIAL"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 110
        Me.Column4.DefaultCellStyle.Format = "N2"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "ORDEN"
        Me.Column5.HeaderText = "ORDEN"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 60
        Me.Column5.Name = "Column5"
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.Location = New System.Drawing.Point(412, 364)
        Me.cmdGrabar.Size = New System.Drawing.Size(105, 28)
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.UseVisualStyleBackColor = True
        Me.cmdGrabar.TabIndex = 5
        Me.cmdGrabar.Name = "cmdGrabar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.Location = New System.Drawing.Point(523, 364)
        Me.cmdCancelar.Size = New System.Drawing.Size(105, 28)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Name = "cmdCancelar"
        '
        'frmCG_Archivos_plantillas_grabar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.cmdNuevo)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdBorrar)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.KeyPreview = True
        Me.Name = "frmCG_Archivos_plantillas_grabar"
        Me.Text = "Plantilla"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdBorrar As System.Windows.Forms.Button
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
