<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_movimientos_diario_pantalla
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
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTotal_debe = New System.Windows.Forms.Label()
        Me.txtTotal_haber = New System.Windows.Forms.Label()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AutoGenerateColumns = False
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Location = New System.Drawing.Point(0, 0)
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersVisible = False
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(900, 450)
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.TabIndex = 0
        Me.dg.Name = "dg"
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "NUMERO"
        Me.Column1.HeaderText = "NUMERO"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 70
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "FECHA"
        Me.Column2.HeaderText = "FECHA"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        Me.Column2.DefaultCellStyle.Format = "d"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "DESCRIPCION"
        Me.Column3.HeaderText = "ASIENTO"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 230
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "CODIGO_CUENTA"
        Me.Column4.HeaderText = "CUENTA"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 100
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "DESCRIPCION_CUENTA"
        Me.Column5.HeaderText = "DESCRIPCION CUENTA"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 180
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "IMPORTE_DEBE"
        Me.Column6.HeaderText = "DEBE"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 110
        Me.Column6.DefaultCellStyle.Format = "N2"
        Me.Column6.Name = "Column6"
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "IMPORTE_HABER"
        Me.Column7.HeaderText = "HABER"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 110
        Me.Column7.DefaultCellStyle.Format = "N2"
        Me.Column7.Name = "Column7"
        '
        'txtTotal_debe
        '
        Me.txtTotal_debe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_debe.Location = New System.Drawing.Point(560, 462)
        Me.txtTotal_debe.Size = New System.Drawing.Size(130, 16)
        Me.txtTotal_debe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtTotal_debe.Name = "txtTotal_debe"
        '
        'txtTotal_haber
        '
        Me.txtTotal_haber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_haber.Location = New System.Drawing.Point(690, 462)
        Me.txtTotal_haber.Size = New System.Drawing.Size(130, 16)
        Me.txtTotal_haber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtTotal_haber.Name = "txtTotal_haber"
        '
        'frmListados_movimientos_diario_pantalla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.txtTotal_debe)
        Me.Controls.Add(Me.txtTotal_haber)
        Me.KeyPreview = True
        Me.Name = "frmListados_movimientos_diario_pantalla"
        Me.Text = "Libro diario"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtTotal_debe As System.Windows.Forms.Label
    Friend WithEvents txtTotal_haber As System.Windows.Forms.Label
End Class
