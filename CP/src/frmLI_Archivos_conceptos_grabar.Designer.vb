<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Archivos_conceptos_grabar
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
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.txtLongitud_descripcion = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTipo_porcentaje_iva = New System.Windows.Forms.ComboBox()
        Me.txtTipo_credito_fiscal_iva = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtRegistro_actividad = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCodigo_cuenta_compras = New System.Windows.Forms.TextBox()
        Me.cmdBuscarCuentaCompras = New System.Windows.Forms.Button()
        Me.txtDescripcion_cuenta_compras = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCodigo_cuenta_ventas = New System.Windows.Forms.TextBox()
        Me.cmdBuscarCuentaVentas = New System.Windows.Forms.Button()
        Me.txtDescripcion_cuenta_ventas = New System.Windows.Forms.Label()
        Me.txtTipo_debito_fiscal_iva = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(130, 40)
        Me.txtCodigo.MaxLength = 12
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(100, 20)
        Me.txtCodigo.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(12, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "DESCRIPCION"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(12, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "CODIGO"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDescripcion.Location = New System.Drawing.Point(130, 69)
        Me.txtDescripcion.MaxLength = 50
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescripcion.Size = New System.Drawing.Size(478, 20)
        Me.txtDescripcion.TabIndex = 1
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 419)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(626, 24)
        Me.StatusStrip1.TabIndex = 10071
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(95, 19)
        Me.ToolStripStatusLabel2.Text = "F12 -> Terminar"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdGrabar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 372)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(626, 47)
        Me.Panel1.TabIndex = 10072
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(503, 10)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(105, 28)
        Me.cmdCancelar.TabIndex = 11
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGrabar.Location = New System.Drawing.Point(392, 10)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(105, 28)
        Me.cmdGrabar.TabIndex = 10
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'txtTitulo
        '
        Me.txtTitulo.BackColor = System.Drawing.Color.SteelBlue
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.ForeColor = System.Drawing.Color.White
        Me.txtTitulo.Location = New System.Drawing.Point(0, 0)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(626, 30)
        Me.txtTitulo.TabIndex = 10108
        Me.txtTitulo.Text = "CONCEPTO"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLongitud_descripcion
        '
        Me.txtLongitud_descripcion.Location = New System.Drawing.Point(476, 46)
        Me.txtLongitud_descripcion.Name = "txtLongitud_descripcion"
        Me.txtLongitud_descripcion.Size = New System.Drawing.Size(116, 20)
        Me.txtLongitud_descripcion.TabIndex = 10109
        Me.txtLongitud_descripcion.Text = "0/255"
        Me.txtLongitud_descripcion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(7, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 10110
        Me.Label4.Text = "IVA"
        '
        'txtTipo_porcentaje_iva
        '
        Me.txtTipo_porcentaje_iva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_porcentaje_iva.FormattingEnabled = True
        Me.txtTipo_porcentaje_iva.Location = New System.Drawing.Point(125, 56)
        Me.txtTipo_porcentaje_iva.Name = "txtTipo_porcentaje_iva"
        Me.txtTipo_porcentaje_iva.Size = New System.Drawing.Size(453, 21)
        Me.txtTipo_porcentaje_iva.TabIndex = 2
        '
        'txtTipo_credito_fiscal_iva
        '
        Me.txtTipo_credito_fiscal_iva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_credito_fiscal_iva.FormattingEnabled = True
        Me.txtTipo_credito_fiscal_iva.Location = New System.Drawing.Point(147, 193)
        Me.txtTipo_credito_fiscal_iva.Name = "txtTipo_credito_fiscal_iva"
        Me.txtTipo_credito_fiscal_iva.Size = New System.Drawing.Size(433, 21)
        Me.txtTipo_credito_fiscal_iva.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(9, 196)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 13)
        Me.Label3.TabIndex = 10112
        Me.Label3.Text = "TIPO CREDITO FISC. IVA"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(7, 87)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 13)
        Me.Label14.TabIndex = 10185
        Me.Label14.Text = "ACTIVIDAD"
        '
        'txtRegistro_actividad
        '
        Me.txtRegistro_actividad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtRegistro_actividad.FormattingEnabled = True
        Me.txtRegistro_actividad.Location = New System.Drawing.Point(125, 84)
        Me.txtRegistro_actividad.Name = "txtRegistro_actividad"
        Me.txtRegistro_actividad.Size = New System.Drawing.Size(453, 21)
        Me.txtRegistro_actividad.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(7, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(571, 23)
        Me.Label5.TabIndex = 10186
        Me.Label5.Text = "El tipo de crédito fiscal permitirá clasificar los conceptos de gastos para la ge" & _
    "neración de F.2002"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(12, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 10188
        Me.Label7.Text = "COMPRAS"
        '
        'txtCodigo_cuenta_compras
        '
        Me.txtCodigo_cuenta_compras.Location = New System.Drawing.Point(130, 50)
        Me.txtCodigo_cuenta_compras.MaxLength = 12
        Me.txtCodigo_cuenta_compras.Name = "txtCodigo_cuenta_compras"
        Me.txtCodigo_cuenta_compras.Size = New System.Drawing.Size(100, 20)
        Me.txtCodigo_cuenta_compras.TabIndex = 6
        '
        'cmdBuscarCuentaCompras
        '
        Me.cmdBuscarCuentaCompras.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCuentaCompras.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarCuentaCompras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCuentaCompras.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCuentaCompras.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCuentaCompras.ImageKey = "CP 09.ico"
        Me.cmdBuscarCuentaCompras.Location = New System.Drawing.Point(236, 52)
        Me.cmdBuscarCuentaCompras.Name = "cmdBuscarCuentaCompras"
        Me.cmdBuscarCuentaCompras.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCuentaCompras.TabIndex = 10190
        Me.cmdBuscarCuentaCompras.TabStop = False
        Me.cmdBuscarCuentaCompras.UseVisualStyleBackColor = False
        '
        'txtDescripcion_cuenta_compras
        '
        Me.txtDescripcion_cuenta_compras.Location = New System.Drawing.Point(263, 53)
        Me.txtDescripcion_cuenta_compras.Name = "txtDescripcion_cuenta_compras"
        Me.txtDescripcion_cuenta_compras.Size = New System.Drawing.Size(332, 23)
        Me.txtDescripcion_cuenta_compras.TabIndex = 10191
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(12, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 10192
        Me.Label8.Text = "VENTAS"
        '
        'txtCodigo_cuenta_ventas
        '
        Me.txtCodigo_cuenta_ventas.Location = New System.Drawing.Point(130, 76)
        Me.txtCodigo_cuenta_ventas.MaxLength = 12
        Me.txtCodigo_cuenta_ventas.Name = "txtCodigo_cuenta_ventas"
        Me.txtCodigo_cuenta_ventas.Size = New System.Drawing.Size(100, 20)
        Me.txtCodigo_cuenta_ventas.TabIndex = 7
        '
        'cmdBuscarCuentaVentas
        '
        Me.cmdBuscarCuentaVentas.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCuentaVentas.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarCuentaVentas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCuentaVentas.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCuentaVentas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCuentaVentas.ImageKey = "CP 09.ico"
        Me.cmdBuscarCuentaVentas.Location = New System.Drawing.Point(236, 76)
        Me.cmdBuscarCuentaVentas.Name = "cmdBuscarCuentaVentas"
        Me.cmdBuscarCuentaVentas.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCuentaVentas.TabIndex = 10194
        Me.cmdBuscarCuentaVentas.TabStop = False
        Me.cmdBuscarCuentaVentas.UseVisualStyleBackColor = False
        '
        'txtDescripcion_cuenta_ventas
        '
        Me.txtDescripcion_cuenta_ventas.Location = New System.Drawing.Point(263, 73)
        Me.txtDescripcion_cuenta_ventas.Name = "txtDescripcion_cuenta_ventas"
        Me.txtDescripcion_cuenta_ventas.Size = New System.Drawing.Size(332, 23)
        Me.txtDescripcion_cuenta_ventas.TabIndex = 10195
        '
        'txtTipo_debito_fiscal_iva
        '
        Me.txtTipo_debito_fiscal_iva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_debito_fiscal_iva.FormattingEnabled = True
        Me.txtTipo_debito_fiscal_iva.Location = New System.Drawing.Point(147, 165)
        Me.txtTipo_debito_fiscal_iva.Name = "txtTipo_debito_fiscal_iva"
        Me.txtTipo_debito_fiscal_iva.Size = New System.Drawing.Size(433, 21)
        Me.txtTipo_debito_fiscal_iva.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(9, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 13)
        Me.Label9.TabIndex = 10197
        Me.Label9.Text = "TIPO DEBITO FISC. IVA"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(13, 95)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(599, 263)
        Me.TabControl1.TabIndex = 2
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtTipo_porcentaje_iva)
        Me.TabPage1.Controls.Add(Me.txtTipo_debito_fiscal_iva)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtRegistro_actividad)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtTipo_credito_fiscal_iva)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(591, 237)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.txtDescripcion_cuenta_ventas)
        Me.TabPage2.Controls.Add(Me.txtCodigo_cuenta_compras)
        Me.TabPage2.Controls.Add(Me.cmdBuscarCuentaVentas)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.txtCodigo_cuenta_ventas)
        Me.TabPage2.Controls.Add(Me.cmdBuscarCuentaCompras)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.txtDescripcion_cuenta_compras)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(591, 237)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Contable"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(9, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(583, 23)
        Me.Label6.TabIndex = 10188
        Me.Label6.Text = "Imputación contable"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Location = New System.Drawing.Point(6, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(571, 23)
        Me.Label10.TabIndex = 10198
        Me.Label10.Text = "Clasificación impositiva"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmLI_Archivos_conceptos_grabar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(626, 443)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txtLongitud_descripcion)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmLI_Archivos_conceptos_grabar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Concepto"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents txtLongitud_descripcion As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_porcentaje_iva As System.Windows.Forms.ComboBox
    Friend WithEvents txtTipo_credito_fiscal_iva As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtRegistro_actividad As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_cuenta_compras As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscarCuentaCompras As System.Windows.Forms.Button
    Friend WithEvents txtDescripcion_cuenta_compras As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_cuenta_ventas As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscarCuentaVentas As System.Windows.Forms.Button
    Friend WithEvents txtDescripcion_cuenta_ventas As System.Windows.Forms.Label
    Friend WithEvents txtTipo_debito_fiscal_iva As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
