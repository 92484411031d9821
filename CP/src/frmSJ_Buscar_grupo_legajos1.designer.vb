<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Buscar_grupo_legajos1
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Me.txtDescripcion_categoria_hasta = New System.Windows.Forms.Label()
        Me.txtDescripcion_categoria_desde = New System.Windows.Forms.Label()
        Me.cmdBuscarCategoriaHasta = New System.Windows.Forms.Button()
        Me.cmdBuscarCategoriaDesde = New System.Windows.Forms.Button()
        Me.txtCodigo_categoria_hasta = New System.Windows.Forms.TextBox()
        Me.txtCodigo_categoria_desde = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescripcion_situacion_hasta = New System.Windows.Forms.Label()
        Me.txtDescripcion_situacion_desde = New System.Windows.Forms.Label()
        Me.cmdBuscarSituacionHasta = New System.Windows.Forms.Button()
        Me.cmdBuscarSituacionDesde = New System.Windows.Forms.Button()
        Me.txtCodigo_situacion_hasta = New System.Windows.Forms.TextBox()
        Me.txtCodigo_situacion_desde = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescripcion_area_hasta = New System.Windows.Forms.Label()
        Me.txtDescripcion_area_desde = New System.Windows.Forms.Label()
        Me.cmdBuscarAreaHasta = New System.Windows.Forms.Button()
        Me.cmdBuscarAreaDesde = New System.Windows.Forms.Button()
        Me.txtCodigo_area_hasta = New System.Windows.Forms.TextBox()
        Me.txtCodigo_area_desde = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDescripcion_categoria_hasta
        '
        Me.txtDescripcion_categoria_hasta.Location = New System.Drawing.Point(195, 89)
        Me.txtDescripcion_categoria_hasta.Name = "txtDescripcion_categoria_hasta"
        Me.txtDescripcion_categoria_hasta.Size = New System.Drawing.Size(365, 20)
        Me.txtDescripcion_categoria_hasta.TabIndex = 0
        Me.txtDescripcion_categoria_hasta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDescripcion_categoria_desde
        '
        Me.txtDescripcion_categoria_desde.Location = New System.Drawing.Point(195, 53)
        Me.txtDescripcion_categoria_desde.Name = "txtDescripcion_categoria_desde"
        Me.txtDescripcion_categoria_desde.Size = New System.Drawing.Size(399, 20)
        Me.txtDescripcion_categoria_desde.TabIndex = 83
        Me.txtDescripcion_categoria_desde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBuscarCategoriaHasta
        '
        Me.cmdBuscarCategoriaHasta.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoriaHasta.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarCategoriaHasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoriaHasta.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoriaHasta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoriaHasta.ImageKey = "CP 09.ico"
        Me.cmdBuscarCategoriaHasta.Location = New System.Drawing.Point(160, 90)
        Me.cmdBuscarCategoriaHasta.Name = "cmdBuscarCategoriaHasta"
        Me.cmdBuscarCategoriaHasta.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCategoriaHasta.TabIndex = 82
        Me.cmdBuscarCategoriaHasta.TabStop = False
        Me.cmdBuscarCategoriaHasta.UseVisualStyleBackColor = False
        '
        'cmdBuscarCategoriaDesde
        '
        Me.cmdBuscarCategoriaDesde.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoriaDesde.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarCategoriaDesde.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoriaDesde.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoriaDesde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoriaDesde.ImageKey = "CP 09.ico"
        Me.cmdBuscarCategoriaDesde.Location = New System.Drawing.Point(160, 53)
        Me.cmdBuscarCategoriaDesde.Name = "cmdBuscarCategoriaDesde"
        Me.cmdBuscarCategoriaDesde.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCategoriaDesde.TabIndex = 81
        Me.cmdBuscarCategoriaDesde.TabStop = False
        Me.cmdBuscarCategoriaDesde.UseVisualStyleBackColor = False
        '
        'txtCodigo_categoria_hasta
        '
        Me.txtCodigo_categoria_hasta.Location = New System.Drawing.Point(84, 90)
        Me.txtCodigo_categoria_hasta.Name = "txtCodigo_categoria_hasta"
        Me.txtCodigo_categoria_hasta.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_categoria_hasta.TabIndex = 1
        '
        'txtCodigo_categoria_desde
        '
        Me.txtCodigo_categoria_desde.Location = New System.Drawing.Point(84, 54)
        Me.txtCodigo_categoria_desde.Name = "txtCodigo_categoria_desde"
        Me.txtCodigo_categoria_desde.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_categoria_desde.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(13, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 78
        Me.Label3.Text = "HASTA"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(14, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "DESDE"
        '
        'txtDescripcion_situacion_hasta
        '
        Me.txtDescripcion_situacion_hasta.Location = New System.Drawing.Point(195, 209)
        Me.txtDescripcion_situacion_hasta.Name = "txtDescripcion_situacion_hasta"
        Me.txtDescripcion_situacion_hasta.Size = New System.Drawing.Size(359, 20)
        Me.txtDescripcion_situacion_hasta.TabIndex = 84
        Me.txtDescripcion_situacion_hasta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDescripcion_situacion_desde
        '
        Me.txtDescripcion_situacion_desde.Location = New System.Drawing.Point(195, 173)
        Me.txtDescripcion_situacion_desde.Name = "txtDescripcion_situacion_desde"
        Me.txtDescripcion_situacion_desde.Size = New System.Drawing.Size(359, 20)
        Me.txtDescripcion_situacion_desde.TabIndex = 83
        Me.txtDescripcion_situacion_desde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBuscarSituacionHasta
        '
        Me.cmdBuscarSituacionHasta.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarSituacionHasta.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarSituacionHasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarSituacionHasta.FlatAppearance.BorderSize = 0
        Me.cmdBuscarSituacionHasta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarSituacionHasta.ImageKey = "CP 09.ico"
        Me.cmdBuscarSituacionHasta.Location = New System.Drawing.Point(160, 210)
        Me.cmdBuscarSituacionHasta.Name = "cmdBuscarSituacionHasta"
        Me.cmdBuscarSituacionHasta.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarSituacionHasta.TabIndex = 82
        Me.cmdBuscarSituacionHasta.TabStop = False
        Me.cmdBuscarSituacionHasta.UseVisualStyleBackColor = False
        '
        'cmdBuscarSituacionDesde
        '
        Me.cmdBuscarSituacionDesde.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarSituacionDesde.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarSituacionDesde.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarSituacionDesde.FlatAppearance.BorderSize = 0
        Me.cmdBuscarSituacionDesde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarSituacionDesde.ImageKey = "CP 09.ico"
        Me.cmdBuscarSituacionDesde.Location = New System.Drawing.Point(160, 173)
        Me.cmdBuscarSituacionDesde.Name = "cmdBuscarSituacionDesde"
        Me.cmdBuscarSituacionDesde.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarSituacionDesde.TabIndex = 81
        Me.cmdBuscarSituacionDesde.TabStop = False
        Me.cmdBuscarSituacionDesde.UseVisualStyleBackColor = False
        '
        'txtCodigo_situacion_hasta
        '
        Me.txtCodigo_situacion_hasta.Location = New System.Drawing.Point(84, 210)
        Me.txtCodigo_situacion_hasta.Name = "txtCodigo_situacion_hasta"
        Me.txtCodigo_situacion_hasta.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_situacion_hasta.TabIndex = 3
        '
        'txtCodigo_situacion_desde
        '
        Me.txtCodigo_situacion_desde.Location = New System.Drawing.Point(84, 174)
        Me.txtCodigo_situacion_desde.Name = "txtCodigo_situacion_desde"
        Me.txtCodigo_situacion_desde.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_situacion_desde.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(13, 213)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "HASTA"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(14, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "DESDE"
        '
        'txtDescripcion_area_hasta
        '
        Me.txtDescripcion_area_hasta.Location = New System.Drawing.Point(195, 327)
        Me.txtDescripcion_area_hasta.Name = "txtDescripcion_area_hasta"
        Me.txtDescripcion_area_hasta.Size = New System.Drawing.Size(399, 20)
        Me.txtDescripcion_area_hasta.TabIndex = 84
        Me.txtDescripcion_area_hasta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDescripcion_area_desde
        '
        Me.txtDescripcion_area_desde.Location = New System.Drawing.Point(195, 291)
        Me.txtDescripcion_area_desde.Name = "txtDescripcion_area_desde"
        Me.txtDescripcion_area_desde.Size = New System.Drawing.Size(399, 20)
        Me.txtDescripcion_area_desde.TabIndex = 83
        Me.txtDescripcion_area_desde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBuscarAreaHasta
        '
        Me.cmdBuscarAreaHasta.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarAreaHasta.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarAreaHasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarAreaHasta.FlatAppearance.BorderSize = 0
        Me.cmdBuscarAreaHasta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarAreaHasta.ImageKey = "CP 09.ico"
        Me.cmdBuscarAreaHasta.Location = New System.Drawing.Point(160, 328)
        Me.cmdBuscarAreaHasta.Name = "cmdBuscarAreaHasta"
        Me.cmdBuscarAreaHasta.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarAreaHasta.TabIndex = 82
        Me.cmdBuscarAreaHasta.TabStop = False
        Me.cmdBuscarAreaHasta.UseVisualStyleBackColor = False
        '
        'cmdBuscarAreaDesde
        '
        Me.cmdBuscarAreaDesde.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarAreaDesde.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarAreaDesde.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarAreaDesde.FlatAppearance.BorderSize = 0
        Me.cmdBuscarAreaDesde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarAreaDesde.ImageKey = "CP 09.ico"
        Me.cmdBuscarAreaDesde.Location = New System.Drawing.Point(160, 291)
        Me.cmdBuscarAreaDesde.Name = "cmdBuscarAreaDesde"
        Me.cmdBuscarAreaDesde.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarAreaDesde.TabIndex = 81
        Me.cmdBuscarAreaDesde.TabStop = False
        Me.cmdBuscarAreaDesde.UseVisualStyleBackColor = False
        '
        'txtCodigo_area_hasta
        '
        Me.txtCodigo_area_hasta.Location = New System.Drawing.Point(84, 328)
        Me.txtCodigo_area_hasta.Name = "txtCodigo_area_hasta"
        Me.txtCodigo_area_hasta.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_area_hasta.TabIndex = 5
        '
        'txtCodigo_area_desde
        '
        Me.txtCodigo_area_desde.Location = New System.Drawing.Point(84, 292)
        Me.txtCodigo_area_desde.Name = "txtCodigo_area_desde"
        Me.txtCodigo_area_desde.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_area_desde.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(13, 331)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "HASTA"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(14, 294)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "DESDE"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Location = New System.Drawing.Point(12, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(582, 23)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Categorías"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Location = New System.Drawing.Point(12, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(582, 23)
        Me.Label10.TabIndex = 84
        Me.Label10.Text = "Situación de revista"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(13, 254)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(582, 23)
        Me.Label8.TabIndex = 85
        Me.Label8.Text = "Area"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdAceptar)
        Me.Panel2.Location = New System.Drawing.Point(0, 374)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(606, 50)
        Me.Panel2.TabIndex = 86
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.Location = New System.Drawing.Point(504, 10)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancelar.TabIndex = 2
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.Location = New System.Drawing.Point(408, 10)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(90, 28)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 424)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(606, 22)
        Me.StatusStrip1.TabIndex = 87
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'frmSJ_Buscar_grupo_legajos1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(606, 446)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtDescripcion_area_hasta)
        Me.Controls.Add(Me.txtDescripcion_situacion_hasta)
        Me.Controls.Add(Me.txtDescripcion_area_desde)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmdBuscarAreaHasta)
        Me.Controls.Add(Me.txtDescripcion_situacion_desde)
        Me.Controls.Add(Me.cmdBuscarAreaDesde)
        Me.Controls.Add(Me.txtDescripcion_categoria_hasta)
        Me.Controls.Add(Me.txtCodigo_area_hasta)
        Me.Controls.Add(Me.cmdBuscarSituacionHasta)
        Me.Controls.Add(Me.txtCodigo_area_desde)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdBuscarSituacionDesde)
        Me.Controls.Add(Me.txtDescripcion_categoria_desde)
        Me.Controls.Add(Me.txtCodigo_situacion_hasta)
        Me.Controls.Add(Me.txtCodigo_situacion_desde)
        Me.Controls.Add(Me.cmdBuscarCategoriaHasta)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdBuscarCategoriaDesde)
        Me.Controls.Add(Me.txtCodigo_categoria_hasta)
        Me.Controls.Add(Me.txtCodigo_categoria_desde)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSJ_Buscar_grupo_legajos1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Grupo"
        Me.Panel2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDescripcion_categoria_hasta As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion_categoria_desde As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarCategoriaHasta As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarCategoriaDesde As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_categoria_hasta As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo_categoria_desde As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion_situacion_hasta As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion_situacion_desde As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarSituacionHasta As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarSituacionDesde As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_situacion_hasta As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo_situacion_desde As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion_area_hasta As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion_area_desde As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarAreaHasta As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarAreaDesde As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_area_hasta As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo_area_desde As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
