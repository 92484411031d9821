<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLI_Movimientos_ventas_facturas_tributos_nuevo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLI_Movimientos_ventas_facturas_tributos_nuevo))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBase_imponible = New System.Windows.Forms.TextBox()
        Me.txtAlicuota = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTipo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtJurisdiccion_municipal = New System.Windows.Forms.ComboBox()
        Me.txtCodigo_jurisdiccion = New System.Windows.Forms.TextBox()
        Me.txtDescripcion_jurisdiccion = New System.Windows.Forms.Label()
        Me.cmdBuscarJurisdiccion = New System.Windows.Forms.Button()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(19, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 10125
        Me.Label1.Text = "BASE IMPONIBLE"
        '
        'txtBase_imponible
        '
        Me.txtBase_imponible.Location = New System.Drawing.Point(202, 103)
        Me.txtBase_imponible.Name = "txtBase_imponible"
        Me.txtBase_imponible.Size = New System.Drawing.Size(118, 20)
        Me.txtBase_imponible.TabIndex = 40
        Me.txtBase_imponible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAlicuota
        '
        Me.txtAlicuota.Location = New System.Drawing.Point(202, 129)
        Me.txtAlicuota.Name = "txtAlicuota"
        Me.txtAlicuota.Size = New System.Drawing.Size(118, 20)
        Me.txtAlicuota.TabIndex = 50
        Me.txtAlicuota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(19, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 10127
        Me.Label3.Text = "ALICUOTA"
        '
        'txtImporte
        '
        Me.txtImporte.Location = New System.Drawing.Point(202, 155)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(118, 20)
        Me.txtImporte.TabIndex = 60
        Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(19, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 10129
        Me.Label4.Text = "IMPORTE"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.cmdCancelar)
        Me.Panel4.Controls.Add(Me.cmdAceptar)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 201)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(560, 48)
        Me.Panel4.TabIndex = 10131
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(448, 11)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(100, 28)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAceptar.Location = New System.Drawing.Point(342, 11)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(100, 28)
        Me.cmdAceptar.TabIndex = 0
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(19, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 10133
        Me.Label6.Text = "TIPO DE IMPUESTO"
        '
        'txtTipo
        '
        Me.txtTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo.FormattingEnabled = True
        Me.txtTipo.Location = New System.Drawing.Point(202, 15)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(346, 21)
        Me.txtTipo.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(19, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 10135
        Me.Label2.Text = "JURISDICCION IIBB"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(19, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(143, 13)
        Me.Label10.TabIndex = 10137
        Me.Label10.Text = "JURISDICCION MUNICIPAL"
        '
        'txtJurisdiccion_municipal
        '
        Me.txtJurisdiccion_municipal.FormattingEnabled = True
        Me.txtJurisdiccion_municipal.Location = New System.Drawing.Point(202, 72)
        Me.txtJurisdiccion_municipal.MaxLength = 40
        Me.txtJurisdiccion_municipal.Name = "txtJurisdiccion_municipal"
        Me.txtJurisdiccion_municipal.Size = New System.Drawing.Size(346, 21)
        Me.txtJurisdiccion_municipal.TabIndex = 30
        '
        'txtCodigo_jurisdiccion
        '
        Me.txtCodigo_jurisdiccion.Location = New System.Drawing.Point(202, 45)
        Me.txtCodigo_jurisdiccion.MaxLength = 15
        Me.txtCodigo_jurisdiccion.Name = "txtCodigo_jurisdiccion"
        Me.txtCodigo_jurisdiccion.Size = New System.Drawing.Size(75, 20)
        Me.txtCodigo_jurisdiccion.TabIndex = 10
        '
        'txtDescripcion_jurisdiccion
        '
        Me.txtDescripcion_jurisdiccion.Location = New System.Drawing.Point(316, 45)
        Me.txtDescripcion_jurisdiccion.Name = "txtDescripcion_jurisdiccion"
        Me.txtDescripcion_jurisdiccion.Size = New System.Drawing.Size(232, 20)
        Me.txtDescripcion_jurisdiccion.TabIndex = 10202
        '
        'cmdBuscarJurisdiccion
        '
        Me.cmdBuscarJurisdiccion.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarJurisdiccion.BackgroundImage = CType(resources.GetObject("cmdBuscarJurisdiccion.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscarJurisdiccion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarJurisdiccion.FlatAppearance.BorderSize = 0
        Me.cmdBuscarJurisdiccion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarJurisdiccion.ImageKey = "(ninguno)"
        Me.cmdBuscarJurisdiccion.Location = New System.Drawing.Point(283, 45)
        Me.cmdBuscarJurisdiccion.Name = "cmdBuscarJurisdiccion"
        Me.cmdBuscarJurisdiccion.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarJurisdiccion.TabIndex = 10201
        Me.cmdBuscarJurisdiccion.TabStop = False
        Me.cmdBuscarJurisdiccion.UseVisualStyleBackColor = False
        '
        'frmLI_Movimientos_ventas_facturas_tributos_nuevo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(560, 249)
        Me.Controls.Add(Me.txtDescripcion_jurisdiccion)
        Me.Controls.Add(Me.cmdBuscarJurisdiccion)
        Me.Controls.Add(Me.txtCodigo_jurisdiccion)
        Me.Controls.Add(Me.txtJurisdiccion_municipal)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTipo)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.txtImporte)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtAlicuota)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtBase_imponible)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmLI_Movimientos_ventas_facturas_tributos_nuevo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Impuestos"
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBase_imponible As System.Windows.Forms.TextBox
    Friend WithEvents txtAlicuota As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtJurisdiccion_municipal As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodigo_jurisdiccion As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscarJurisdiccion As System.Windows.Forms.Button
    Friend WithEvents txtDescripcion_jurisdiccion As System.Windows.Forms.Label
End Class
