<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCG_Archivos_cuentas_grabar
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
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodigo_cuenta_superior = New System.Windows.Forms.TextBox()
        Me.txtDescripcion_cuenta_superior = New System.Windows.Forms.Label()
        Me.cmdBuscarCuenta = New System.Windows.Forms.Button()
        Me.chkImputable = New System.Windows.Forms.CheckBox()
        Me.txtTipo = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTipo_valor = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkAjuste_automatico = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCodigo_cuenta_ajuste = New System.Windows.Forms.TextBox()
        Me.cmdBuscar_cuenta_ajuste = New System.Windows.Forms.Button()
        Me.txtDescripcion_cuenta_ajuste = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(126, 16)
        Me.txtCodigo.MaxLength = 14
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(103, 20)
        Me.txtCodigo.TabIndex = 0
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(126, 42)
        Me.txtDescripcion.MaxLength = 40
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(477, 20)
        Me.txtDescripcion.TabIndex = 1
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 435)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(640, 24)
        Me.StatusStrip1.TabIndex = 8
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
        Me.Panel2.Location = New System.Drawing.Point(0, 385)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(640, 50)
        Me.Panel2.TabIndex = 70
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(538, 10)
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
        Me.cmdGrabar.Location = New System.Drawing.Point(442, 10)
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
        Me.Label1.Location = New System.Drawing.Point(13, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 10070
        Me.Label1.Text = "CODIGO"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(13, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 10071
        Me.Label2.Text = "DESCRIPCION"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(13, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.TabIndex = 10073
        Me.Label3.Text = "CODIGO SUPERIOR"
        '
        'txtCodigo_cuenta_superior
        '
        Me.txtCodigo_cuenta_superior.Location = New System.Drawing.Point(126, 161)
        Me.txtCodigo_cuenta_superior.MaxLength = 14
        Me.txtCodigo_cuenta_superior.Name = "txtCodigo_cuenta_superior"
        Me.txtCodigo_cuenta_superior.Size = New System.Drawing.Size(103, 20)
        Me.txtCodigo_cuenta_superior.TabIndex = 4
        '
        'txtDescripcion_cuenta_superior
        '
        Me.txtDescripcion_cuenta_superior.Location = New System.Drawing.Point(261, 160)
        Me.txtDescripcion_cuenta_superior.Name = "txtDescripcion_cuenta_superior"
        Me.txtDescripcion_cuenta_superior.Size = New System.Drawing.Size(294, 20)
        Me.txtDescripcion_cuenta_superior.TabIndex = 10074
        Me.txtDescripcion_cuenta_superior.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBuscarCuenta
        '
        Me.cmdBuscarCuenta.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCuenta.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarCuenta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCuenta.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCuenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCuenta.ImageKey = "(ninguno)"
        Me.cmdBuscarCuenta.Location = New System.Drawing.Point(235, 162)
        Me.cmdBuscarCuenta.Name = "cmdBuscarCuenta"
        Me.cmdBuscarCuenta.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCuenta.TabIndex = 10075
        Me.cmdBuscarCuenta.TabStop = False
        Me.cmdBuscarCuenta.UseVisualStyleBackColor = False
        '
        'chkImputable
        '
        Me.chkImputable.AutoSize = True
        Me.chkImputable.ForeColor = System.Drawing.Color.Navy
        Me.chkImputable.Location = New System.Drawing.Point(126, 94)
        Me.chkImputable.Name = "chkImputable"
        Me.chkImputable.Size = New System.Drawing.Size(72, 17)
        Me.chkImputable.TabIndex = 3
        Me.chkImputable.Text = "&Imputable"
        Me.chkImputable.UseVisualStyleBackColor = True
        '
        'txtTipo
        '
        Me.txtTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo.FormattingEnabled = True
        Me.txtTipo.Location = New System.Drawing.Point(126, 67)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(477, 21)
        Me.txtTipo.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(13, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 13)
        Me.Label20.TabIndex = 10078
        Me.Label20.Text = "TIPO"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(13, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(588, 23)
        Me.Label4.TabIndex = 10079
        Me.Label4.Text = "Cuenta superior"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(13, 196)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(591, 23)
        Me.Label5.TabIndex = 10080
        Me.Label5.Text = "Ajuste por inflación"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTipo_valor
        '
        Me.txtTipo_valor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_valor.Enabled = False
        Me.txtTipo_valor.FormattingEnabled = True
        Me.txtTipo_valor.Location = New System.Drawing.Point(172, 256)
        Me.txtTipo_valor.Name = "txtTipo_valor"
        Me.txtTipo_valor.Size = New System.Drawing.Size(431, 21)
        Me.txtTipo_valor.TabIndex = 50
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(13, 261)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 10082
        Me.Label6.Text = "TIPO MONETARIO ?"
        '
        'chkAjuste_automatico
        '
        Me.chkAjuste_automatico.AutoSize = True
        Me.chkAjuste_automatico.Enabled = False
        Me.chkAjuste_automatico.Location = New System.Drawing.Point(12, 232)
        Me.chkAjuste_automatico.Name = "chkAjuste_automatico"
        Me.chkAjuste_automatico.Size = New System.Drawing.Size(139, 17)
        Me.chkAjuste_automatico.TabIndex = 40
        Me.chkAjuste_automatico.Text = "Ajusta automáticamente"
        Me.chkAjuste_automatico.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(13, 347)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 13)
        Me.Label9.TabIndex = 10088
        Me.Label9.Text = "CUENTA DE AJUSTE"
        '
        'txtCodigo_cuenta_ajuste
        '
        Me.txtCodigo_cuenta_ajuste.Enabled = False
        Me.txtCodigo_cuenta_ajuste.Location = New System.Drawing.Point(172, 342)
        Me.txtCodigo_cuenta_ajuste.MaxLength = 14
        Me.txtCodigo_cuenta_ajuste.Name = "txtCodigo_cuenta_ajuste"
        Me.txtCodigo_cuenta_ajuste.Size = New System.Drawing.Size(103, 20)
        Me.txtCodigo_cuenta_ajuste.TabIndex = 60
        '
        'cmdBuscar_cuenta_ajuste
        '
        Me.cmdBuscar_cuenta_ajuste.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscar_cuenta_ajuste.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscar_cuenta_ajuste.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscar_cuenta_ajuste.FlatAppearance.BorderSize = 0
        Me.cmdBuscar_cuenta_ajuste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscar_cuenta_ajuste.ImageKey = "(ninguno)"
        Me.cmdBuscar_cuenta_ajuste.Location = New System.Drawing.Point(283, 344)
        Me.cmdBuscar_cuenta_ajuste.Name = "cmdBuscar_cuenta_ajuste"
        Me.cmdBuscar_cuenta_ajuste.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscar_cuenta_ajuste.TabIndex = 10090
        Me.cmdBuscar_cuenta_ajuste.TabStop = False
        Me.cmdBuscar_cuenta_ajuste.UseVisualStyleBackColor = False
        '
        'txtDescripcion_cuenta_ajuste
        '
        Me.txtDescripcion_cuenta_ajuste.Location = New System.Drawing.Point(309, 343)
        Me.txtDescripcion_cuenta_ajuste.Name = "txtDescripcion_cuenta_ajuste"
        Me.txtDescripcion_cuenta_ajuste.Size = New System.Drawing.Size(294, 20)
        Me.txtDescripcion_cuenta_ajuste.TabIndex = 10091
        Me.txtDescripcion_cuenta_ajuste.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Location = New System.Drawing.Point(10, 292)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(591, 23)
        Me.Label11.TabIndex = 10092
        Me.Label11.Text = "Cuenta de ajuste"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 319)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(354, 13)
        Me.Label12.TabIndex = 10093
        Me.Label12.Text = "Puede ser la misma cuenta ajustada u otra, por ejemplo: Ajuste de capital."
        '
        'frmCG_Archivos_cuentas_grabar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(640, 459)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtDescripcion_cuenta_ajuste)
        Me.Controls.Add(Me.cmdBuscar_cuenta_ajuste)
        Me.Controls.Add(Me.txtCodigo_cuenta_ajuste)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkAjuste_automatico)
        Me.Controls.Add(Me.txtTipo_valor)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTipo)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.chkImputable)
        Me.Controls.Add(Me.cmdBuscarCuenta)
        Me.Controls.Add(Me.txtDescripcion_cuenta_superior)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCodigo_cuenta_superior)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCG_Archivos_cuentas_grabar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cuentas"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_cuenta_superior As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcion_cuenta_superior As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarCuenta As System.Windows.Forms.Button
    Friend WithEvents chkImputable As System.Windows.Forms.CheckBox
    Friend WithEvents txtTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_valor As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkAjuste_automatico As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_cuenta_ajuste As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscar_cuenta_ajuste As System.Windows.Forms.Button
    Friend WithEvents txtDescripcion_cuenta_ajuste As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
