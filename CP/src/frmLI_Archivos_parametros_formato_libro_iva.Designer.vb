<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLI_Archivos_parametros_formato_libro_iva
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
        Me.opGeneral = New System.Windows.Forms.RadioButton()
        Me.opCooperativas = New System.Windows.Forms.RadioButton()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'opGeneral
        '
        Me.opGeneral.AutoSize = True
        Me.opGeneral.Location = New System.Drawing.Point(12, 14)
        Me.opGeneral.Text = "General"
        Me.opGeneral.Name = "opGeneral"
        Me.opGeneral.TabIndex = 0
        '
        'opCooperativas
        '
        Me.opCooperativas.AutoSize = True
        Me.opCooperativas.Location = New System.Drawing.Point(12, 40)
        Me.opCooperativas.Text = "Cooperativas"
        Me.opCooperativas.Name = "opCooperativas"
        Me.opCooperativas.TabIndex = 1
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(218, 72)
        Me.cmdCancelar.Size = New System.Drawing.Size(84, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.TabIndex = 2
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(122, 72)
        Me.cmdGrabar.Size = New System.Drawing.Size(84, 25)
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.UseVisualStyleBackColor = True
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.TabIndex = 3
        '
        'frmLI_Archivos_parametros_formato_libro_iva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(320, 109)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.opCooperativas)
        Me.Controls.Add(Me.opGeneral)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLI_Archivos_parametros_formato_libro_iva"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Formato del libro IVA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents opGeneral As System.Windows.Forms.RadioButton
    Friend WithEvents opCooperativas As System.Windows.Forms.RadioButton
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button

End Class
