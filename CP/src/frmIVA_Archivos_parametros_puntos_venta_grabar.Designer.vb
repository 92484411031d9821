<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIVA_Archivos_parametros_puntos_venta_grabar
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIVA_Archivos_parametros_puntos_venta_grabar))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.txtCodigo_jurisdiccion = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCAI = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFecha_vence_cai = New System.Windows.Forms.MaskedTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPorcentaje_percepcion_iva_2100 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPorcentaje_percepcion_iibb = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDescripcion_concepto_venta = New System.Windows.Forms.Label()
        Me.cmdBuscarConceptoCompra = New System.Windows.Forms.Button()
        Me.txtCodigo_concepto_venta = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(10, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 13)
        Me.Label1.TabIndex = 10115
        Me.Label1.Text = "NUMERO DE PUNTO DE VENTA"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(191, 12)
        Me.txtNumero.MaxLength = 5
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(98, 20)
        Me.txtNumero.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdGrabar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 362)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(689, 44)
        Me.Panel1.TabIndex = 99
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(578, 7)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(100, 28)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGrabar.Location = New System.Drawing.Point(472, 7)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(100, 28)
        Me.cmdGrabar.TabIndex = 0
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'txtCodigo_jurisdiccion
        '
        Me.txtCodigo_jurisdiccion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCodigo_jurisdiccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCodigo_jurisdiccion.FormattingEnabled = True
        Me.txtCodigo_jurisdiccion.Location = New System.Drawing.Point(191, 92)
        Me.txtCodigo_jurisdiccion.Name = "txtCodigo_jurisdiccion"
        Me.txtCodigo_jurisdiccion.Size = New System.Drawing.Size(489, 21)
        Me.txtCodigo_jurisdiccion.TabIndex = 40
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(10, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 10117
        Me.Label3.Text = "JURISDICCIÓN"
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(10, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 10118
        Me.Label4.Text = "CAI"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCAI
        '
        Me.txtCAI.Location = New System.Drawing.Point(191, 40)
        Me.txtCAI.MaxLength = 20
        Me.txtCAI.Name = "txtCAI"
        Me.txtCAI.Size = New System.Drawing.Size(161, 20)
        Me.txtCAI.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.txtCAI, "Indique el vencimiento si el régimen es otro distinto a factura electrónica")
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(10, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 13)
        Me.Label5.TabIndex = 10120
        Me.Label5.Text = "VENCIMIENTO DEL CAI"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFecha_vence_cai
        '
        Me.txtFecha_vence_cai.Location = New System.Drawing.Point(191, 66)
        Me.txtFecha_vence_cai.Mask = "00/00/0000"
        Me.txtFecha_vence_cai.Name = "txtFecha_vence_cai"
        Me.txtFecha_vence_cai.Size = New System.Drawing.Size(98, 20)
        Me.txtFecha_vence_cai.TabIndex = 30
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(13, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(669, 23)
        Me.Label6.TabIndex = 10123
        Me.Label6.Text = "Concepto y actividad"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(13, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(664, 37)
        Me.Label7.TabIndex = 10124
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'txtPorcentaje_percepcion_iva_2100
        '
        Me.txtPorcentaje_percepcion_iva_2100.Location = New System.Drawing.Point(191, 323)
        Me.txtPorcentaje_percepcion_iva_2100.MaxLength = 20
        Me.txtPorcentaje_percepcion_iva_2100.Name = "txtPorcentaje_percepcion_iva_2100"
        Me.txtPorcentaje_percepcion_iva_2100.Size = New System.Drawing.Size(108, 20)
        Me.txtPorcentaje_percepcion_iva_2100.TabIndex = 70
        Me.txtPorcentaje_percepcion_iva_2100.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(10, 326)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 13)
        Me.Label8.TabIndex = 10138
        Me.Label8.Text = "PORCENTAJE PERCEPCION IVA"
        '
        'txtPorcentaje_percepcion_iibb
        '
        Me.txtPorcentaje_percepcion_iibb.Location = New System.Drawing.Point(191, 297)
        Me.txtPorcentaje_percepcion_iibb.MaxLength = 20
        Me.txtPorcentaje_percepcion_iibb.Name = "txtPorcentaje_percepcion_iibb"
        Me.txtPorcentaje_percepcion_iibb.Size = New System.Drawing.Size(108, 20)
        Me.txtPorcentaje_percepcion_iibb.TabIndex = 60
        Me.txtPorcentaje_percepcion_iibb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(10, 300)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(173, 13)
        Me.Label9.TabIndex = 10137
        Me.Label9.Text = "PORCENTAJE PERCEPCION IIBB"
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Location = New System.Drawing.Point(9, 237)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(669, 23)
        Me.Label10.TabIndex = 10139
        Me.Label10.Text = "Tributos"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.Location = New System.Drawing.Point(9, 265)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(664, 28)
        Me.Label11.TabIndex = 10140
        Me.Label11.Text = "Establezca los porcentajes de las percepciónes que desea que el sistema infiera d" & _
            "urante la importación de Mis comprobantes de venta."
        '
        'txtDescripcion_concepto_venta
        '
        Me.txtDescripcion_concepto_venta.Location = New System.Drawing.Point(339, 202)
        Me.txtDescripcion_concepto_venta.Name = "txtDescripcion_concepto_venta"
        Me.txtDescripcion_concepto_venta.Size = New System.Drawing.Size(339, 23)
        Me.txtDescripcion_concepto_venta.TabIndex = 10205
        '
        'cmdBuscarConceptoCompra
        '
        Me.cmdBuscarConceptoCompra.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarConceptoCompra.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarConceptoCompra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarConceptoCompra.FlatAppearance.BorderSize = 0
        Me.cmdBuscarConceptoCompra.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarConceptoCompra.ImageKey = "CP 09.ico"
        Me.cmdBuscarConceptoCompra.Location = New System.Drawing.Point(297, 202)
        Me.cmdBuscarConceptoCompra.Name = "cmdBuscarConceptoCompra"
        Me.cmdBuscarConceptoCompra.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarConceptoCompra.TabIndex = 10204
        Me.cmdBuscarConceptoCompra.TabStop = False
        Me.cmdBuscarConceptoCompra.UseVisualStyleBackColor = False
        '
        'txtCodigo_concepto_venta
        '
        Me.txtCodigo_concepto_venta.Location = New System.Drawing.Point(191, 200)
        Me.txtCodigo_concepto_venta.MaxLength = 12
        Me.txtCodigo_concepto_venta.Name = "txtCodigo_concepto_venta"
        Me.txtCodigo_concepto_venta.Size = New System.Drawing.Size(100, 20)
        Me.txtCodigo_concepto_venta.TabIndex = 50
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(10, 205)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(123, 13)
        Me.Label12.TabIndex = 10203
        Me.Label12.Text = "CONCEPTO DE VENTA"
        '
        'frmIVA_Archivos_parametros_puntos_venta_grabar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(689, 406)
        Me.Controls.Add(Me.txtDescripcion_concepto_venta)
        Me.Controls.Add(Me.cmdBuscarConceptoCompra)
        Me.Controls.Add(Me.txtCodigo_concepto_venta)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtPorcentaje_percepcion_iva_2100)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtPorcentaje_percepcion_iibb)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtFecha_vence_cai)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCAI)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCodigo_jurisdiccion)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtNumero)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmIVA_Archivos_parametros_puntos_venta_grabar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Punto de venta"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_jurisdiccion As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCAI As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFecha_vence_cai As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentaje_percepcion_iva_2100 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentaje_percepcion_iibb As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion_concepto_venta As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarConceptoCompra As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_concepto_venta As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
