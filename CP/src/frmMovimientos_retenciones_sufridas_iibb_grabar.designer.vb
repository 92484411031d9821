<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientos_retenciones_sufridas_iibb_grabar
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
    Me.txtNumero_constancia = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.txtImporte = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.cmdCancelar = New System.Windows.Forms.Button()
    Me.cmdAceptar = New System.Windows.Forms.Button()
    Me.txtTitulo = New System.Windows.Forms.Label()
    Me.txtFecha = New System.Windows.Forms.MaskedTextBox()
    Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.txtNumero_documento = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.txtNumero_sucursal = New System.Windows.Forms.TextBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.txtCodigo_jurisdiccion = New System.Windows.Forms.ComboBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.txtNombre = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.txtDomicilio = New System.Windows.Forms.TextBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.txtImporte_total = New System.Windows.Forms.TextBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Panel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'txtNumero_constancia
    '
    Me.txtNumero_constancia.Location = New System.Drawing.Point(152, 152)
    Me.txtNumero_constancia.MaxLength = 16
    Me.txtNumero_constancia.Name = "txtNumero_constancia"
    Me.txtNumero_constancia.Size = New System.Drawing.Size(110, 20)
    Me.txtNumero_constancia.TabIndex = 4
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.ForeColor = System.Drawing.Color.Navy
    Me.Label4.Location = New System.Drawing.Point(15, 155)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(109, 13)
    Me.Label4.TabIndex = 10100
    Me.Label4.Text = "Nº DE CONSTANCIA"
    '
    'txtImporte
    '
    Me.txtImporte.Location = New System.Drawing.Point(152, 265)
    Me.txtImporte.Name = "txtImporte"
    Me.txtImporte.Size = New System.Drawing.Size(110, 20)
    Me.txtImporte.TabIndex = 8
    Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.ForeColor = System.Drawing.Color.Navy
    Me.Label2.Location = New System.Drawing.Point(15, 268)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(56, 13)
    Me.Label2.TabIndex = 10096
    Me.Label2.Text = "IMPORTE"
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.SystemColors.Control
    Me.Panel1.Controls.Add(Me.cmdCancelar)
    Me.Panel1.Controls.Add(Me.cmdAceptar)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel1.Location = New System.Drawing.Point(0, 312)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(636, 48)
    Me.Panel1.TabIndex = 100
    '
    'cmdCancelar
    '
    Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
    Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.cmdCancelar.Location = New System.Drawing.Point(521, 8)
    Me.cmdCancelar.Name = "cmdCancelar"
    Me.cmdCancelar.Size = New System.Drawing.Size(100, 28)
    Me.cmdCancelar.TabIndex = 1
    Me.cmdCancelar.Text = "&Cancelar"
    Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.cmdCancelar.UseVisualStyleBackColor = True
    '
    'cmdAceptar
    '
    Me.cmdAceptar.BackColor = System.Drawing.SystemColors.Control
    Me.cmdAceptar.Location = New System.Drawing.Point(415, 8)
    Me.cmdAceptar.Name = "cmdAceptar"
    Me.cmdAceptar.Size = New System.Drawing.Size(100, 28)
    Me.cmdAceptar.TabIndex = 0
    Me.cmdAceptar.Text = "&Aceptar"
    Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.cmdAceptar.UseVisualStyleBackColor = True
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
    Me.txtTitulo.Size = New System.Drawing.Size(636, 30)
    Me.txtTitulo.TabIndex = 10107
    Me.txtTitulo.Text = "RETENCION SUFRIDA DE IIBB"
    Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtFecha
    '
    Me.txtFecha.Location = New System.Drawing.Point(152, 49)
    Me.txtFecha.Mask = "00/00/0000"
    Me.txtFecha.Name = "txtFecha"
    Me.txtFecha.Size = New System.Drawing.Size(110, 20)
    Me.txtFecha.TabIndex = 0
    '
    'dtpFecha
    '
    Me.dtpFecha.CustomFormat = "dd/MM/yyyy"
    Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.dtpFecha.Location = New System.Drawing.Point(243, 49)
    Me.dtpFecha.Name = "dtpFecha"
    Me.dtpFecha.Size = New System.Drawing.Size(19, 20)
    Me.dtpFecha.TabIndex = 10135
    Me.dtpFecha.TabStop = False
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.ForeColor = System.Drawing.Color.Navy
    Me.Label3.Location = New System.Drawing.Point(15, 53)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(42, 13)
    Me.Label3.TabIndex = 10137
    Me.Label3.Text = "FECHA"
    '
    'txtNumero_documento
    '
    Me.txtNumero_documento.Location = New System.Drawing.Point(152, 100)
    Me.txtNumero_documento.MaxLength = 11
    Me.txtNumero_documento.Name = "txtNumero_documento"
    Me.txtNumero_documento.Size = New System.Drawing.Size(110, 20)
    Me.txtNumero_documento.TabIndex = 2
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.ForeColor = System.Drawing.Color.Navy
    Me.Label1.Location = New System.Drawing.Point(15, 103)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(32, 13)
    Me.Label1.TabIndex = 10139
    Me.Label1.Text = "CUIT"
    '
    'txtNumero_sucursal
    '
    Me.txtNumero_sucursal.Location = New System.Drawing.Point(152, 180)
    Me.txtNumero_sucursal.MaxLength = 5
    Me.txtNumero_sucursal.Name = "txtNumero_sucursal"
    Me.txtNumero_sucursal.Size = New System.Drawing.Size(110, 20)
    Me.txtNumero_sucursal.TabIndex = 5
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.ForeColor = System.Drawing.Color.Navy
    Me.Label5.Location = New System.Drawing.Point(15, 183)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(98, 13)
    Me.Label5.TabIndex = 10141
    Me.Label5.Text = "Nº DE SUCURSAL"
    '
    'txtCodigo_jurisdiccion
    '
    Me.txtCodigo_jurisdiccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.txtCodigo_jurisdiccion.FormattingEnabled = True
    Me.txtCodigo_jurisdiccion.Location = New System.Drawing.Point(152, 206)
    Me.txtCodigo_jurisdiccion.Name = "txtCodigo_jurisdiccion"
    Me.txtCodigo_jurisdiccion.Size = New System.Drawing.Size(469, 21)
    Me.txtCodigo_jurisdiccion.TabIndex = 6
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.ForeColor = System.Drawing.Color.Navy
    Me.Label8.Location = New System.Drawing.Point(15, 209)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(82, 13)
    Me.Label8.TabIndex = 10143
    Me.Label8.Text = "JURISDICCION"
    '
    'txtNombre
    '
    Me.txtNombre.Location = New System.Drawing.Point(152, 74)
    Me.txtNombre.MaxLength = 30
    Me.txtNombre.Name = "txtNombre"
    Me.txtNombre.Size = New System.Drawing.Size(225, 20)
    Me.txtNombre.TabIndex = 1
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.ForeColor = System.Drawing.Color.Navy
    Me.Label6.Location = New System.Drawing.Point(15, 77)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(54, 13)
    Me.Label6.TabIndex = 10145
    Me.Label6.Text = "NOMBRE"
    '
    'txtDomicilio
    '
    Me.txtDomicilio.Location = New System.Drawing.Point(152, 125)
    Me.txtDomicilio.MaxLength = 30
    Me.txtDomicilio.Name = "txtDomicilio"
    Me.txtDomicilio.Size = New System.Drawing.Size(296, 20)
    Me.txtDomicilio.TabIndex = 3
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.ForeColor = System.Drawing.Color.Navy
    Me.Label7.Location = New System.Drawing.Point(15, 128)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(62, 13)
    Me.Label7.TabIndex = 10147
    Me.Label7.Text = "DOMICILIO"
    '
    'txtImporte_total
    '
    Me.txtImporte_total.Location = New System.Drawing.Point(152, 239)
    Me.txtImporte_total.Name = "txtImporte_total"
    Me.txtImporte_total.Size = New System.Drawing.Size(110, 20)
    Me.txtImporte_total.TabIndex = 7
    Me.txtImporte_total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.ForeColor = System.Drawing.Color.Navy
    Me.Label9.Location = New System.Drawing.Point(15, 242)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(94, 13)
    Me.Label9.TabIndex = 10149
    Me.Label9.Text = "IMPORTE TOTAL"
    '
    'frmMovimientos_retenciones_sufridas_iibb_grabar
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.White
    Me.CancelButton = Me.cmdCancelar
    Me.ClientSize = New System.Drawing.Size(636, 360)
    Me.Controls.Add(Me.txtImporte_total)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.txtDomicilio)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.txtNombre)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.txtCodigo_jurisdiccion)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.txtNumero_sucursal)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.txtNumero_documento)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.dtpFecha)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.txtTitulo)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.txtNumero_constancia)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.txtImporte)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.txtFecha)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Name = "frmMovimientos_retenciones_sufridas_iibb_grabar"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Retención sufrida de IIBB"
    Me.Panel1.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents txtNumero_constancia As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents txtImporte As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents cmdCancelar As System.Windows.Forms.Button
  Friend WithEvents cmdAceptar As System.Windows.Forms.Button
  Friend WithEvents txtTitulo As System.Windows.Forms.Label
  Friend WithEvents txtFecha As System.Windows.Forms.MaskedTextBox
  Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents txtNumero_documento As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents txtNumero_sucursal As System.Windows.Forms.TextBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents txtCodigo_jurisdiccion As System.Windows.Forms.ComboBox
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents txtNombre As System.Windows.Forms.TextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents txtDomicilio As System.Windows.Forms.TextBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents txtImporte_total As System.Windows.Forms.TextBox
  Friend WithEvents Label9 As System.Windows.Forms.Label

End Class
