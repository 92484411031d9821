<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_diseñador_mis_reportes_propiedades_cortes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListados_diseñador_mis_reportes_propiedades_cortes))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCampo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkImprimir_titulo = New System.Windows.Forms.CheckBox()
        Me.chkImprimir_totales = New System.Windows.Forms.CheckBox()
        Me.chkSalto_pagina = New System.Windows.Forms.CheckBox()
        Me.cmdValida_leyenda = New System.Windows.Forms.Button()
        Me.txtLeyenda = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdBuscarFuncionLeyenda = New System.Windows.Forms.Button()
        Me.chkRepetir_titulo_cada_hoja = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(9, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(211, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Indique el campo por el cual desea agrupar"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(322, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Indique el campo del registro contra el cual se hará la comparación"
        '
        'txtCampo
        '
        Me.txtCampo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCampo.FormattingEnabled = True
        Me.txtCampo.Location = New System.Drawing.Point(12, 75)
        Me.txtCampo.Name = "txtCampo"
        Me.txtCampo.Size = New System.Drawing.Size(492, 21)
        Me.txtCampo.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "CAMPO DE GRUPO"
        '
        'chkImprimir_titulo
        '
        Me.chkImprimir_titulo.AutoSize = True
        Me.chkImprimir_titulo.Location = New System.Drawing.Point(15, 245)
        Me.chkImprimir_titulo.Name = "chkImprimir_titulo"
        Me.chkImprimir_titulo.Size = New System.Drawing.Size(144, 17)
        Me.chkImprimir_titulo.TabIndex = 2
        Me.chkImprimir_titulo.Text = "Imprimir el título de grupo"
        Me.chkImprimir_titulo.UseVisualStyleBackColor = True
        '
        'chkImprimir_totales
        '
        Me.chkImprimir_totales.AutoSize = True
        Me.chkImprimir_totales.Location = New System.Drawing.Point(15, 302)
        Me.chkImprimir_totales.Name = "chkImprimir_totales"
        Me.chkImprimir_totales.Size = New System.Drawing.Size(142, 17)
        Me.chkImprimir_totales.TabIndex = 3
        Me.chkImprimir_totales.Text = "Imprimir el total del grupo"
        Me.chkImprimir_totales.UseVisualStyleBackColor = True
        '
        'chkSalto_pagina
        '
        Me.chkSalto_pagina.AutoSize = True
        Me.chkSalto_pagina.Location = New System.Drawing.Point(15, 330)
        Me.chkSalto_pagina.Name = "chkSalto_pagina"
        Me.chkSalto_pagina.Size = New System.Drawing.Size(100, 17)
        Me.chkSalto_pagina.TabIndex = 4
        Me.chkSalto_pagina.Text = "Salto de página"
        Me.chkSalto_pagina.UseVisualStyleBackColor = True
        '
        'cmdValida_leyenda
        '
        Me.cmdValida_leyenda.AutoSize = True
        Me.cmdValida_leyenda.Image = CType(resources.GetObject("cmdValida_leyenda.Image"), System.Drawing.Image)
        Me.cmdValida_leyenda.Location = New System.Drawing.Point(459, 166)
        Me.cmdValida_leyenda.Name = "cmdValida_leyenda"
        Me.cmdValida_leyenda.Size = New System.Drawing.Size(23, 22)
        Me.cmdValida_leyenda.TabIndex = 27
        Me.cmdValida_leyenda.TabStop = False
        Me.cmdValida_leyenda.UseVisualStyleBackColor = True
        '
        'txtLeyenda
        '
        Me.txtLeyenda.Location = New System.Drawing.Point(12, 168)
        Me.txtLeyenda.Name = "txtLeyenda"
        Me.txtLeyenda.Size = New System.Drawing.Size(441, 20)
        Me.txtLeyenda.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "LEYENDA GRUPO"
        '
        'cmdBuscarFuncionLeyenda
        '
        Me.cmdBuscarFuncionLeyenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarFuncionLeyenda.Location = New System.Drawing.Point(488, 165)
        Me.cmdBuscarFuncionLeyenda.Name = "cmdBuscarFuncionLeyenda"
        Me.cmdBuscarFuncionLeyenda.Size = New System.Drawing.Size(27, 23)
        Me.cmdBuscarFuncionLeyenda.TabIndex = 29
        Me.cmdBuscarFuncionLeyenda.Text = "f(x)"
        Me.cmdBuscarFuncionLeyenda.UseVisualStyleBackColor = True
        '
        'chkRepetir_titulo_cada_hoja
        '
        Me.chkRepetir_titulo_cada_hoja.AutoSize = True
        Me.chkRepetir_titulo_cada_hoja.Location = New System.Drawing.Point(15, 275)
        Me.chkRepetir_titulo_cada_hoja.Name = "chkRepetir_titulo_cada_hoja"
        Me.chkRepetir_titulo_cada_hoja.Size = New System.Drawing.Size(152, 17)
        Me.chkRepetir_titulo_cada_hoja.TabIndex = 30
        Me.chkRepetir_titulo_cada_hoja.Text = "Repetir título en cada hoja"
        Me.chkRepetir_titulo_cada_hoja.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 434)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(525, 22)
        Me.StatusStrip1.TabIndex = 31
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdAceptar)
        Me.Panel2.Location = New System.Drawing.Point(0, 384)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(525, 50)
        Me.Panel2.TabIndex = 32
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(423, 10)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.Location = New System.Drawing.Point(327, 10)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(90, 28)
        Me.cmdAceptar.TabIndex = 0
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'frmListados_diseñador_mis_reportes_propiedades_cortes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(525, 456)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.chkRepetir_titulo_cada_hoja)
        Me.Controls.Add(Me.cmdBuscarFuncionLeyenda)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdValida_leyenda)
        Me.Controls.Add(Me.txtLeyenda)
        Me.Controls.Add(Me.chkSalto_pagina)
        Me.Controls.Add(Me.chkImprimir_totales)
        Me.Controls.Add(Me.chkImprimir_titulo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCampo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmListados_diseñador_mis_reportes_propiedades_cortes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Grupo"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCampo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkImprimir_titulo As System.Windows.Forms.CheckBox
    Friend WithEvents chkImprimir_totales As System.Windows.Forms.CheckBox
    Friend WithEvents chkSalto_pagina As System.Windows.Forms.CheckBox
    Friend WithEvents cmdValida_leyenda As System.Windows.Forms.Button
    Friend WithEvents txtLeyenda As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarFuncionLeyenda As System.Windows.Forms.Button
    Friend WithEvents chkRepetir_titulo_cada_hoja As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
End Class
