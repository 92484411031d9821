<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosF1357A_Pendientes1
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.LegajoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.LegajosRetenidosToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.LegajosConRecibosToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.LegajosPorImporteToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.CancelarToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LegajoToolStripButton1, Me.LegajosRetenidosToolStripButton3, Me.LegajosConRecibosToolStripButton4, Me.LegajosPorImporteToolStripButton2, Me.CancelarToolStripButton5})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(9, 53)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(782, 230)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'LegajoToolStripButton1
        '
        Me.LegajoToolStripButton1.Image = Global.CP.My.Resources.Resources.arrow_right_blue
        Me.LegajoToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LegajoToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LegajoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LegajoToolStripButton1.Name = "LegajoToolStripButton1"
        Me.LegajoToolStripButton1.Size = New System.Drawing.Size(780, 36)
        Me.LegajoToolStripButton1.Text = "1 - Un legajo: Permite elegir un legajo entre la nómina de todo el personal"
        Me.LegajoToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LegajosRetenidosToolStripButton3
        '
        Me.LegajosRetenidosToolStripButton3.Image = Global.CP.My.Resources.Resources.arrow_right_blue
        Me.LegajosRetenidosToolStripButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LegajosRetenidosToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LegajosRetenidosToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LegajosRetenidosToolStripButton3.Name = "LegajosRetenidosToolStripButton3"
        Me.LegajosRetenidosToolStripButton3.Size = New System.Drawing.Size(780, 36)
        Me.LegajosRetenidosToolStripButton3.Text = "2 - Personal con retenciones en el Ejercicio"
        '
        'LegajosConRecibosToolStripButton4
        '
        Me.LegajosConRecibosToolStripButton4.Image = Global.CP.My.Resources.Resources.arrow_right_blue
        Me.LegajosConRecibosToolStripButton4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LegajosConRecibosToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LegajosConRecibosToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LegajosConRecibosToolStripButton4.Name = "LegajosConRecibosToolStripButton4"
        Me.LegajosConRecibosToolStripButton4.Size = New System.Drawing.Size(780, 36)
        Me.LegajosConRecibosToolStripButton4.Text = "3 - Todo el personal con recibos en el Ejercicio"
        '
        'LegajosPorImporteToolStripButton2
        '
        Me.LegajosPorImporteToolStripButton2.Image = Global.CP.My.Resources.Resources.arrow_right_blue
        Me.LegajosPorImporteToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LegajosPorImporteToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LegajosPorImporteToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LegajosPorImporteToolStripButton2.Name = "LegajosPorImporteToolStripButton2"
        Me.LegajosPorImporteToolStripButton2.Size = New System.Drawing.Size(780, 36)
        Me.LegajosPorImporteToolStripButton2.Text = "4 - Todo agente cuyo sueldo bruto supera $ 1.000.000,00"
        '
        'CancelarToolStripButton5
        '
        Me.CancelarToolStripButton5.Image = Global.CP.My.Resources.Resources.shell32_2211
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
        Me.Label16.Size = New System.Drawing.Size(233, 27)
        Me.Label16.TabIndex = 10138
        Me.Label16.Text = "Seleccione el criterio"
        '
        'frmMovimientosF1357A_Pendientes1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 289)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMovimientosF1357A_Pendientes1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Criterio"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents Label16 As Label
    Friend WithEvents LegajoToolStripButton1 As ToolStripButton
    Friend WithEvents LegajosPorImporteToolStripButton2 As ToolStripButton
    Friend WithEvents LegajosRetenidosToolStripButton3 As ToolStripButton
    Friend WithEvents LegajosConRecibosToolStripButton4 As ToolStripButton
    Friend WithEvents CancelarToolStripButton5 As ToolStripButton
End Class
