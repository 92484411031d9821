<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLI_Listados_numerar_hojas_pagina_formato_cooperativas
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
        Me.txtNumero_pagina_desde = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumero_pagina_hasta = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNumero_habilitacion_SEACMCEL = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Desde la página:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'txtNumero_pagina_desde
        '
        Me.txtNumero_pagina_desde.Location = New System.Drawing.Point(150, 12)
        Me.txtNumero_pagina_desde.Size = New System.Drawing.Size(80, 20)
        Me.txtNumero_pagina_desde.Name = "txtNumero_pagina_desde"
        Me.txtNumero_pagina_desde.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Text = "Hasta la página:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtNumero_pagina_hasta
        '
        Me.txtNumero_pagina_hasta.Location = New System.Drawing.Point(150, 38)
        Me.txtNumero_pagina_hasta.Size = New System.Drawing.Size(80, 20)
        Me.txtNumero_pagina_hasta.Name = "txtNumero_pagina_hasta"
        Me.txtNumero_pagina_hasta.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Text = "Habilitación SEACMCEL:"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        '
        'txtNumero_habilitacion_SEACMCEL
        '
        Me.txtNumero_habilitacion_SEACMCEL.Location = New System.Drawing.Point(150, 64)
        Me.txtNumero_habilitacion_SEACMCEL.Size = New System.Drawing.Size(100, 20)
        Me.txtNumero_habilitacion_SEACMCEL.Name = "txtNumero_habilitacion_SEACMCEL"
        Me.txtNumero_habilitacion_SEACMCEL.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Text = "Título:"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New System.Drawing.Point(150, 90)
        Me.txtTitulo.Size = New System.Drawing.Size(250, 20)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.TabIndex = 7
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(318, 124)
        Me.cmdCancelar.Size = New System.Drawing.Size(84, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.TabIndex = 8
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(222, 124)
        Me.cmdAceptar.Size = New System.Drawing.Size(84, 25)
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.TabIndex = 9
        '
        'frmLI_Listados_numerar_hojas_pagina_formato_cooperativas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(420, 161)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNumero_habilitacion_SEACMCEL)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNumero_pagina_hasta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNumero_pagina_desde)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLI_Listados_numerar_hojas_pagina_formato_cooperativas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Numeración de hojas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNumero_pagina_desde As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNumero_pagina_hasta As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumero_habilitacion_SEACMCEL As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button

End Class
