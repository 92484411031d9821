<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCG_Archivos_parametros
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
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDescripcion_cuenta_recpam = New System.Windows.Forms.Label()
        Me.cmdBuscar_cuenta_recpam = New System.Windows.Forms.Button()
        Me.txtCodigo_cuenta_recpam = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo_cuenta_resultado = New System.Windows.Forms.TextBox()
        Me.cmdCuentaResultados = New System.Windows.Forms.Button()
        Me.txtDescripcion_cuenta_resultado = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(436, 13)
        Me.Label12.TabIndex = 10099
        Me.Label12.Text = "Es impresindible inicar la cuenta recpam antes de realizar el proceso de ajuste p" & _
    "or inflación."
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Location = New System.Drawing.Point(12, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(591, 23)
        Me.Label11.TabIndex = 10098
        Me.Label11.Text = "Cuenta de resultados por cambio en el poder adquisitivo de la moneda (RECPAM)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDescripcion_cuenta_recpam
        '
        Me.txtDescripcion_cuenta_recpam.Location = New System.Drawing.Point(311, 64)
        Me.txtDescripcion_cuenta_recpam.Name = "txtDescripcion_cuenta_recpam"
        Me.txtDescripcion_cuenta_recpam.Size = New System.Drawing.Size(294, 20)
        Me.txtDescripcion_cuenta_recpam.TabIndex = 10097
        Me.txtDescripcion_cuenta_recpam.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBuscar_cuenta_recpam
        '
        Me.cmdBuscar_cuenta_recpam.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscar_cuenta_recpam.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscar_cuenta_recpam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscar_cuenta_recpam.FlatAppearance.BorderSize = 0
        Me.cmdBuscar_cuenta_recpam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscar_cuenta_recpam.ImageKey = "(ninguno)"
        Me.cmdBuscar_cuenta_recpam.Location = New System.Drawing.Point(285, 65)
        Me.cmdBuscar_cuenta_recpam.Name = "cmdBuscar_cuenta_recpam"
        Me.cmdBuscar_cuenta_recpam.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscar_cuenta_recpam.TabIndex = 10096
        Me.cmdBuscar_cuenta_recpam.TabStop = False
        Me.cmdBuscar_cuenta_recpam.UseVisualStyleBackColor = False
        '
        'txtCodigo_cuenta_recpam
        '
        Me.txtCodigo_cuenta_recpam.Location = New System.Drawing.Point(174, 63)
        Me.txtCodigo_cuenta_recpam.MaxLength = 14
        Me.txtCodigo_cuenta_recpam.Name = "txtCodigo_cuenta_recpam"
        Me.txtCodigo_cuenta_recpam.Size = New System.Drawing.Size(103, 20)
        Me.txtCodigo_cuenta_recpam.TabIndex = 10094
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(15, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 10095
        Me.Label9.Text = "CUENTA RECPAM"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 273)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(611, 24)
        Me.StatusStrip1.TabIndex = 10100
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(95, 19)
        Me.ToolStripStatusLabel2.Text = "F12 -> Terminar"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdGrabar)
        Me.Panel2.Location = New System.Drawing.Point(0, 220)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(611, 50)
        Me.Panel2.TabIndex = 10101
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(509, 10)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancelar.TabIndex = 2
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.Location = New System.Drawing.Point(413, 10)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(90, 28)
        Me.cmdGrabar.TabIndex = 1
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(18, 163)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 10102
        Me.Label1.Text = "CUENTA RESULTADOS"
        '
        'txtCodigo_cuenta_resultado
        '
        Me.txtCodigo_cuenta_resultado.Location = New System.Drawing.Point(174, 160)
        Me.txtCodigo_cuenta_resultado.MaxLength = 14
        Me.txtCodigo_cuenta_resultado.Name = "txtCodigo_cuenta_resultado"
        Me.txtCodigo_cuenta_resultado.Size = New System.Drawing.Size(103, 20)
        Me.txtCodigo_cuenta_resultado.TabIndex = 10103
        '
        'cmdCuentaResultados
        '
        Me.cmdCuentaResultados.BackColor = System.Drawing.Color.Transparent
        Me.cmdCuentaResultados.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdCuentaResultados.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCuentaResultados.FlatAppearance.BorderSize = 0
        Me.cmdCuentaResultados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCuentaResultados.ImageKey = "(ninguno)"
        Me.cmdCuentaResultados.Location = New System.Drawing.Point(285, 163)
        Me.cmdCuentaResultados.Name = "cmdCuentaResultados"
        Me.cmdCuentaResultados.Size = New System.Drawing.Size(20, 18)
        Me.cmdCuentaResultados.TabIndex = 10104
        Me.cmdCuentaResultados.TabStop = False
        Me.cmdCuentaResultados.UseVisualStyleBackColor = False
        '
        'txtDescripcion_cuenta_resultado
        '
        Me.txtDescripcion_cuenta_resultado.Location = New System.Drawing.Point(311, 161)
        Me.txtDescripcion_cuenta_resultado.Name = "txtDescripcion_cuenta_resultado"
        Me.txtDescripcion_cuenta_resultado.Size = New System.Drawing.Size(294, 20)
        Me.txtDescripcion_cuenta_resultado.TabIndex = 10105
        Me.txtDescripcion_cuenta_resultado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(12, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(591, 23)
        Me.Label2.TabIndex = 10106
        Me.Label2.Text = "Cuenta de resultados para el asiento de refundición."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmCG_Archivos_parametros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(611, 297)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDescripcion_cuenta_resultado)
        Me.Controls.Add(Me.cmdCuentaResultados)
        Me.Controls.Add(Me.txtCodigo_cuenta_resultado)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtDescripcion_cuenta_recpam)
        Me.Controls.Add(Me.cmdBuscar_cuenta_recpam)
        Me.Controls.Add(Me.txtCodigo_cuenta_recpam)
        Me.Controls.Add(Me.Label9)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCG_Archivos_parametros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Parámetros"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion_cuenta_recpam As System.Windows.Forms.Label
    Friend WithEvents cmdBuscar_cuenta_recpam As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_cuenta_recpam As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_cuenta_resultado As System.Windows.Forms.TextBox
    Friend WithEvents cmdCuentaResultados As System.Windows.Forms.Button
    Friend WithEvents txtDescripcion_cuenta_resultado As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
