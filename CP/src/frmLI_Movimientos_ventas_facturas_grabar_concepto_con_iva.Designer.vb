<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLI_Movimientos_ventas_facturas_grabar_concepto_con_iva
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRegistro_actividad = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTipo_porcentaje_iva = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtImporte_gravado = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtImporte_exento = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtImporte_no_gravado = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtImporte_iva = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtImporte_total = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTipo_debito_fiscal_iva = New System.Windows.Forms.ComboBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdBuscarConcepto = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Concepto:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(150, 12)
        Me.txtCodigo.Size = New System.Drawing.Size(80, 20)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Text = "Descripción:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtDescripcion
        '
        Me.txtDescripcion.ReadOnly = True
        Me.txtDescripcion.Location = New System.Drawing.Point(150, 38)
        Me.txtDescripcion.Size = New System.Drawing.Size(290, 20)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Text = "Actividad:"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        '
        'txtRegistro_actividad
        '
        Me.txtRegistro_actividad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtRegistro_actividad.Location = New System.Drawing.Point(150, 64)
        Me.txtRegistro_actividad.Size = New System.Drawing.Size(290, 20)
        Me.txtRegistro_actividad.Name = "txtRegistro_actividad"
        Me.txtRegistro_actividad.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Text = "Alícuota de IVA:"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        '
        'txtTipo_porcentaje_iva
        '
        Me.txtTipo_porcentaje_iva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_porcentaje_iva.Location = New System.Drawing.Point(150, 90)
        Me.txtTipo_porcentaje_iva.Size = New System.Drawing.Size(290, 20)
        Me.txtTipo_porcentaje_iva.Name = "txtTipo_porcentaje_iva"
        Me.txtTipo_porcentaje_iva.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Text = "Importe gravado:"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        '
        'txtImporte_gravado
        '
        Me.txtImporte_gravado.Location = New System.Drawing.Point(150, 116)
        Me.txtImporte_gravado.Size = New System.Drawing.Size(120, 20)
        Me.txtImporte_gravado.Name = "txtImporte_gravado"
        Me.txtImporte_gravado.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 145)
        Me.Label6.Text = "Importe exento:"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 10
        '
        'txtImporte_exento
        '
        Me.txtImporte_exento.Location = New System.Drawing.Point(150, 142)
        Me.txtImporte_exento.Size = New System.Drawing.Size(120, 20)
        Me.txtImporte_exento.Name = "txtImporte_exento"
        Me.txtImporte_exento.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 171)
        Me.Label7.Text = "Importe no gravado:"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 12
        '
        'txtImporte_no_gravado
        '
        Me.txtImporte_no_gravado.Location = New System.Drawing.Point(150, 168)
        Me.txtImporte_no_gravado.Size = New System.Drawing.Size(120, 20)
        Me.txtImporte_no_gravado.Name = "txtImporte_no_gravado"
        Me.txtImporte_no_gravado.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 197)
        Me.Label8.Text = "Importe IVA:"
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 14
        '
        'txtImporte_iva
        '
        Me.txtImporte_iva.Location = New System.Drawing.Point(150, 194)
        Me.txtImporte_iva.Size = New System.Drawing.Size(120, 20)
        Me.txtImporte_iva.Name = "txtImporte_iva"
        Me.txtImporte_iva.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 223)
        Me.Label9.Text = "Importe total:"
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 16
        '
        'txtImporte_total
        '
        Me.txtImporte_total.ReadOnly = True
        Me.txtImporte_total.Location = New System.Drawing.Point(150, 220)
        Me.txtImporte_total.Size = New System.Drawing.Size(120, 20)
        Me.txtImporte_total.Name = "txtImporte_total"
        Me.txtImporte_total.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 249)
        Me.Label10.Text = "Débito fiscal:"
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 18
        '
        'txtTipo_debito_fiscal_iva
        '
        Me.txtTipo_debito_fiscal_iva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_debito_fiscal_iva.Location = New System.Drawing.Point(150, 246)
        Me.txtTipo_debito_fiscal_iva.Size = New System.Drawing.Size(290, 20)
        Me.txtTipo_debito_fiscal_iva.Name = "txtTipo_debito_fiscal_iva"
        Me.txtTipo_debito_fiscal_iva.TabIndex = 19
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(358, 280)
        Me.cmdCancelar.Size = New System.Drawing.Size(84, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.TabIndex = 20
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(262, 280)
        Me.cmdAceptar.Size = New System.Drawing.Size(84, 25)
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.TabIndex = 21
        '
        'cmdBuscarConcepto
        '
        Me.cmdBuscarConcepto.Location = New System.Drawing.Point(166, 280)
        Me.cmdBuscarConcepto.Size = New System.Drawing.Size(84, 25)
        Me.cmdBuscarConcepto.Text = "&Buscar"
        Me.cmdBuscarConcepto.UseVisualStyleBackColor = True
        Me.cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        Me.cmdBuscarConcepto.TabIndex = 22
        '
        'frmLI_Movimientos_ventas_facturas_grabar_concepto_con_iva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(460, 317)
        Me.Controls.Add(Me.cmdBuscarConcepto)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.txtTipo_debito_fiscal_iva)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtImporte_total)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtImporte_iva)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtImporte_no_gravado)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtImporte_exento)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtImporte_gravado)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtTipo_porcentaje_iva)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtRegistro_actividad)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLI_Movimientos_ventas_facturas_grabar_concepto_con_iva"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Item de factura"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRegistro_actividad As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_porcentaje_iva As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtImporte_gravado As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtImporte_exento As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtImporte_no_gravado As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtImporte_iva As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtImporte_total As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_debito_fiscal_iva As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarConcepto As System.Windows.Forms.Button

End Class
