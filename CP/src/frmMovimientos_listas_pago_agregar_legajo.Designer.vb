<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientos_listas_pago_agregar_legajo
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
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLegajo2 = New System.Windows.Forms.Label()
        Me.txtLegajo1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSimbolo = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.txtLeyenda = New System.Windows.Forms.Label()
        Me.txtCalculo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdBuscarLegajo = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(459, 184)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(99, 28)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(354, 184)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(99, 28)
        Me.cmdGrabar.TabIndex = 2
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdBuscarLegajo)
        Me.GroupBox1.Controls.Add(Me.txtLegajo2)
        Me.GroupBox1.Controls.Add(Me.txtLegajo1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(545, 47)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtLegajo2
        '
        Me.txtLegajo2.Location = New System.Drawing.Point(251, 19)
        Me.txtLegajo2.Name = "txtLegajo2"
        Me.txtLegajo2.Size = New System.Drawing.Size(279, 18)
        Me.txtLegajo2.TabIndex = 37
        '
        'txtLegajo1
        '
        Me.txtLegajo1.Location = New System.Drawing.Point(128, 19)
        Me.txtLegajo1.Name = "txtLegajo1"
        Me.txtLegajo1.Size = New System.Drawing.Size(83, 20)
        Me.txtLegajo1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(7, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "LEGAJO"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSimbolo)
        Me.GroupBox2.Controls.Add(Me.txtValor)
        Me.GroupBox2.Controls.Add(Me.txtLeyenda)
        Me.GroupBox2.Controls.Add(Me.txtCalculo)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 66)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(546, 96)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'txtSimbolo
        '
        Me.txtSimbolo.AutoSize = True
        Me.txtSimbolo.Location = New System.Drawing.Point(238, 60)
        Me.txtSimbolo.Name = "txtSimbolo"
        Me.txtSimbolo.Size = New System.Drawing.Size(15, 13)
        Me.txtSimbolo.TabIndex = 4
        Me.txtSimbolo.Text = "%"
        '
        'txtValor
        '
        Me.txtValor.Location = New System.Drawing.Point(128, 57)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(100, 20)
        Me.txtValor.TabIndex = 1
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLeyenda
        '
        Me.txtLeyenda.AutoSize = True
        Me.txtLeyenda.ForeColor = System.Drawing.Color.Navy
        Me.txtLeyenda.Location = New System.Drawing.Point(7, 60)
        Me.txtLeyenda.Name = "txtLeyenda"
        Me.txtLeyenda.Size = New System.Drawing.Size(56, 13)
        Me.txtLeyenda.TabIndex = 2
        Me.txtLeyenda.Text = "IMPORTE"
        '
        'txtCalculo
        '
        Me.txtCalculo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCalculo.FormattingEnabled = True
        Me.txtCalculo.Items.AddRange(New Object() {"", "1 - Porcentaje", "2 - Importe"})
        Me.txtCalculo.Location = New System.Drawing.Point(128, 20)
        Me.txtCalculo.Name = "txtCalculo"
        Me.txtCalculo.Size = New System.Drawing.Size(402, 21)
        Me.txtCalculo.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(7, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "CALCULO"
        '
        'cmdBuscarLegajo
        '
        Me.cmdBuscarLegajo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLegajo.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarLegajo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLegajo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLegajo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLegajo.ImageKey = "CP 09.ico"
        Me.cmdBuscarLegajo.Location = New System.Drawing.Point(217, 19)
        Me.cmdBuscarLegajo.Name = "cmdBuscarLegajo"
        Me.cmdBuscarLegajo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLegajo.TabIndex = 57
        Me.cmdBuscarLegajo.TabStop = False
        Me.cmdBuscarLegajo.UseVisualStyleBackColor = False
        '
        'frmMovimientosCrNuevoLegajo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(574, 226)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Name = "frmMovimientosCrNuevoLegajo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nuevo legajo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLegajo2 As System.Windows.Forms.Label
    Friend WithEvents txtLegajo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSimbolo As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents txtLeyenda As System.Windows.Forms.Label
    Friend WithEvents txtCalculo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarLegajo As System.Windows.Forms.Button
End Class
