<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Archivos_ganancias_tramos_imposicion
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
        Dim ListViewItem62 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "01", "ENERO"}, -1)
        Dim ListViewItem63 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "02", "FEBRERO"}, -1)
        Dim ListViewItem64 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "03", "MARZO"}, -1)
        Dim ListViewItem65 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "04", "ABRIL"}, -1)
        Dim ListViewItem66 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "05", "MAYO"}, -1)
        Dim ListViewItem67 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "06", "JUNIO"}, -1)
        Dim ListViewItem68 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "07", "JULIO"}, -1)
        Dim ListViewItem69 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "08", "AGOSTO"}, -1)
        Dim ListViewItem70 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "09", "SEPTIEMBRE"}, -1)
        Dim ListViewItem71 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "10", "OCTUBRE"}, -1)
        Dim ListViewItem72 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "11", "NOVIEMBRE"}, -1)
        Dim ListViewItem73 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "12", "DICIEMBRE"}, -1)
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEjercicio = New System.Windows.Forms.TextBox()
        Me.lv = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcRenglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcExcedente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdInicializarEjercicio = New System.Windows.Forms.Button()
        Me.cmdImportarAnterior = New System.Windows.Forms.Button()
        Me.cmdEliminarDatos = New System.Windows.Forms.Button()
        Me.cmdModificarTramo = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "EJERCICIO"
        '
        'txtEjercicio
        '
        Me.txtEjercicio.Location = New System.Drawing.Point(120, 19)
        Me.txtEjercicio.MaxLength = 4
        Me.txtEjercicio.Name = "txtEjercicio"
        Me.txtEjercicio.Size = New System.Drawing.Size(72, 20)
        Me.txtEjercicio.TabIndex = 1
        '
        'lv
        '
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lv.HideSelection = False
        Me.lv.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem62, ListViewItem63, ListViewItem64, ListViewItem65, ListViewItem66, ListViewItem67, ListViewItem68, ListViewItem69, ListViewItem70, ListViewItem71, ListViewItem72, ListViewItem73})
        Me.lv.Location = New System.Drawing.Point(15, 96)
        Me.lv.MultiSelect = False
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(192, 216)
        Me.lv.TabIndex = 1
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = ""
        Me.ColumnHeader3.Width = 120
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRenglon, Me.dgcHasta, Me.dgcMonto, Me.dgcPorcentaje, Me.dgcExcedente, Me.Column1})
        Me.dg.Location = New System.Drawing.Point(213, 96)
        Me.dg.MultiSelect = False
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(496, 216)
        Me.dg.TabIndex = 2
        '
        'dgcRenglon
        '
        Me.dgcRenglon.DataPropertyName = "RENGLON"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcRenglon.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcRenglon.HeaderText = "n"
        Me.dgcRenglon.Name = "dgcRenglon"
        Me.dgcRenglon.ReadOnly = True
        Me.dgcRenglon.Width = 30
        '
        'dgcHasta
        '
        Me.dgcHasta.DataPropertyName = "HASTA"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.dgcHasta.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcHasta.HeaderText = "HASTA"
        Me.dgcHasta.Name = "dgcHasta"
        Me.dgcHasta.ReadOnly = True
        '
        'dgcMonto
        '
        Me.dgcMonto.DataPropertyName = "MONTO"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.dgcMonto.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgcMonto.HeaderText = "MONTO"
        Me.dgcMonto.Name = "dgcMonto"
        Me.dgcMonto.ReadOnly = True
        '
        'dgcPorcentaje
        '
        Me.dgcPorcentaje.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.dgcPorcentaje.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgcPorcentaje.HeaderText = "PORCENTAJE"
        Me.dgcPorcentaje.Name = "dgcPorcentaje"
        Me.dgcPorcentaje.ReadOnly = True
        '
        'dgcExcedente
        '
        Me.dgcExcedente.DataPropertyName = "EXCEDENTE"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.dgcExcedente.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgcExcedente.HeaderText = "EXCEDENTE"
        Me.dgcExcedente.Name = "dgcExcedente"
        Me.dgcExcedente.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 1000
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtEjercicio)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(803, 47)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmdInicializarEjercicio
        '
        Me.cmdInicializarEjercicio.Location = New System.Drawing.Point(715, 236)
        Me.cmdInicializarEjercicio.Name = "cmdInicializarEjercicio"
        Me.cmdInicializarEjercicio.Size = New System.Drawing.Size(103, 42)
        Me.cmdInicializarEjercicio.TabIndex = 5
        Me.cmdInicializarEjercicio.Text = "Inicializar ejercicio"
        Me.cmdInicializarEjercicio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdInicializarEjercicio.UseVisualStyleBackColor = True
        '
        'cmdImportarAnterior
        '
        Me.cmdImportarAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportarAnterior.Location = New System.Drawing.Point(715, 96)
        Me.cmdImportarAnterior.Name = "cmdImportarAnterior"
        Me.cmdImportarAnterior.Size = New System.Drawing.Size(103, 53)
        Me.cmdImportarAnterior.TabIndex = 6
        Me.cmdImportarAnterior.Text = "Copiar desde el Ejercicio anterior"
        Me.cmdImportarAnterior.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarAnterior.UseVisualStyleBackColor = True
        '
        'cmdEliminarDatos
        '
        Me.cmdEliminarDatos.Location = New System.Drawing.Point(715, 189)
        Me.cmdEliminarDatos.Name = "cmdEliminarDatos"
        Me.cmdEliminarDatos.Size = New System.Drawing.Size(103, 42)
        Me.cmdEliminarDatos.TabIndex = 7
        Me.cmdEliminarDatos.Text = "&Eliminar los datos del Ejercicio"
        Me.cmdEliminarDatos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEliminarDatos.UseVisualStyleBackColor = True
        '
        'cmdModificarTramo
        '
        Me.cmdModificarTramo.Location = New System.Drawing.Point(715, 155)
        Me.cmdModificarTramo.Name = "cmdModificarTramo"
        Me.cmdModificarTramo.Size = New System.Drawing.Size(103, 31)
        Me.cmdModificarTramo.TabIndex = 8
        Me.cmdModificarTramo.Text = "&Modificar el tramo"
        Me.cmdModificarTramo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarTramo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SteelBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(830, 33)
        Me.Label2.TabIndex = 10083
        Me.Label2.Text = "TRAMOS DE IMPOSICION"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 325)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(830, 22)
        Me.StatusStrip1.TabIndex = 10084
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(715, 284)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(103, 28)
        Me.cmdSalir.TabIndex = 10085
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'frmSJ_Archivos_ganancias_tramos_imposicion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(830, 347)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdModificarTramo)
        Me.Controls.Add(Me.cmdEliminarDatos)
        Me.Controls.Add(Me.cmdImportarAnterior)
        Me.Controls.Add(Me.cmdInicializarEjercicio)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.lv)
        Me.KeyPreview = True
        Me.Name = "frmSJ_Archivos_ganancias_tramos_imposicion"
        Me.Text = "Tramos de imposición"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEjercicio As System.Windows.Forms.TextBox
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdInicializarEjercicio As System.Windows.Forms.Button
    Friend WithEvents cmdImportarAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdEliminarDatos As System.Windows.Forms.Button
    Friend WithEvents cmdModificarTramo As System.Windows.Forms.Button
    Friend WithEvents dgcRenglon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHasta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMonto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcExcedente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
End Class
