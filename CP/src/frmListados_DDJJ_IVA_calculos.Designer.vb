<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmListados_DDJJ_IVA_calculos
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
        Me.txtDebito_fiscal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCredito_fiscal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRetenciones = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPercepciones = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSaldo = New System.Windows.Forms.TextBox()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Débito fiscal:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'txtDebito_fiscal
        '
        Me.txtDebito_fiscal.ReadOnly = True
        Me.txtDebito_fiscal.Location = New System.Drawing.Point(150, 12)
        Me.txtDebito_fiscal.Size = New System.Drawing.Size(140, 20)
        Me.txtDebito_fiscal.Name = "txtDebito_fiscal"
        Me.txtDebito_fiscal.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Text = "Crédito fiscal computable:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtCredito_fiscal
        '
        Me.txtCredito_fiscal.ReadOnly = True
        Me.txtCredito_fiscal.Location = New System.Drawing.Point(150, 38)
        Me.txtCredito_fiscal.Size = New System.Drawing.Size(140, 20)
        Me.txtCredito_fiscal.Name = "txtCredito_fiscal"
        Me.txtCredito_fiscal.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Text = "Retenciones sufridas:"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        '
        'txtRetenciones
        '
        Me.txtRetenciones.ReadOnly = True
        Me.txtRetenciones.Location = New System.Drawing.Point(150, 64)
        Me.txtRetenciones.Size = New System.Drawing.Size(140, 20)
        Me.txtRetenciones.Name = "txtRetenciones"
        Me.txtRetenciones.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Text = "Percepciones sufridas:"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        '
        'txtPercepciones
        '
        Me.txtPercepciones.ReadOnly = True
        Me.txtPercepciones.Location = New System.Drawing.Point(150, 90)
        Me.txtPercepciones.Size = New System.Drawing.Size(140, 20)
        Me.txtPercepciones.Name = "txtPercepciones"
        Me.txtPercepciones.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Text = "Saldo:"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        '
        'txtSaldo
        '
        Me.txtSaldo.ReadOnly = True
        Me.txtSaldo.Location = New System.Drawing.Point(150, 116)
        Me.txtSaldo.Size = New System.Drawing.Size(140, 20)
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.TabIndex = 9
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(258, 150)
        Me.cmdSalir.Size = New System.Drawing.Size(84, 25)
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.TabIndex = 10
        '
        'frmListados_DDJJ_IVA_calculos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(360, 187)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.txtSaldo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPercepciones)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtRetenciones)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCredito_fiscal)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDebito_fiscal)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmListados_DDJJ_IVA_calculos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IVA - F.2002 - Cálculo de débitos y créditos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDebito_fiscal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCredito_fiscal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRetenciones As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPercepciones As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSaldo As System.Windows.Forms.TextBox
    Friend WithEvents cmdSalir As System.Windows.Forms.Button

End Class
