<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosF1357F_Tipo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMovimientosF1357F_Tipo))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.InformativaToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.FinalToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.CancelarToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InformativaToolStripButton1, Me.FinalToolStripButton3, Me.CancelarToolStripButton5})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(9, 104)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(782, 176)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'InformativaToolStripButton1
        '
        Me.InformativaToolStripButton1.Image = My.Resources.Resources.arrow_right_blue
        Me.InformativaToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.InformativaToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.InformativaToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InformativaToolStripButton1.Name = "InformativaToolStripButton1"
        Me.InformativaToolStripButton1.Size = New System.Drawing.Size(780, 36)
        Me.InformativaToolStripButton1.Text = "1 - F1357 Informativa"
        Me.InformativaToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FinalToolStripButton3
        '
        Me.FinalToolStripButton3.Image = My.Resources.Resources.arrow_right_blue
        Me.FinalToolStripButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FinalToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FinalToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FinalToolStripButton3.Name = "FinalToolStripButton3"
        Me.FinalToolStripButton3.Size = New System.Drawing.Size(780, 36)
        Me.FinalToolStripButton3.Text = "2 - F1357 Final"
        '
        'CancelarToolStripButton5
        '
        Me.CancelarToolStripButton5.Image = My.Resources.Resources.shell32_2211
        Me.CancelarToolStripButton5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelarToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CancelarToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CancelarToolStripButton5.Name = "CancelarToolStripButton5"
        Me.CancelarToolStripButton5.Size = New System.Drawing.Size(780, 36)
        Me.CancelarToolStripButton5.Text = "    Cancelar"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(12, 9)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(344, 27)
        Me.Label16.TabIndex = 10138
        Me.Label16.Text = "Seleccion el tipo de liquidación"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(774, 44)
        Me.Label1.TabIndex = 10139
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'frmMovimientosF1357F_Tipo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 289)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMovimientosF1357F_Tipo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tipo de liquidación"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents InformativaToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents FinalToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CancelarToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
