<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracionHARDKey
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracionHARDKey))
        Me.RadioButtonLOCAL = New System.Windows.Forms.RadioButton()
        Me.RadioButtonIP = New System.Windows.Forms.RadioButton()
        Me.RadioButtonLAN = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdChequear = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAplicar = New System.Windows.Forms.Button()
        Me.lblNumero_ip = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtNumero_ip = New System.Windows.Forms.MaskedTextBox()
        Me.cmdAvanzado = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButtonLOCAL
        '
        Me.RadioButtonLOCAL.AutoSize = True
        Me.RadioButtonLOCAL.Location = New System.Drawing.Point(15, 103)
        Me.RadioButtonLOCAL.Name = "RadioButtonLOCAL"
        Me.RadioButtonLOCAL.Size = New System.Drawing.Size(66, 17)
        Me.RadioButtonLOCAL.TabIndex = 0
        Me.RadioButtonLOCAL.TabStop = True
        Me.RadioButtonLOCAL.Text = "En mi pc"
        Me.RadioButtonLOCAL.UseVisualStyleBackColor = True
        '
        'RadioButtonIP
        '
        Me.RadioButtonIP.AutoSize = True
        Me.RadioButtonIP.Location = New System.Drawing.Point(15, 190)
        Me.RadioButtonIP.Name = "RadioButtonIP"
        Me.RadioButtonIP.Size = New System.Drawing.Size(196, 17)
        Me.RadioButtonIP.TabIndex = 1
        Me.RadioButtonIP.TabStop = True
        Me.RadioButtonIP.Text = "En un servidor con número de IP fija"
        Me.RadioButtonIP.UseVisualStyleBackColor = True
        '
        'RadioButtonLAN
        '
        Me.RadioButtonLAN.AutoSize = True
        Me.RadioButtonLAN.Location = New System.Drawing.Point(15, 143)
        Me.RadioButtonLAN.Name = "RadioButtonLAN"
        Me.RadioButtonLAN.Size = New System.Drawing.Size(258, 17)
        Me.RadioButtonLAN.TabIndex = 2
        Me.RadioButtonLAN.TabStop = True
        Me.RadioButtonLAN.Text = "En algún lugar de la LAN en la que me encuentro"
        Me.RadioButtonLAN.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(118, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(203, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Donde instale mi llave HARDKey ?"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.Location = New System.Drawing.Point(15, 71)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(725, 1)
        Me.Panel1.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdChequear)
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdAplicar)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 342)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(759, 48)
        Me.Panel2.TabIndex = 10113
        '
        'cmdChequear
        '
        Me.cmdChequear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChequear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChequear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdChequear.ImageKey = "gear_run.ico"
        Me.cmdChequear.ImageList = Me.ImageList1
        Me.cmdChequear.Location = New System.Drawing.Point(15, 9)
        Me.cmdChequear.Name = "cmdChequear"
        Me.cmdChequear.Size = New System.Drawing.Size(233, 28)
        Me.cmdChequear.TabIndex = 2
        Me.cmdChequear.Text = "&Chequear la configuración..."
        Me.cmdChequear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdChequear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdChequear.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "gear_run.ico")
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(650, 9)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(100, 28)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAplicar
        '
        Me.cmdAplicar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAplicar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAplicar.Location = New System.Drawing.Point(481, 9)
        Me.cmdAplicar.Name = "cmdAplicar"
        Me.cmdAplicar.Size = New System.Drawing.Size(163, 28)
        Me.cmdAplicar.TabIndex = 0
        Me.cmdAplicar.Text = "&Aplicar configuración"
        Me.cmdAplicar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAplicar.UseVisualStyleBackColor = True
        '
        'lblNumero_ip
        '
        Me.lblNumero_ip.AutoSize = True
        Me.lblNumero_ip.Enabled = False
        Me.lblNumero_ip.Location = New System.Drawing.Point(30, 231)
        Me.lblNumero_ip.Name = "lblNumero_ip"
        Me.lblNumero_ip.Size = New System.Drawing.Size(194, 13)
        Me.lblNumero_ip.TabIndex = 10114
        Me.lblNumero_ip.Text = "Número IP del servidor HARDKey NET:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label3.Location = New System.Drawing.Point(12, 316)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(639, 13)
        Me.Label3.TabIndex = 10116
        Me.Label3.Text = "NOTA: Si adquirió el producto con una HARDKey NET (llave anaranjada) sugerimos re" &
    "ccurrir a su técnico en informática de confianza"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightGray
        Me.Panel3.Location = New System.Drawing.Point(15, 295)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(725, 1)
        Me.Panel3.TabIndex = 5
        '
        'txtNumero_ip
        '
        Me.txtNumero_ip.Location = New System.Drawing.Point(262, 228)
        Me.txtNumero_ip.Mask = "000\.000\.000\.000"
        Me.txtNumero_ip.Name = "txtNumero_ip"
        Me.txtNumero_ip.Size = New System.Drawing.Size(108, 20)
        Me.txtNumero_ip.TabIndex = 10117
        '
        'cmdAvanzado
        '
        Me.cmdAvanzado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAvanzado.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAvanzado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAvanzado.ImageKey = "gears.ico"
        Me.cmdAvanzado.ImageList = Me.ImageList1
        Me.cmdAvanzado.Location = New System.Drawing.Point(557, 228)
        Me.cmdAvanzado.Name = "cmdAvanzado"
        Me.cmdAvanzado.Size = New System.Drawing.Size(193, 28)
        Me.cmdAvanzado.TabIndex = 10118
        Me.cmdAvanzado.Text = "&Configuraciones avanzadas ..."
        Me.cmdAvanzado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAvanzado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAvanzado.UseVisualStyleBackColor = True
        '
        'frmConfiguracionHARDKey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(759, 390)
        Me.Controls.Add(Me.cmdAvanzado)
        Me.Controls.Add(Me.txtNumero_ip)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblNumero_ip)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadioButtonLAN)
        Me.Controls.Add(Me.RadioButtonIP)
        Me.Controls.Add(Me.RadioButtonLOCAL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmConfiguracionHARDKey"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "HARDKey"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadioButtonLOCAL As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonIP As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonLAN As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAplicar As System.Windows.Forms.Button
    Friend WithEvents lblNumero_ip As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdChequear As System.Windows.Forms.Button
    Friend WithEvents txtNumero_ip As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdAvanzado As System.Windows.Forms.Button
End Class
