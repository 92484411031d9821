<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Personal_legajos_grabar_cece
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCategoria = New System.Windows.Forms.TextBox()
        Me.txtHoras_jornada = New System.Windows.Forms.TextBox()
        Me.chkAp1 = New System.Windows.Forms.CheckBox()
        Me.chkAp2 = New System.Windows.Forms.CheckBox()
        Me.chkAp3 = New System.Windows.Forms.CheckBox()
        Me.chkAp4 = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CODIGO CATEGORIA"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(13, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "HORAS JORNADA"
        '
        'txtCategoria
        '
        Me.txtCategoria.Location = New System.Drawing.Point(221, 13)
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.Size = New System.Drawing.Size(100, 20)
        Me.txtCategoria.TabIndex = 100
        '
        'txtHoras_jornada
        '
        Me.txtHoras_jornada.Location = New System.Drawing.Point(221, 42)
        Me.txtHoras_jornada.Name = "txtHoras_jornada"
        Me.txtHoras_jornada.Size = New System.Drawing.Size(100, 20)
        Me.txtHoras_jornada.TabIndex = 110
        '
        'chkAp1
        '
        Me.chkAp1.AutoSize = True
        Me.chkAp1.ForeColor = System.Drawing.Color.Navy
        Me.chkAp1.Location = New System.Drawing.Point(16, 87)
        Me.chkAp1.Name = "chkAp1"
        Me.chkAp1.Size = New System.Drawing.Size(180, 17)
        Me.chkAp1.TabIndex = 120
        Me.chkAp1.Text = "AP. 1 ART. 100 CCT 130/75 2%"
        Me.chkAp1.UseVisualStyleBackColor = True
        '
        'chkAp2
        '
        Me.chkAp2.AutoSize = True
        Me.chkAp2.ForeColor = System.Drawing.Color.Navy
        Me.chkAp2.Location = New System.Drawing.Point(16, 110)
        Me.chkAp2.Name = "chkAp2"
        Me.chkAp2.Size = New System.Drawing.Size(264, 17)
        Me.chkAp2.TabIndex = 130
        Me.chkAp2.Text = "AP.. 2 ART. 101 CCT 130/75 CUOTA SOCIAL 2%"
        Me.chkAp2.UseVisualStyleBackColor = True
        '
        'chkAp3
        '
        Me.chkAp3.AutoSize = True
        Me.chkAp3.ForeColor = System.Drawing.Color.Navy
        Me.chkAp3.Location = New System.Drawing.Point(16, 133)
        Me.chkAp3.Name = "chkAp3"
        Me.chkAp3.Size = New System.Drawing.Size(160, 17)
        Me.chkAp3.TabIndex = 140
        Me.chkAp3.Text = "AP. 3 ODONTOLOGIA 1.5%"
        Me.chkAp3.UseVisualStyleBackColor = True
        '
        'chkAp4
        '
        Me.chkAp4.AutoSize = True
        Me.chkAp4.ForeColor = System.Drawing.Color.Navy
        Me.chkAp4.Location = New System.Drawing.Point(16, 156)
        Me.chkAp4.Name = "chkAp4"
        Me.chkAp4.Size = New System.Drawing.Size(189, 17)
        Me.chkAp4.TabIndex = 150
        Me.chkAp4.Text = "AP. 4 APORTE VOLUNTARIO 0%"
        Me.chkAp4.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 245)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(738, 24)
        Me.StatusStrip1.TabIndex = 12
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
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(94, 19)
        Me.ToolStripStatusLabel2.Text = "F12 -> Terminar"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdGrabar)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 204)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(738, 41)
        Me.Panel2.TabIndex = 1000
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(645, 6)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar         "
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(549, 6)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(90, 28)
        Me.cmdGrabar.TabIndex = 0
        Me.cmdGrabar.Text = "&Grabar          "
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'frmSJ_Personal_legajos_grabar_cece
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(738, 269)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.chkAp4)
        Me.Controls.Add(Me.chkAp3)
        Me.Controls.Add(Me.chkAp2)
        Me.Controls.Add(Me.chkAp1)
        Me.Controls.Add(Me.txtHoras_jornada)
        Me.Controls.Add(Me.txtCategoria)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSJ_Personal_legajos_grabar_cece"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Centro empleado de comercio Eldorado"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents txtHoras_jornada As System.Windows.Forms.TextBox
    Friend WithEvents chkAp1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAp2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAp3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAp4 As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
End Class
