<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_movimientos_balance_coefieciente_ajuste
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMes_desde = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMes_hasta = New System.Windows.Forms.MaskedTextBox()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "MES BASE"
        Me.Label1.Name = "Label1"
        '
        'txtMes_desde
        '
        Me.txtMes_desde.Location = New System.Drawing.Point(120, 12)
        Me.txtMes_desde.Mask = "00/0000"
        Me.txtMes_desde.Size = New System.Drawing.Size(70, 20)
        Me.txtMes_desde.TabIndex = 0
        Me.txtMes_desde.Name = "txtMes_desde"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Text = "MES FINAL"
        Me.Label2.Name = "Label2"
        '
        'txtMes_hasta
        '
        Me.txtMes_hasta.Location = New System.Drawing.Point(120, 42)
        Me.txtMes_hasta.Mask = "00/0000"
        Me.txtMes_hasta.Size = New System.Drawing.Size(70, 20)
        Me.txtMes_hasta.TabIndex = 1
        Me.txtMes_hasta.Name = "txtMes_hasta"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(24, 85)
        Me.cmdAceptar.Size = New System.Drawing.Size(105, 28)
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        Me.cmdAceptar.TabIndex = 2
        Me.cmdAceptar.Name = "cmdAceptar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(135, 85)
        Me.cmdCancelar.Size = New System.Drawing.Size(105, 28)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.Name = "cmdCancelar"
        '
        'frmListados_movimientos_balance_coefieciente_ajuste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.cmdAceptar
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(260, 130)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMes_desde)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtMes_hasta)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.KeyPreview = True
        Me.Name = "frmListados_movimientos_balance_coefieciente_ajuste"
        Me.Text = "Coeficiente de ajuste"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMes_desde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMes_hasta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
