<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCG_Archivos_tabla_indices_ipc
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
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcAnio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCoeficiente_ipc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.GrabarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprtarTablaIndicesToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalcularCoeficientesToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtMes_cierre = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BarraToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcAnio, Me.dgcMes, Me.Column1, Me.Column2, Me.dgcCoeficiente_ipc})
        Me.dg.Location = New System.Drawing.Point(0, 63)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(800, 360)
        Me.dg.TabIndex = 0
        '
        'dgcAnio
        '
        Me.dgcAnio.DataPropertyName = "ANIO"
        Me.dgcAnio.HeaderText = "ANIO"
        Me.dgcAnio.Name = "dgcAnio"
        Me.dgcAnio.ReadOnly = True
        Me.dgcAnio.Visible = False
        '
        'dgcMes
        '
        Me.dgcMes.DataPropertyName = "MES"
        Me.dgcMes.HeaderText = "MES"
        Me.dgcMes.Name = "dgcMes"
        Me.dgcMes.ReadOnly = True
        Me.dgcMes.Visible = False
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "PERIODO"
        Me.Column1.HeaderText = "PERIODO"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "IPC"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "#,###,##0.0000"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column2.HeaderText = "IPC"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'dgcCoeficiente_ipc
        '
        Me.dgcCoeficiente_ipc.DataPropertyName = "COEF_IPC"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "0.0000"
        Me.dgcCoeficiente_ipc.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgcCoeficiente_ipc.HeaderText = "COEFICIENTE"
        Me.dgcCoeficiente_ipc.Name = "dgcCoeficiente_ipc"
        Me.dgcCoeficiente_ipc.ReadOnly = True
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
        Me.txtTitulo.Size = New System.Drawing.Size(800, 35)
        Me.txtTitulo.TabIndex = 17
        Me.txtTitulo.Text = "INDICES DE PRECIO"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrabarToolStripButton1, Me.ToolStripSeparator5, Me.BorrarToolStripButton1, Me.ToolStripSeparator2, Me.ImprtarTablaIndicesToolStripButton1, Me.ToolStripSeparator4, Me.CalcularCoeficientesToolStripButton1, Me.ToolStripSeparator3, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 35)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(800, 25)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'GrabarToolStripButton1
        '
        Me.GrabarToolStripButton1.Image = My.Resources.Resources.disk_blue
        Me.GrabarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrabarToolStripButton1.Name = "GrabarToolStripButton1"
        Me.GrabarToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.GrabarToolStripButton1.Text = "&Grabar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarToolStripButton1
        '
        Me.BorrarToolStripButton1.Image = My.Resources.Resources.delete
        Me.BorrarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton1.Name = "BorrarToolStripButton1"
        Me.BorrarToolStripButton1.Size = New System.Drawing.Size(59, 22)
        Me.BorrarToolStripButton1.Text = "&Borrar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ImprtarTablaIndicesToolStripButton1
        '
        Me.ImprtarTablaIndicesToolStripButton1.Image = My.Resources.Resources.folder_view
        Me.ImprtarTablaIndicesToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImprtarTablaIndicesToolStripButton1.Name = "ImprtarTablaIndicesToolStripButton1"
        Me.ImprtarTablaIndicesToolStripButton1.Size = New System.Drawing.Size(85, 22)
        Me.ImprtarTablaIndicesToolStripButton1.Text = "&Importar ..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'CalcularCoeficientesToolStripButton1
        '
        Me.CalcularCoeficientesToolStripButton1.Image = My.Resources.Resources.calculator
        Me.CalcularCoeficientesToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CalcularCoeficientesToolStripButton1.Name = "CalcularCoeficientesToolStripButton1"
        Me.CalcularCoeficientesToolStripButton1.Size = New System.Drawing.Size(148, 22)
        Me.CalcularCoeficientesToolStripButton1.Text = "Cálcular coeficientes ..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel, Me.ToolStripStatusLabel3, Me.txtMes_cierre, Me.BarraToolStripProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 426)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(800, 24)
        Me.StatusStrip1.TabIndex = 19
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel2.Text = "ESC -> Salir"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(73, 19)
        Me.ToolStripStatusLabel1.Text = "REGISTROS "
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.AutoSize = False
        Me.RegistrosToolStripStatusLabel.BackColor = System.Drawing.Color.White
        Me.RegistrosToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(100, 19)
        Me.RegistrosToolStripStatusLabel.Text = "0"
        Me.RegistrosToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(94, 19)
        Me.ToolStripStatusLabel3.Text = "MES DE CIERRE "
        '
        'txtMes_cierre
        '
        Me.txtMes_cierre.AutoSize = False
        Me.txtMes_cierre.BackColor = System.Drawing.Color.White
        Me.txtMes_cierre.Name = "txtMes_cierre"
        Me.txtMes_cierre.Size = New System.Drawing.Size(70, 19)
        Me.txtMes_cierre.Text = "__/____"
        Me.txtMes_cierre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BarraToolStripProgressBar
        '
        Me.BarraToolStripProgressBar.Name = "BarraToolStripProgressBar"
        Me.BarraToolStripProgressBar.Size = New System.Drawing.Size(100, 18)
        Me.BarraToolStripProgressBar.Visible = False
        '
        'frmCG_Archivos_tabla_indices_ipc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.dg)
        Me.Name = "frmCG_Archivos_tabla_indices_ipc"
        Me.Text = "Indices de precio al consumidor"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ImprtarTablaIndicesToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BarraToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents GrabarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CalcularCoeficientesToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtMes_cierre As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgcAnio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCoeficiente_ipc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
