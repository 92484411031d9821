<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCG_Movimientos_automaticos_ajuste_por_inflacion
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
        Me.txtPeriodo_inicio = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPeriodo_cierre = New System.Windows.Forms.MaskedTextBox()
        Me.optIndirecto = New System.Windows.Forms.RadioButton()
        Me.optDirecto = New System.Windows.Forms.RadioButton()
        Me.cmdCalcular = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "PERIODO DE INICIO"
        Me.Label1.Name = "Label1"
        '
        'txtPeriodo_inicio
        '
        Me.txtPeriodo_inicio.Location = New System.Drawing.Point(140, 12)
        Me.txtPeriodo_inicio.Mask = "00/0000"
        Me.txtPeriodo_inicio.Size = New System.Drawing.Size(60, 20)
        Me.txtPeriodo_inicio.TabIndex = 0
        Me.txtPeriodo_inicio.Name = "txtPeriodo_inicio"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Text = "PERIODO DE CIERRE"
        Me.Label2.Name = "Label2"
        '
        'txtPeriodo_cierre
        '
        Me.txtPeriodo_cierre.Location = New System.Drawing.Point(140, 42)
        Me.txtPeriodo_cierre.Mask = "00/0000"
        Me.txtPeriodo_cierre.Size = New System.Drawing.Size(60, 20)
        Me.txtPeriodo_cierre.TabIndex = 1
        Me.txtPeriodo_cierre.Name = "txtPeriodo_cierre"
        '
        'optIndirecto
        '
        Me.optIndirecto.AutoSize = True
        Me.optIndirecto.Checked = True
        Me.optIndirecto.Location = New System.Drawing.Point(15, 75)
        Me.optIndirecto.Text = "Método indirecto (cuentas con ajuste automático)"
        Me.optIndirecto.TabIndex = 2
        Me.optIndirecto.Name = "optIndirecto"
        '
        'optDirecto
        '
        Me.optDirecto.AutoSize = True
        Me.optDirecto.Location = New System.Drawing.Point(15, 98)
        Me.optDirecto.Text = "Método directo (cuentas monetarias)"
        Me.optDirecto.TabIndex = 3
        Me.optDirecto.Name = "optDirecto"
        '
        'cmdCalcular
        '
        Me.cmdCalcular.Location = New System.Drawing.Point(102, 132)
        Me.cmdCalcular.Size = New System.Drawing.Size(105, 28)
        Me.cmdCalcular.Text = "C&álculos"
        Me.cmdCalcular.UseVisualStyleBackColor = True
        Me.cmdCalcular.TabIndex = 4
        Me.cmdCalcular.Name = "cmdCalcular"
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(213, 132)
        Me.cmdSalir.Size = New System.Drawing.Size(105, 28)
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        Me.cmdSalir.TabIndex = 5
        Me.cmdSalir.Name = "cmdSalir"
        '
        'frmCG_Movimientos_automaticos_ajuste_por_inflacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(330, 170)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPeriodo_inicio)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPeriodo_cierre)
        Me.Controls.Add(Me.optIndirecto)
        Me.Controls.Add(Me.optDirecto)
        Me.Controls.Add(Me.cmdCalcular)
        Me.Controls.Add(Me.cmdSalir)
        Me.KeyPreview = True
        Me.Name = "frmCG_Movimientos_automaticos_ajuste_por_inflacion"
        Me.Text = "Ajuste por inflación"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo_inicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo_cierre As System.Windows.Forms.MaskedTextBox
    Friend WithEvents optIndirecto As System.Windows.Forms.RadioButton
    Friend WithEvents optDirecto As System.Windows.Forms.RadioButton
    Friend WithEvents cmdCalcular As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
End Class
