<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArchivos_parametros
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdGrabar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCuit = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtCertificado_actual = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtArchivo_certificado = New System.Windows.Forms.TextBox
        Me.cmdBuscarCertificado = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPassword_certificado = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSmtp_remitente = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSmtp_email = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSmtp_usuario = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSmtp_password = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtSmtp_host = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSmtp_puerto = New System.Windows.Forms.TextBox
        Me.chkSmtp_ssl = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtPath_backup = New System.Windows.Forms.TextBox
        Me.cmdBuscarPathBackup = New System.Windows.Forms.Button
        Me.StatusStrip1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 628)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(600, 22)
        Me.StatusStrip1.TabIndex = 15
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.Panel2)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(600, 59)
        Me.Panel6.TabIndex = 10174
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 10000
        Me.Label1.Text = "CUIT"
        '
        'txtCuit
        '
        Me.txtCuit.Location = New System.Drawing.Point(160, 20)
        Me.txtCuit.Name = "txtCuit"
        Me.txtCuit.Size = New System.Drawing.Size(120, 20)
        Me.txtCuit.TabIndex = 0
        Me.txtCuit.MaxLength = 11
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCuit)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 65)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(576, 55)
        Me.GroupBox1.TabIndex = 101
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ESTUDIO"
        '
        'txtCertificado_actual
        '
        Me.txtCertificado_actual.Location = New System.Drawing.Point(12, 20)
        Me.txtCertificado_actual.Name = "txtCertificado_actual"
        Me.txtCertificado_actual.Size = New System.Drawing.Size(540, 30)
        Me.txtCertificado_actual.TabIndex = 1
        Me.txtCertificado_actual.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 13)
        Me.Label2.TabIndex = 10002
        Me.Label2.Text = "ARCHIVO NUEVO (.p12)"
        '
        'txtArchivo_certificado
        '
        Me.txtArchivo_certificado.Location = New System.Drawing.Point(160, 58)
        Me.txtArchivo_certificado.Name = "txtArchivo_certificado"
        Me.txtArchivo_certificado.Size = New System.Drawing.Size(340, 20)
        Me.txtArchivo_certificado.TabIndex = 2
        '
        'cmdBuscarCertificado
        '
        Me.cmdBuscarCertificado.Location = New System.Drawing.Point(506, 56)
        Me.cmdBuscarCertificado.Name = "cmdBuscarCertificado"
        Me.cmdBuscarCertificado.Size = New System.Drawing.Size(30, 23)
        Me.cmdBuscarCertificado.TabIndex = 3
        Me.cmdBuscarCertificado.Text = "..."
        Me.cmdBuscarCertificado.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 10004
        Me.Label4.Text = "CONTRASEÑA"
        '
        'txtPassword_certificado
        '
        Me.txtPassword_certificado.Location = New System.Drawing.Point(160, 88)
        Me.txtPassword_certificado.Name = "txtPassword_certificado"
        Me.txtPassword_certificado.Size = New System.Drawing.Size(200, 20)
        Me.txtPassword_certificado.TabIndex = 4
        Me.txtPassword_certificado.MaxLength = 30
        Me.txtPassword_certificado.UseSystemPasswordChar = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtCertificado_actual)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtArchivo_certificado)
        Me.GroupBox2.Controls.Add(Me.cmdBuscarCertificado)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtPassword_certificado)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 128)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(576, 123)
        Me.GroupBox2.TabIndex = 102
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "CERTIFICADO DIGITAL X.509 (AFIP)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 10005
        Me.Label5.Text = "REMITENTE"
        '
        'txtSmtp_remitente
        '
        Me.txtSmtp_remitente.Location = New System.Drawing.Point(160, 20)
        Me.txtSmtp_remitente.Name = "txtSmtp_remitente"
        Me.txtSmtp_remitente.Size = New System.Drawing.Size(380, 20)
        Me.txtSmtp_remitente.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 10006
        Me.Label6.Text = "EMAIL"
        '
        'txtSmtp_email
        '
        Me.txtSmtp_email.Location = New System.Drawing.Point(160, 50)
        Me.txtSmtp_email.Name = "txtSmtp_email"
        Me.txtSmtp_email.Size = New System.Drawing.Size(380, 20)
        Me.txtSmtp_email.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 10007
        Me.Label7.Text = "USUARIO"
        '
        'txtSmtp_usuario
        '
        Me.txtSmtp_usuario.Location = New System.Drawing.Point(160, 80)
        Me.txtSmtp_usuario.Name = "txtSmtp_usuario"
        Me.txtSmtp_usuario.Size = New System.Drawing.Size(380, 20)
        Me.txtSmtp_usuario.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 10008
        Me.Label8.Text = "CONTRASEÑA"
        '
        'txtSmtp_password
        '
        Me.txtSmtp_password.Location = New System.Drawing.Point(160, 110)
        Me.txtSmtp_password.Name = "txtSmtp_password"
        Me.txtSmtp_password.Size = New System.Drawing.Size(200, 20)
        Me.txtSmtp_password.TabIndex = 8
        Me.txtSmtp_password.UseSystemPasswordChar = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 143)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 13)
        Me.Label9.TabIndex = 10009
        Me.Label9.Text = "SERVIDOR (HOST)"
        '
        'txtSmtp_host
        '
        Me.txtSmtp_host.Location = New System.Drawing.Point(160, 140)
        Me.txtSmtp_host.Name = "txtSmtp_host"
        Me.txtSmtp_host.Size = New System.Drawing.Size(380, 20)
        Me.txtSmtp_host.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 173)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 10010
        Me.Label10.Text = "PUERTO"
        '
        'txtSmtp_puerto
        '
        Me.txtSmtp_puerto.Location = New System.Drawing.Point(160, 170)
        Me.txtSmtp_puerto.Name = "txtSmtp_puerto"
        Me.txtSmtp_puerto.Size = New System.Drawing.Size(80, 20)
        Me.txtSmtp_puerto.TabIndex = 10
        Me.txtSmtp_puerto.MaxLength = 5
        '
        'chkSmtp_ssl
        '
        Me.chkSmtp_ssl.Location = New System.Drawing.Point(12, 200)
        Me.chkSmtp_ssl.Name = "chkSmtp_ssl"
        Me.chkSmtp_ssl.Size = New System.Drawing.Size(200, 17)
        Me.chkSmtp_ssl.TabIndex = 11
        Me.chkSmtp_ssl.Text = "Conexión segura (SSL)"
        Me.chkSmtp_ssl.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtSmtp_remitente)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtSmtp_email)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtSmtp_usuario)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtSmtp_password)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtSmtp_host)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txtSmtp_puerto)
        Me.GroupBox3.Controls.Add(Me.chkSmtp_ssl)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 259)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(576, 232)
        Me.GroupBox3.TabIndex = 103
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "SERVIDOR DE CORREO SMTP"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 13)
        Me.Label11.TabIndex = 10012
        Me.Label11.Text = "CARPETA"
        '
        'txtPath_backup
        '
        Me.txtPath_backup.Location = New System.Drawing.Point(160, 20)
        Me.txtPath_backup.Name = "txtPath_backup"
        Me.txtPath_backup.Size = New System.Drawing.Size(340, 20)
        Me.txtPath_backup.TabIndex = 12
        '
        'cmdBuscarPathBackup
        '
        Me.cmdBuscarPathBackup.Location = New System.Drawing.Point(506, 18)
        Me.cmdBuscarPathBackup.Name = "cmdBuscarPathBackup"
        Me.cmdBuscarPathBackup.Size = New System.Drawing.Size(30, 23)
        Me.cmdBuscarPathBackup.TabIndex = 13
        Me.cmdBuscarPathBackup.Text = "..."
        Me.cmdBuscarPathBackup.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.txtPath_backup)
        Me.GroupBox4.Controls.Add(Me.cmdBuscarPathBackup)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 499)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(576, 55)
        Me.GroupBox4.TabIndex = 104
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "BACKUP DE LA BASE DE DATOS"
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.dialog_question
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel2.Location = New System.Drawing.Point(3, 9)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(48, 32)
        Me.Panel2.TabIndex = 10140
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(57, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 32)
        Me.Label3.TabIndex = 10172
        Me.Label3.Text = "Parámetros"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdGrabar)
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 567)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 61)
        Me.Panel1.TabIndex = 10175
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(158, 15)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(136, 30)
        Me.cmdGrabar.TabIndex = 14
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(306, 15)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(136, 30)
        Me.cmdCancelar.TabIndex = 15
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'frmArchivos_parametros
        '
        Me.AcceptButton = Me.cmdGrabar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(600, 650)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmArchivos_parametros"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Parámetros del estudio"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCuit As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCertificado_actual As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtArchivo_certificado As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscarCertificado As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPassword_certificado As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSmtp_remitente As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSmtp_email As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSmtp_usuario As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSmtp_password As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSmtp_host As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSmtp_puerto As System.Windows.Forms.TextBox
    Friend WithEvents chkSmtp_ssl As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPath_backup As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscarPathBackup As System.Windows.Forms.Button
End Class
