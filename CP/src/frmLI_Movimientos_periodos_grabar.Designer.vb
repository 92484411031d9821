<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLI_Movimientos_periodos_grabar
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
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCondicion_iva = New System.Windows.Forms.ComboBox()
        Me.chkNOCalcularIVAComputable = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Período:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Mask = "00/0000"
        Me.txtPeriodo.Location = New System.Drawing.Point(150, 12)
        Me.txtPeriodo.Size = New System.Drawing.Size(60, 20)
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Text = "Condición de IVA:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtCondicion_iva
        '
        Me.txtCondicion_iva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCondicion_iva.Location = New System.Drawing.Point(150, 38)
        Me.txtCondicion_iva.Size = New System.Drawing.Size(250, 20)
        Me.txtCondicion_iva.Name = "txtCondicion_iva"
        Me.txtCondicion_iva.TabIndex = 3
        '
        'chkNOCalcularIVAComputable
        '
        Me.chkNOCalcularIVAComputable.AutoSize = True
        Me.chkNOCalcularIVAComputable.Location = New System.Drawing.Point(12, 66)
        Me.chkNOCalcularIVAComputable.Text = "No calcular el IVA computable"
        Me.chkNOCalcularIVAComputable.Name = "chkNOCalcularIVAComputable"
        Me.chkNOCalcularIVAComputable.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 93)
        Me.Label3.Text = "Observaciones:"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Location = New System.Drawing.Point(150, 90)
        Me.txtObservaciones.Size = New System.Drawing.Size(250, 20)
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.TabIndex = 6
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(318, 124)
        Me.cmdCancelar.Size = New System.Drawing.Size(84, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.TabIndex = 7
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(222, 124)
        Me.cmdGrabar.Size = New System.Drawing.Size(84, 25)
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.UseVisualStyleBackColor = True
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.TabIndex = 8
        '
        'frmLI_Movimientos_periodos_grabar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(420, 161)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.txtObservaciones)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkNOCalcularIVAComputable)
        Me.Controls.Add(Me.txtCondicion_iva)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLI_Movimientos_periodos_grabar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Período"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCondicion_iva As System.Windows.Forms.ComboBox
    Friend WithEvents chkNOCalcularIVAComputable As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button

End Class
