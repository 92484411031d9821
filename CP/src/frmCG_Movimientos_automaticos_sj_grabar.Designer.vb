<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCG_Movimientos_automaticos_sj_grabar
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
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.cmdBuscarPeriodo = New System.Windows.Forms.Button()
        Me.cmdCalculos = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dgcNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTotal_debe = New System.Windows.Forms.Label()
        Me.txtTotal_haber = New System.Windows.Forms.Label()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Text = "PERIODO"
        Me.Label1.Name = "Label1"
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(80, 9)
        Me.txtPeriodo.Mask = "00/0000"
        Me.txtPeriodo.Size = New System.Drawing.Size(60, 20)
        Me.txtPeriodo.TabIndex = 0
        Me.txtPeriodo.Name = "txtPeriodo"
        '
        'cmdBuscarPeriodo
        '
        Me.cmdBuscarPeriodo.Location = New System.Drawing.Point(145, 8)
        Me.cmdBuscarPeriodo.Size = New System.Drawing.Size(30, 28)
        Me.cmdBuscarPeriodo.Text = "..."
        Me.cmdBuscarPeriodo.UseVisualStyleBackColor = True
        Me.cmdBuscarPeriodo.TabIndex = 1
        Me.cmdBuscarPeriodo.Name = "cmdBuscarPeriodo"
        '
        'cmdCalculos
        '
        Me.cmdCalculos.Location = New System.Drawing.Point(190, 7)
        Me.cmdCalculos.Size = New System.Drawing.Size(105, 28)
        Me.cmdCalculos.Text = "C&álculos"
        Me.cmdCalculos.UseVisualStyleBackColor = True
        Me.cmdCalculos.TabIndex = 2
        Me.cmdCalculos.Name = "cmdCalculos"
        '
        'dg1
        '
        Me.dg1.AutoGenerateColumns = False
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(0, 40)
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(900, 180)
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcNumero, Me.Column1, Me.Column2})
        Me.dg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg1.TabIndex = 3
        Me.dg1.Name = "dg1"
        '
        'dgcNumero
        '
        Me.dgcNumero.DataPropertyName = "NUMERO"
        Me.dgcNumero.HeaderText = "NUMERO"
        Me.dgcNumero.ReadOnly = True
        Me.dgcNumero.Width = 80
        Me.dgcNumero.Name = "dgcNumero"
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "FECHA"
        Me.Column1.HeaderText = "FECHA"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 90
        Me.Column1.DefaultCellStyle.Format = "d"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "DESCRIPCION"
        Me.Column2.HeaderText = "DESCRIPCION"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 700
        Me.Column2.Name = "Column2"
        '
        'dg2
        '
        Me.dg2.AutoGenerateColumns = False
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Location = New System.Drawing.Point(0, 226)
        Me.dg2.ReadOnly = True
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(900, 250)
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.dg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg2.TabIndex = 4
        Me.dg2.Name = "dg2"
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "CODIGO"
        Me.Column3.HeaderText = "CODIGO"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 120
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "DESCRIPCION"
        Me.Column4.HeaderText = "DESCRIPCION"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 480
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "IMPORTE_DEBE"
        Me.Column5.HeaderText = "DEBE"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 130
        Me.Column5.DefaultCellStyle.Format = "N2"
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "IMPORTE_HABER"
        Me.Column6.HeaderText = "HABER"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 130
        Me.Column6.DefaultCellStyle.Format = "N2"
        Me.Column6.Name = "Column6"
        '
        'txtTotal_debe
        '
        Me.txtTotal_debe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_debe.Location = New System.Drawing.Point(420, 486)
        Me.txtTotal_debe.Size = New System.Drawing.Size(130, 16)
        Me.txtTotal_debe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtTotal_debe.Name = "txtTotal_debe"
        '
        'txtTotal_haber
        '
        Me.txtTotal_haber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_haber.Location = New System.Drawing.Point(555, 486)
        Me.txtTotal_haber.Size = New System.Drawing.Size(130, 16)
        Me.txtTotal_haber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtTotal_haber.Name = "txtTotal_haber"
        '
        'cmdImprimir
        '
        Me.cmdImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimir.Location = New System.Drawing.Point(560, 510)
        Me.cmdImprimir.Size = New System.Drawing.Size(105, 28)
        Me.cmdImprimir.Text = "&Imprimir"
        Me.cmdImprimir.UseVisualStyleBackColor = True
        Me.cmdImprimir.TabIndex = 5
        Me.cmdImprimir.Name = "cmdImprimir"
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.Location = New System.Drawing.Point(671, 510)
        Me.cmdGrabar.Size = New System.Drawing.Size(105, 28)
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.UseVisualStyleBackColor = True
        Me.cmdGrabar.TabIndex = 6
        Me.cmdGrabar.Name = "cmdGrabar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.Location = New System.Drawing.Point(782, 510)
        Me.cmdCancelar.Size = New System.Drawing.Size(105, 28)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.TabIndex = 7
        Me.cmdCancelar.Name = "cmdCancelar"
        '
        'frmCG_Movimientos_automaticos_sj_grabar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(900, 550)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.cmdBuscarPeriodo)
        Me.Controls.Add(Me.cmdCalculos)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.txtTotal_debe)
        Me.Controls.Add(Me.txtTotal_haber)
        Me.Controls.Add(Me.cmdImprimir)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.KeyPreview = True
        Me.Name = "frmCG_Movimientos_automaticos_sj_grabar"
        Me.Text = "Asientos automáticos de sueldos y jornales"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdBuscarPeriodo As System.Windows.Forms.Button
    Friend WithEvents cmdCalculos As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgcNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtTotal_debe As System.Windows.Forms.Label
    Friend WithEvents txtTotal_haber As System.Windows.Forms.Label
    Friend WithEvents cmdImprimir As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
