<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_recibos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_recibos))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pbToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.MenuToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ImportarConceptosManualesToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportarConceptosVariablesToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.pbToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 426)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(884, 24)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'pbToolStripProgressBar1
        '
        Me.pbToolStripProgressBar1.Name = "pbToolStripProgressBar1"
        Me.pbToolStripProgressBar1.Size = New System.Drawing.Size(500, 18)
        '
        'MenuToolStrip
        '
        Me.MenuToolStrip.AutoSize = False
        Me.MenuToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportarConceptosManualesToolStripButton1, Me.ToolStripSeparator1, Me.ImportarConceptosVariablesToolStripButton1, Me.ToolStripSeparator2, Me.SalirToolStripButton1})
        Me.MenuToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuToolStrip.Name = "MenuToolStrip"
        Me.MenuToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuToolStrip.Size = New System.Drawing.Size(884, 25)
        Me.MenuToolStrip.TabIndex = 17
        Me.MenuToolStrip.Text = "ToolStrip2"
        '
        'ImportarConceptosManualesToolStripButton1
        '
        Me.ImportarConceptosManualesToolStripButton1.Image = My.Resources.Resources.media_play_green
        Me.ImportarConceptosManualesToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportarConceptosManualesToolStripButton1.Name = "ImportarConceptosManualesToolStripButton1"
        Me.ImportarConceptosManualesToolStripButton1.Size = New System.Drawing.Size(185, 22)
        Me.ImportarConceptosManualesToolStripButton1.Text = "&Importar conceptos manuales"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ImportarConceptosVariablesToolStripButton1
        '
        Me.ImportarConceptosVariablesToolStripButton1.Image = My.Resources.Resources.media_play_green
        Me.ImportarConceptosVariablesToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportarConceptosVariablesToolStripButton1.Name = "ImportarConceptosVariablesToolStripButton1"
        Me.ImportarConceptosVariablesToolStripButton1.Size = New System.Drawing.Size(180, 22)
        Me.ImportarConceptosVariablesToolStripButton1.Text = "&Importar conceptos variables"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton1
        '
        Me.SalirToolStripButton1.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton1.Name = "SalirToolStripButton1"
        Me.SalirToolStripButton1.Size = New System.Drawing.Size(76, 22)
        Me.SalirToolStripButton1.Text = " &Cancelar"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(860, 98)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_recibos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(884, 450)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuToolStrip)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_recibos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importar recibos"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuToolStrip.ResumeLayout(False)
        Me.MenuToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents pbToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImportarConceptosManualesToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImportarConceptosVariablesToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
End Class
