<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmArchivos_parametros_calculo_IVA_automatico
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
        Me.chkVentas = New System.Windows.Forms.CheckBox()
        Me.chkCompras = New System.Windows.Forms.CheckBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkVentas
        '
        Me.chkVentas.AutoSize = True
        Me.chkVentas.Location = New System.Drawing.Point(12, 14)
        Me.chkVentas.Text = "Calcular el IVA automáticamente en las ventas"
        Me.chkVentas.Name = "chkVentas"
        Me.chkVentas.TabIndex = 0
        '
        'chkCompras
        '
        Me.chkCompras.AutoSize = True
        Me.chkCompras.Location = New System.Drawing.Point(12, 40)
        Me.chkCompras.Text = "Calcular el IVA automáticamente en las compras"
        Me.chkCompras.Name = "chkCompras"
        Me.chkCompras.TabIndex = 1
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(258, 72)
        Me.cmdCancelar.Size = New System.Drawing.Size(84, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.TabIndex = 2
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(162, 72)
        Me.cmdGrabar.Size = New System.Drawing.Size(84, 25)
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.UseVisualStyleBackColor = True
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.TabIndex = 3
        '
        'frmArchivos_parametros_calculo_IVA_automatico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(360, 109)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.chkCompras)
        Me.Controls.Add(Me.chkVentas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmArchivos_parametros_calculo_IVA_automatico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cálculo de IVA automático"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkVentas As System.Windows.Forms.CheckBox
    Friend WithEvents chkCompras As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button

End Class
