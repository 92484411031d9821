<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLI_Listados_movimientos_ventas_libro_iva_imprimir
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
        Me.opConMembrete = New System.Windows.Forms.RadioButton()
        Me.opSinMembrete = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNumero_pagina = New System.Windows.Forms.TextBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'opConMembrete
        '
        Me.opConMembrete.AutoSize = True
        Me.opConMembrete.Location = New System.Drawing.Point(12, 14)
        Me.opConMembrete.Text = "Con membrete"
        Me.opConMembrete.Name = "opConMembrete"
        Me.opConMembrete.TabIndex = 0
        '
        'opSinMembrete
        '
        Me.opSinMembrete.AutoSize = True
        Me.opSinMembrete.Location = New System.Drawing.Point(12, 40)
        Me.opSinMembrete.Text = "Sin membrete"
        Me.opSinMembrete.Name = "opSinMembrete"
        Me.opSinMembrete.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 67)
        Me.Label1.Text = "Primera página:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        '
        'txtNumero_pagina
        '
        Me.txtNumero_pagina.Location = New System.Drawing.Point(150, 64)
        Me.txtNumero_pagina.Size = New System.Drawing.Size(80, 20)
        Me.txtNumero_pagina.Name = "txtNumero_pagina"
        Me.txtNumero_pagina.TabIndex = 3
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(218, 98)
        Me.cmdCancelar.Size = New System.Drawing.Size(84, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.TabIndex = 4
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(122, 98)
        Me.cmdAceptar.Size = New System.Drawing.Size(84, 25)
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.TabIndex = 5
        '
        'frmLI_Listados_movimientos_ventas_libro_iva_imprimir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(320, 135)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.txtNumero_pagina)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.opSinMembrete)
        Me.Controls.Add(Me.opConMembrete)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLI_Listados_movimientos_ventas_libro_iva_imprimir"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents opConMembrete As System.Windows.Forms.RadioButton
    Friend WithEvents opSinMembrete As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNumero_pagina As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button

End Class
