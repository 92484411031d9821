<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmIVA_Archivos_parametros_local_tipo_validar_padron_afip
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
        Me.txtTipo_validacion = New System.Windows.Forms.ComboBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Validación:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'txtTipo_validacion
        '
        Me.txtTipo_validacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_validacion.Location = New System.Drawing.Point(150, 12)
        Me.txtTipo_validacion.Size = New System.Drawing.Size(250, 20)
        Me.txtTipo_validacion.Name = "txtTipo_validacion"
        Me.txtTipo_validacion.TabIndex = 1
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(318, 46)
        Me.cmdCancelar.Size = New System.Drawing.Size(84, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.TabIndex = 2
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(222, 46)
        Me.cmdGrabar.Size = New System.Drawing.Size(84, 25)
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.UseVisualStyleBackColor = True
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.TabIndex = 3
        '
        'frmIVA_Archivos_parametros_local_tipo_validar_padron_afip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(420, 83)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.txtTipo_validacion)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIVA_Archivos_parametros_local_tipo_validar_padron_afip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Validación de documentos en AFIP"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_validacion As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button

End Class
