<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Archivos_parametros_F931_topes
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
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtRemuneracion_maximo9 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_minimo9 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtRemuneracion_maximo8 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_minimo8 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_maximo5 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_minimo5 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_maximo4 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_minimo4 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_maximo3 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_minimo3 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_maximo2 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_minimo2 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_maximo1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtRemuneracion_minimo1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(97, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(143, 25)
        Me.Label7.TabIndex = 10143
        Me.Label7.Text = "F931 TOPES"
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(99, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(543, 19)
        Me.Label8.TabIndex = 10144
        Me.Label8.Text = "Ingresse los valores que deben ser exportados a F931."
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.DarkGray
        Me.Panel5.Location = New System.Drawing.Point(12, 73)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(626, 1)
        Me.Panel5.TabIndex = 10145
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 440)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(654, 24)
        Me.StatusStrip1.TabIndex = 10146
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdGrabar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 392)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(654, 48)
        Me.Panel1.TabIndex = 10147
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(542, 11)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(100, 28)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGrabar.Location = New System.Drawing.Point(436, 11)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(100, 28)
        Me.cmdGrabar.TabIndex = 0
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = My.Resources.Resources.Window_35
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Location = New System.Drawing.Point(12, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(68, 54)
        Me.Panel4.TabIndex = 10142
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 87)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(247, 13)
        Me.Label26.TabIndex = 10180
        Me.Label26.Text = "Estos parámetros son únicos para todas las CUITs."
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(12, 355)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(431, 13)
        Me.Label25.TabIndex = 10179
        Me.Label25.Text = "Si una remuneración no está acotado por un minimo y/o máximo deje el campo en bla" & _
            "nco."
        '
        'txtRemuneracion_maximo9
        '
        Me.txtRemuneracion_maximo9.Location = New System.Drawing.Point(519, 318)
        Me.txtRemuneracion_maximo9.Name = "txtRemuneracion_maximo9"
        Me.txtRemuneracion_maximo9.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo9.TabIndex = 17
        Me.txtRemuneracion_maximo9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_minimo9
        '
        Me.txtRemuneracion_minimo9.Location = New System.Drawing.Point(409, 318)
        Me.txtRemuneracion_minimo9.Name = "txtRemuneracion_minimo9"
        Me.txtRemuneracion_minimo9.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo9.TabIndex = 16
        Me.txtRemuneracion_minimo9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(12, 318)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(391, 20)
        Me.Label23.TabIndex = 10177
        Me.Label23.Text = "REMUNERACION 9"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRemuneracion_maximo8
        '
        Me.txtRemuneracion_maximo8.Location = New System.Drawing.Point(519, 292)
        Me.txtRemuneracion_maximo8.Name = "txtRemuneracion_maximo8"
        Me.txtRemuneracion_maximo8.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo8.TabIndex = 15
        Me.txtRemuneracion_maximo8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_minimo8
        '
        Me.txtRemuneracion_minimo8.Location = New System.Drawing.Point(409, 292)
        Me.txtRemuneracion_minimo8.Name = "txtRemuneracion_minimo8"
        Me.txtRemuneracion_minimo8.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo8.TabIndex = 14
        Me.txtRemuneracion_minimo8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_maximo5
        '
        Me.txtRemuneracion_maximo5.Location = New System.Drawing.Point(519, 266)
        Me.txtRemuneracion_maximo5.Name = "txtRemuneracion_maximo5"
        Me.txtRemuneracion_maximo5.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo5.TabIndex = 9
        Me.txtRemuneracion_maximo5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_minimo5
        '
        Me.txtRemuneracion_minimo5.Location = New System.Drawing.Point(409, 266)
        Me.txtRemuneracion_minimo5.Name = "txtRemuneracion_minimo5"
        Me.txtRemuneracion_minimo5.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo5.TabIndex = 8
        Me.txtRemuneracion_minimo5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_maximo4
        '
        Me.txtRemuneracion_maximo4.Location = New System.Drawing.Point(519, 240)
        Me.txtRemuneracion_maximo4.Name = "txtRemuneracion_maximo4"
        Me.txtRemuneracion_maximo4.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo4.TabIndex = 7
        Me.txtRemuneracion_maximo4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_minimo4
        '
        Me.txtRemuneracion_minimo4.Location = New System.Drawing.Point(409, 240)
        Me.txtRemuneracion_minimo4.Name = "txtRemuneracion_minimo4"
        Me.txtRemuneracion_minimo4.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo4.TabIndex = 6
        Me.txtRemuneracion_minimo4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_maximo3
        '
        Me.txtRemuneracion_maximo3.Location = New System.Drawing.Point(519, 214)
        Me.txtRemuneracion_maximo3.Name = "txtRemuneracion_maximo3"
        Me.txtRemuneracion_maximo3.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo3.TabIndex = 5
        Me.txtRemuneracion_maximo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_minimo3
        '
        Me.txtRemuneracion_minimo3.Location = New System.Drawing.Point(409, 214)
        Me.txtRemuneracion_minimo3.Name = "txtRemuneracion_minimo3"
        Me.txtRemuneracion_minimo3.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo3.TabIndex = 4
        Me.txtRemuneracion_minimo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_maximo2
        '
        Me.txtRemuneracion_maximo2.Location = New System.Drawing.Point(519, 188)
        Me.txtRemuneracion_maximo2.Name = "txtRemuneracion_maximo2"
        Me.txtRemuneracion_maximo2.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo2.TabIndex = 3
        Me.txtRemuneracion_maximo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_minimo2
        '
        Me.txtRemuneracion_minimo2.Location = New System.Drawing.Point(409, 188)
        Me.txtRemuneracion_minimo2.Name = "txtRemuneracion_minimo2"
        Me.txtRemuneracion_minimo2.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo2.TabIndex = 2
        Me.txtRemuneracion_minimo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_maximo1
        '
        Me.txtRemuneracion_maximo1.Location = New System.Drawing.Point(519, 162)
        Me.txtRemuneracion_maximo1.Name = "txtRemuneracion_maximo1"
        Me.txtRemuneracion_maximo1.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo1.TabIndex = 1
        Me.txtRemuneracion_maximo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(519, 123)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 20)
        Me.Label14.TabIndex = 10152
        Me.Label14.Text = "MAXIMO"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(409, 123)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 20)
        Me.Label13.TabIndex = 10151
        Me.Label13.Text = "MINIMO"
        '
        'txtRemuneracion_minimo1
        '
        Me.txtRemuneracion_minimo1.Location = New System.Drawing.Point(409, 162)
        Me.txtRemuneracion_minimo1.Name = "txtRemuneracion_minimo1"
        Me.txtRemuneracion_minimo1.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo1.TabIndex = 0
        Me.txtRemuneracion_minimo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(12, 162)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(391, 20)
        Me.Label12.TabIndex = 10150
        Me.Label12.Text = "REMUNERACION 1"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(12, 266)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(391, 20)
        Me.Label19.TabIndex = 10171
        Me.Label19.Text = "REMUNERACION 5"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(12, 292)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(391, 20)
        Me.Label22.TabIndex = 10174
        Me.Label22.Text = "REMUNERACION 8"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(12, 214)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(391, 20)
        Me.Label16.TabIndex = 10169
        Me.Label16.Text = "REMUNERACION 3"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(12, 188)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(391, 20)
        Me.Label15.TabIndex = 10168
        Me.Label15.Text = "REMUNERACION 2"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(12, 240)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(391, 20)
        Me.Label17.TabIndex = 10170
        Me.Label17.Text = "REMUNERACION 4"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(12, 123)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(391, 20)
        Me.Label24.TabIndex = 10178
        Me.Label24.Text = "TOPES"
        '
        'frmSJ_Archivos_parametros_F931_topes
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(654, 464)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.txtRemuneracion_maximo9)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtRemuneracion_minimo9)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.txtRemuneracion_maximo8)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtRemuneracion_minimo8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtRemuneracion_maximo5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.txtRemuneracion_minimo5)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtRemuneracion_maximo4)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtRemuneracion_minimo4)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtRemuneracion_maximo3)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtRemuneracion_minimo3)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtRemuneracion_maximo2)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtRemuneracion_minimo2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtRemuneracion_maximo1)
        Me.Controls.Add(Me.txtRemuneracion_minimo1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSJ_Archivos_parametros_F931_topes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "F931"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents txtRemuneracion_maximo8 As System.Windows.Forms.TextBox
    Friend WithEvents txtRemuneracion_minimo8 As System.Windows.Forms.TextBox
    Friend WithEvents txtRemuneracion_maximo5 As System.Windows.Forms.TextBox
    Friend WithEvents txtRemuneracion_minimo5 As System.Windows.Forms.TextBox
    Friend WithEvents txtRemuneracion_maximo4 As System.Windows.Forms.TextBox
    Friend WithEvents txtRemuneracion_minimo4 As System.Windows.Forms.TextBox
    Friend WithEvents txtRemuneracion_maximo3 As System.Windows.Forms.TextBox
    Friend WithEvents txtRemuneracion_minimo3 As System.Windows.Forms.TextBox
    Friend WithEvents txtRemuneracion_maximo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRemuneracion_minimo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRemuneracion_maximo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtRemuneracion_minimo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtRemuneracion_maximo9 As System.Windows.Forms.TextBox
    Friend WithEvents txtRemuneracion_minimo9 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
End Class
