<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCG_Movimientos_asientos_grabar_renglon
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
        Me.txtImputacion = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigo_cuenta = New System.Windows.Forms.TextBox()
        Me.cmdBuscarCuenta = New System.Windows.Forms.Button()
        Me.txtDescripcion_cuenta = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "IMPUTACION"
        Me.Label1.Name = "Label1"
        '
        'txtImputacion
        '
        Me.txtImputacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtImputacion.Items.AddRange(New Object() {"DEBE", "HABER"})
        Me.txtImputacion.Location = New System.Drawing.Point(100, 12)
        Me.txtImputacion.Size = New System.Drawing.Size(100, 21)
        Me.txtImputacion.TabIndex = 0
        Me.txtImputacion.Name = "txtImputacion"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Text = "CUENTA"
        Me.Label2.Name = "Label2"
        '
        'txtCodigo_cuenta
        '
        Me.txtCodigo_cuenta.Location = New System.Drawing.Point(100, 42)
        Me.txtCodigo_cuenta.Size = New System.Drawing.Size(110, 20)
        Me.txtCodigo_cuenta.MaxLength = 14
        Me.txtCodigo_cuenta.TabIndex = 1
        Me.txtCodigo_cuenta.Name = "txtCodigo_cuenta"
        '
        'cmdBuscarCuenta
        '
        Me.cmdBuscarCuenta.Location = New System.Drawing.Point(215, 41)
        Me.cmdBuscarCuenta.Size = New System.Drawing.Size(30, 28)
        Me.cmdBuscarCuenta.Text = "..."
        Me.cmdBuscarCuenta.UseVisualStyleBackColor = True
        Me.cmdBuscarCuenta.TabIndex = 2
        Me.cmdBuscarCuenta.Name = "cmdBuscarCuenta"
        '
        'txtDescripcion_cuenta
        '
        Me.txtDescripcion_cuenta.Location = New System.Drawing.Point(250, 45)
        Me.txtDescripcion_cuenta.Size = New System.Drawing.Size(260, 13)
        Me.txtDescripcion_cuenta.Name = "txtDescripcion_cuenta"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Text = "IMPORTE"
        Me.Label3.Name = "Label3"
        '
        'txtImporte
        '
        Me.txtImporte.Location = New System.Drawing.Point(100, 72)
        Me.txtImporte.Size = New System.Drawing.Size(110, 20)
        Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtImporte.TabIndex = 3
        Me.txtImporte.Name = "txtImporte"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 105)
        Me.Label4.Text = "DESCRIPCION"
        Me.Label4.Name = "Label4"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(100, 102)
        Me.txtDescripcion.Size = New System.Drawing.Size(410, 20)
        Me.txtDescripcion.MaxLength = 100
        Me.txtDescripcion.TabIndex = 4
        Me.txtDescripcion.Name = "txtDescripcion"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(294, 145)
        Me.cmdAceptar.Size = New System.Drawing.Size(105, 28)
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Name = "cmdAceptar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(405, 145)
        Me.cmdCancelar.Size = New System.Drawing.Size(105, 28)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Name = "cmdCancelar"
        '
        'frmCG_Movimientos_asientos_grabar_renglon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.cmdAceptar
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(520, 190)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtImputacion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodigo_cuenta)
        Me.Controls.Add(Me.cmdBuscarCuenta)
        Me.Controls.Add(Me.txtDescripcion_cuenta)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtImporte)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.KeyPreview = True
        Me.Name = "frmCG_Movimientos_asientos_grabar_renglon"
        Me.Text = "Renglón"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtImputacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_cuenta As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscarCuenta As System.Windows.Forms.Button
    Friend WithEvents txtDescripcion_cuenta As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
