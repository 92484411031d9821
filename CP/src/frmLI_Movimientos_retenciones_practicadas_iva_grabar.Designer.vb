<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Movimientos_retenciones_practicadas_iva_grabar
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
        Me.txtNumero_comprobante = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPorcentaje_exclusion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.txtFecha_emison_comprobante = New System.Windows.Forms.MaskedTextBox()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNumero_documento = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNumero_certificado_original = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBase_calculo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCodigo_comprobante = New System.Windows.Forms.TextBox()
        Me.txtImporte_comprobante = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCodigo_regimen = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtFecha_emision_retencion = New System.Windows.Forms.MaskedTextBox()
        Me.txtCodigo_condicion = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtImporte_retencion = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dtFecha_boletin = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtFecha_boletin = New System.Windows.Forms.MaskedTextBox()
        Me.dtFecha_emision_retencion = New System.Windows.Forms.DateTimePicker()
        Me.txtTipo_documento = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNumero_comprobante
        '
        Me.txtNumero_comprobante.Location = New System.Drawing.Point(212, 100)
        Me.txtNumero_comprobante.MaxLength = 16
        Me.txtNumero_comprobante.Name = "txtNumero_comprobante"
        Me.txtNumero_comprobante.Size = New System.Drawing.Size(110, 20)
        Me.txtNumero_comprobante.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(15, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 13)
        Me.Label4.TabIndex = 10100
        Me.Label4.Text = "Nº DE COMPROBANTE"
        '
        'txtPorcentaje_exclusion
        '
        Me.txtPorcentaje_exclusion.Location = New System.Drawing.Point(212, 281)
        Me.txtPorcentaje_exclusion.Name = "txtPorcentaje_exclusion"
        Me.txtPorcentaje_exclusion.Size = New System.Drawing.Size(110, 20)
        Me.txtPorcentaje_exclusion.TabIndex = 9
        Me.txtPorcentaje_exclusion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(15, 284)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 13)
        Me.Label2.TabIndex = 10096
        Me.Label2.Text = "PORCENTAJE EXCLUSION"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdAceptar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 435)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(694, 48)
        Me.Panel1.TabIndex = 100
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(582, 8)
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
        Me.cmdAceptar.Location = New System.Drawing.Point(476, 8)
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
        Me.txtTitulo.Size = New System.Drawing.Size(694, 30)
        Me.txtTitulo.TabIndex = 10107
        Me.txtTitulo.Text = "RETENCION PRACTICADA DE IVA"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFecha_emison_comprobante
        '
        Me.txtFecha_emison_comprobante.Location = New System.Drawing.Point(212, 204)
        Me.txtFecha_emison_comprobante.Mask = "00/00/0000"
        Me.txtFecha_emison_comprobante.Name = "txtFecha_emison_comprobante"
        Me.txtFecha_emison_comprobante.Size = New System.Drawing.Size(110, 20)
        Me.txtFecha_emison_comprobante.TabIndex = 6
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "dd/MM/yyyy"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(303, 204)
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
        Me.Label3.Location = New System.Drawing.Point(15, 208)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 13)
        Me.Label3.TabIndex = 10137
        Me.Label3.Text = "FECHA EMISION COMPROBANTE"
        '
        'txtNumero_documento
        '
        Me.txtNumero_documento.Location = New System.Drawing.Point(212, 361)
        Me.txtNumero_documento.MaxLength = 11
        Me.txtNumero_documento.Name = "txtNumero_documento"
        Me.txtNumero_documento.Size = New System.Drawing.Size(110, 20)
        Me.txtNumero_documento.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(18, 364)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 10139
        Me.Label1.Text = "Nº DE DOCUMENTO"
        '
        'txtNumero_certificado_original
        '
        Me.txtNumero_certificado_original.Location = New System.Drawing.Point(212, 387)
        Me.txtNumero_certificado_original.MaxLength = 14
        Me.txtNumero_certificado_original.Name = "txtNumero_certificado_original"
        Me.txtNumero_certificado_original.Size = New System.Drawing.Size(110, 20)
        Me.txtNumero_certificado_original.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(15, 390)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 13)
        Me.Label6.TabIndex = 10145
        Me.Label6.Text = "Nº DE CERTIFICADO ORIGINAL"
        '
        'txtBase_calculo
        '
        Me.txtBase_calculo.Location = New System.Drawing.Point(212, 178)
        Me.txtBase_calculo.Name = "txtBase_calculo"
        Me.txtBase_calculo.Size = New System.Drawing.Size(110, 20)
        Me.txtBase_calculo.TabIndex = 5
        Me.txtBase_calculo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(15, 181)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 13)
        Me.Label9.TabIndex = 10149
        Me.Label9.Text = "BASE DE CALCULO"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(15, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 13)
        Me.Label5.TabIndex = 10150
        Me.Label5.Text = "CODIGO COMPROBANTE"
        '
        'txtCodigo_comprobante
        '
        Me.txtCodigo_comprobante.Location = New System.Drawing.Point(212, 74)
        Me.txtCodigo_comprobante.MaxLength = 2
        Me.txtCodigo_comprobante.Name = "txtCodigo_comprobante"
        Me.txtCodigo_comprobante.Size = New System.Drawing.Size(110, 20)
        Me.txtCodigo_comprobante.TabIndex = 1
        '
        'txtImporte_comprobante
        '
        Me.txtImporte_comprobante.Location = New System.Drawing.Point(212, 126)
        Me.txtImporte_comprobante.Name = "txtImporte_comprobante"
        Me.txtImporte_comprobante.Size = New System.Drawing.Size(110, 20)
        Me.txtImporte_comprobante.TabIndex = 3
        Me.txtImporte_comprobante.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(15, 129)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(142, 13)
        Me.Label8.TabIndex = 10153
        Me.Label8.Text = "IMPORTE COMPROBANTE"
        '
        'txtCodigo_regimen
        '
        Me.txtCodigo_regimen.Location = New System.Drawing.Point(212, 152)
        Me.txtCodigo_regimen.MaxLength = 3
        Me.txtCodigo_regimen.Name = "txtCodigo_regimen"
        Me.txtCodigo_regimen.Size = New System.Drawing.Size(110, 20)
        Me.txtCodigo_regimen.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(15, 155)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(102, 13)
        Me.Label10.TabIndex = 10154
        Me.Label10.Text = "CODIGO REGIMEN"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(15, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(156, 13)
        Me.Label11.TabIndex = 10157
        Me.Label11.Text = "FECHA EMISION RETENCION"
        '
        'txtFecha_emision_retencion
        '
        Me.txtFecha_emision_retencion.Location = New System.Drawing.Point(212, 48)
        Me.txtFecha_emision_retencion.Mask = "00/00/0000"
        Me.txtFecha_emision_retencion.Name = "txtFecha_emision_retencion"
        Me.txtFecha_emision_retencion.Size = New System.Drawing.Size(110, 20)
        Me.txtFecha_emision_retencion.TabIndex = 0
        '
        'txtCodigo_condicion
        '
        Me.txtCodigo_condicion.Location = New System.Drawing.Point(212, 230)
        Me.txtCodigo_condicion.MaxLength = 2
        Me.txtCodigo_condicion.Name = "txtCodigo_condicion"
        Me.txtCodigo_condicion.Size = New System.Drawing.Size(110, 20)
        Me.txtCodigo_condicion.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(15, 233)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 13)
        Me.Label12.TabIndex = 10158
        Me.Label12.Text = "CODIGO CONDICION"
        '
        'txtImporte_retencion
        '
        Me.txtImporte_retencion.Location = New System.Drawing.Point(212, 255)
        Me.txtImporte_retencion.Name = "txtImporte_retencion"
        Me.txtImporte_retencion.Size = New System.Drawing.Size(110, 20)
        Me.txtImporte_retencion.TabIndex = 8
        Me.txtImporte_retencion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(15, 258)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(122, 13)
        Me.Label13.TabIndex = 10161
        Me.Label13.Text = "IMPORTE RETENCION"
        '
        'dtFecha_boletin
        '
        Me.dtFecha_boletin.CustomFormat = "dd/MM/yyyy"
        Me.dtFecha_boletin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtFecha_boletin.Location = New System.Drawing.Point(303, 307)
        Me.dtFecha_boletin.Name = "dtFecha_boletin"
        Me.dtFecha_boletin.Size = New System.Drawing.Size(19, 20)
        Me.dtFecha_boletin.TabIndex = 10163
        Me.dtFecha_boletin.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(15, 311)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(139, 13)
        Me.Label14.TabIndex = 10164
        Me.Label14.Text = "FECHA EMISION BOLETIN"
        '
        'txtFecha_boletin
        '
        Me.txtFecha_boletin.Location = New System.Drawing.Point(212, 307)
        Me.txtFecha_boletin.Mask = "00/00/0000"
        Me.txtFecha_boletin.Name = "txtFecha_boletin"
        Me.txtFecha_boletin.Size = New System.Drawing.Size(110, 20)
        Me.txtFecha_boletin.TabIndex = 10
        '
        'dtFecha_emision_retencion
        '
        Me.dtFecha_emision_retencion.CustomFormat = "dd/MM/yyyy"
        Me.dtFecha_emision_retencion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtFecha_emision_retencion.Location = New System.Drawing.Point(303, 48)
        Me.dtFecha_emision_retencion.Name = "dtFecha_emision_retencion"
        Me.dtFecha_emision_retencion.Size = New System.Drawing.Size(19, 20)
        Me.dtFecha_emision_retencion.TabIndex = 10165
        Me.dtFecha_emision_retencion.TabStop = False
        '
        'txtTipo_documento
        '
        Me.txtTipo_documento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_documento.FormattingEnabled = True
        Me.txtTipo_documento.Location = New System.Drawing.Point(212, 334)
        Me.txtTipo_documento.Name = "txtTipo_documento"
        Me.txtTipo_documento.Size = New System.Drawing.Size(470, 21)
        Me.txtTipo_documento.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(18, 337)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(105, 13)
        Me.Label15.TabIndex = 10167
        Me.Label15.Text = "TIPO DOCUMENTO"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Info
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(328, 311)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(354, 20)
        Me.Label7.TabIndex = 10168
        Me.Label7.Text = "Fecha de publicación de la exclusión en el boletín."
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Info
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Location = New System.Drawing.Point(328, 284)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(354, 17)
        Me.Label16.TabIndex = 10169
        Me.Label16.Text = "Porcentaje del régimen de exclusión."
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Info
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Location = New System.Drawing.Point(328, 390)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(354, 32)
        Me.Label17.TabIndex = 10170
        Me.Label17.Text = "Sólo para notas de crédito es el número de certificado que se está devolviendo."
        '
        'frmLI_Movimientos_retenciones_practicadas_iva_grabar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(694, 483)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtTipo_documento)
        Me.Controls.Add(Me.dtFecha_emision_retencion)
        Me.Controls.Add(Me.dtFecha_boletin)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtFecha_boletin)
        Me.Controls.Add(Me.txtImporte_retencion)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtCodigo_condicion)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtFecha_emision_retencion)
        Me.Controls.Add(Me.txtCodigo_regimen)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtImporte_comprobante)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtCodigo_comprobante)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtBase_calculo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtNumero_certificado_original)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNumero_documento)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtNumero_comprobante)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPorcentaje_exclusion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFecha_emison_comprobante)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmLI_Movimientos_retenciones_practicadas_iva_grabar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Retención practicada de IVA"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNumero_comprobante As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentaje_exclusion As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents txtFecha_emison_comprobante As System.Windows.Forms.MaskedTextBox
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumero_documento As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNumero_certificado_original As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBase_calculo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_comprobante As System.Windows.Forms.TextBox
    Friend WithEvents txtImporte_comprobante As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_regimen As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtFecha_emision_retencion As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtCodigo_condicion As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtImporte_retencion As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dtFecha_boletin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtFecha_boletin As System.Windows.Forms.MaskedTextBox
    Friend WithEvents dtFecha_emision_retencion As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtTipo_documento As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
