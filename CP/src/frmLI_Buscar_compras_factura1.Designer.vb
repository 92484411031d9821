<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Buscar_compras_factura1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLI_Buscar_compras_factura1))
        Me.txtNumero1 = New System.Windows.Forms.TextBox()
        Me.txtNumero2 = New System.Windows.Forms.TextBox()
        Me.txtNumero_documento = New System.Windows.Forms.TextBox()
        Me.txtCondicion_iva = New System.Windows.Forms.ComboBox()
        Me.txtCondicion_venta = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTipo_comprobante = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtFecha_hasta = New System.Windows.Forms.MaskedTextBox()
        Me.txtFecha_desde = New System.Windows.Forms.MaskedTextBox()
        Me.cmdBuscarProveedor = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtFecha_contable_desde = New System.Windows.Forms.MaskedTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtFecha_contable_hasta = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLetra = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNumero1
        '
        Me.txtNumero1.Location = New System.Drawing.Point(188, 311)
        Me.txtNumero1.Name = "txtNumero1"
        Me.txtNumero1.Size = New System.Drawing.Size(54, 20)
        Me.txtNumero1.TabIndex = 8
        '
        'txtNumero2
        '
        Me.txtNumero2.Location = New System.Drawing.Point(248, 311)
        Me.txtNumero2.Name = "txtNumero2"
        Me.txtNumero2.Size = New System.Drawing.Size(100, 20)
        Me.txtNumero2.TabIndex = 9
        '
        'txtNumero_documento
        '
        Me.txtNumero_documento.Location = New System.Drawing.Point(143, 65)
        Me.txtNumero_documento.MaxLength = 15
        Me.txtNumero_documento.Name = "txtNumero_documento"
        Me.txtNumero_documento.Size = New System.Drawing.Size(102, 20)
        Me.txtNumero_documento.TabIndex = 1
        '
        'txtCondicion_iva
        '
        Me.txtCondicion_iva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCondicion_iva.FormattingEnabled = True
        Me.txtCondicion_iva.Location = New System.Drawing.Point(143, 92)
        Me.txtCondicion_iva.Name = "txtCondicion_iva"
        Me.txtCondicion_iva.Size = New System.Drawing.Size(393, 21)
        Me.txtCondicion_iva.TabIndex = 2
        '
        'txtCondicion_venta
        '
        Me.txtCondicion_venta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCondicion_venta.FormattingEnabled = True
        Me.txtCondicion_venta.Location = New System.Drawing.Point(163, 365)
        Me.txtCondicion_venta.Name = "txtCondicion_venta"
        Me.txtCondicion_venta.Size = New System.Drawing.Size(376, 21)
        Me.txtCondicion_venta.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(17, 367)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 13)
        Me.Label9.TabIndex = 10115
        Me.Label9.Text = "CONDICION DE VENTA"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(163, 392)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(376, 20)
        Me.txtDescripcion.TabIndex = 12
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(17, 394)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 13)
        Me.Label15.TabIndex = 10126
        Me.Label15.Text = "DESCRIPCION"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(17, 339)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(136, 13)
        Me.Label18.TabIndex = 10130
        Me.Label18.Text = "TIPO DE COMPROBANTE"
        '
        'txtTipo_comprobante
        '
        Me.txtTipo_comprobante.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_comprobante.FormattingEnabled = True
        Me.txtTipo_comprobante.Location = New System.Drawing.Point(164, 337)
        Me.txtTipo_comprobante.Name = "txtTipo_comprobante"
        Me.txtTipo_comprobante.Size = New System.Drawing.Size(377, 21)
        Me.txtTipo_comprobante.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdAceptar)
        Me.Panel1.Location = New System.Drawing.Point(-2, 439)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(556, 50)
        Me.Panel1.TabIndex = 99
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(439, 10)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(110, 28)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.Location = New System.Drawing.Point(322, 10)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(110, 28)
        Me.cmdAceptar.TabIndex = 0
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(17, 161)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(44, 13)
        Me.Label20.TabIndex = 10140
        Me.Label20.Text = "DESDE"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(387, 167)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 10144
        Me.Label21.Text = "HASTA"
        '
        'txtFecha_hasta
        '
        Me.txtFecha_hasta.Location = New System.Drawing.Point(458, 235)
        Me.txtFecha_hasta.Mask = "00/00/0000"
        Me.txtFecha_hasta.Name = "txtFecha_hasta"
        Me.txtFecha_hasta.Size = New System.Drawing.Size(78, 20)
        Me.txtFecha_hasta.TabIndex = 6
        '
        'txtFecha_desde
        '
        Me.txtFecha_desde.Location = New System.Drawing.Point(166, 235)
        Me.txtFecha_desde.Mask = "00/00/0000"
        Me.txtFecha_desde.Name = "txtFecha_desde"
        Me.txtFecha_desde.Size = New System.Drawing.Size(78, 20)
        Me.txtFecha_desde.TabIndex = 5
        '
        'cmdBuscarProveedor
        '
        Me.cmdBuscarProveedor.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarProveedor.BackgroundImage = CType(resources.GetObject("cmdBuscarProveedor.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscarProveedor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarProveedor.FlatAppearance.BorderSize = 0
        Me.cmdBuscarProveedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarProveedor.ImageKey = "(ninguno)"
        Me.cmdBuscarProveedor.Location = New System.Drawing.Point(251, 68)
        Me.cmdBuscarProveedor.Name = "cmdBuscarProveedor"
        Me.cmdBuscarProveedor.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarProveedor.TabIndex = 10104
        Me.cmdBuscarProveedor.TabStop = False
        Me.cmdBuscarProveedor.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(17, 339)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(136, 13)
        Me.Label13.TabIndex = 10130
        Me.Label13.Text = "TIPO DE COMPROBANTE"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(17, 71)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 13)
        Me.Label16.TabIndex = 10111
        Me.Label16.Text = "Nº DE DOCUMENTO"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(17, 7)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(522, 20)
        Me.Label25.TabIndex = 10148
        Me.Label25.Text = "Persona"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(17, 239)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 10155
        Me.Label12.Text = "DESDE"
        '
        'txtFecha_contable_desde
        '
        Me.txtFecha_contable_desde.Location = New System.Drawing.Point(167, 161)
        Me.txtFecha_contable_desde.Mask = "00/00/0000"
        Me.txtFecha_contable_desde.Name = "txtFecha_contable_desde"
        Me.txtFecha_contable_desde.Size = New System.Drawing.Size(78, 20)
        Me.txtFecha_contable_desde.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(389, 239)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 13)
        Me.Label22.TabIndex = 10156
        Me.Label22.Text = "HASTA"
        '
        'txtFecha_contable_hasta
        '
        Me.txtFecha_contable_hasta.Location = New System.Drawing.Point(458, 164)
        Me.txtFecha_contable_hasta.Mask = "00/00/0000"
        Me.txtFecha_contable_hasta.Name = "txtFecha_contable_hasta"
        Me.txtFecha_contable_hasta.Size = New System.Drawing.Size(78, 20)
        Me.txtFecha_contable_hasta.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(17, 314)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 10160
        Me.Label1.Text = "Nº DE COMPROBANTE"
        '
        'txtLetra
        '
        Me.txtLetra.Location = New System.Drawing.Point(164, 311)
        Me.txtLetra.MaxLength = 1
        Me.txtLetra.Name = "txtLetra"
        Me.txtLetra.Size = New System.Drawing.Size(19, 20)
        Me.txtLetra.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(14, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(522, 20)
        Me.Label2.TabIndex = 10161
        Me.Label2.Text = "Fecha contable"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(14, 202)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(522, 20)
        Me.Label3.TabIndex = 10162
        Me.Label3.Text = "Fecha de emisión"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(14, 275)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(522, 20)
        Me.Label4.TabIndex = 10163
        Me.Label4.Text = "Nº de comprobante, tipo, etc"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(17, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 10164
        Me.Label5.Text = "CONDICION IVA"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(17, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 10170
        Me.Label6.Text = "NOMBRE"
        '
        'txtNombre
        '
        Me.txtNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombre.Location = New System.Drawing.Point(143, 39)
        Me.txtNombre.MaxLength = 30
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(393, 20)
        Me.txtNombre.TabIndex = 0
        '
        'frmLI_Buscar_compras_factura1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(556, 489)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLetra)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtFecha_contable_desde)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtFecha_contable_hasta)
        Me.Controls.Add(Me.txtCondicion_iva)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtTipo_comprobante)
        Me.Controls.Add(Me.cmdBuscarProveedor)
        Me.Controls.Add(Me.txtNumero1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtCondicion_venta)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtFecha_desde)
        Me.Controls.Add(Me.txtNumero2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.txtFecha_hasta)
        Me.Controls.Add(Me.txtNumero_documento)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmLI_Buscar_compras_factura1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buscar comprobante de compra"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNumero1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNumero2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscarProveedor As System.Windows.Forms.Button
    Friend WithEvents txtNumero_documento As System.Windows.Forms.TextBox
    Friend WithEvents txtCondicion_iva As System.Windows.Forms.ComboBox
    Friend WithEvents txtCondicion_venta As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_comprobante As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtFecha_hasta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtFecha_desde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtFecha_contable_desde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtFecha_contable_hasta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLetra As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
End Class
