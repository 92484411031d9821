<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmArchivos_parametros_percepciones_importacion_xlsx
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
        Me.txtPorcentaje_percepcion_iibb = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPorcentaje_percepcion_iva_2100 = New System.Windows.Forms.TextBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "% percepción IIBB:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'txtPorcentaje_percepcion_iibb
        '
        Me.txtPorcentaje_percepcion_iibb.Location = New System.Drawing.Point(150, 12)
        Me.txtPorcentaje_percepcion_iibb.Size = New System.Drawing.Size(80, 20)
        Me.txtPorcentaje_percepcion_iibb.Name = "txtPorcentaje_percepcion_iibb"
        Me.txtPorcentaje_percepcion_iibb.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Text = "% percepción IVA 21%:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtPorcentaje_percepcion_iva_2100
        '
        Me.txtPorcentaje_percepcion_iva_2100.Location = New System.Drawing.Point(150, 38)
        Me.txtPorcentaje_percepcion_iva_2100.Size = New System.Drawing.Size(80, 20)
        Me.txtPorcentaje_percepcion_iva_2100.Name = "txtPorcentaje_percepcion_iva_2100"
        Me.txtPorcentaje_percepcion_iva_2100.TabIndex = 3
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(258, 72)
        Me.cmdCancelar.Size = New System.Drawing.Size(84, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.TabIndex = 4
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(162, 72)
        Me.cmdGrabar.Size = New System.Drawing.Size(84, 25)
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.UseVisualStyleBackColor = True
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.TabIndex = 5
        '
        'frmArchivos_parametros_percepciones_importacion_xlsx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(360, 109)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.txtPorcentaje_percepcion_iva_2100)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPorcentaje_percepcion_iibb)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmArchivos_parametros_percepciones_importacion_xlsx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Percepciones de la importación de compras (.xlsx)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentaje_percepcion_iibb As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentaje_percepcion_iva_2100 As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button

End Class
