<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCarpeta = New System.Windows.Forms.TextBox()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdGenerar = New System.Windows.Forms.Button()
        Me.cmdCarpeta = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ProcesoToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PBToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProcesoToolStripStatusLabel3, Me.PBToolStripProgressBar})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ProcesoToolStripStatusLabel3
        '
        Me.ProcesoToolStripStatusLabel3.Name = "ProcesoToolStripStatusLabel3"
        '
        'PBToolStripProgressBar
        '
        Me.PBToolStripProgressBar.Name = "PBToolStripProgressBar"
        Me.PBToolStripProgressBar.Size = New System.Drawing.Size(150, 16)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Período:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Mask = "00/0000"
        Me.txtPeriodo.Location = New System.Drawing.Point(150, 12)
        Me.txtPeriodo.Size = New System.Drawing.Size(60, 20)
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Text = "Carpeta:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtCarpeta
        '
        Me.txtCarpeta.Location = New System.Drawing.Point(150, 38)
        Me.txtCarpeta.Size = New System.Drawing.Size(290, 20)
        Me.txtCarpeta.Name = "txtCarpeta"
        Me.txtCarpeta.TabIndex = 3
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(358, 72)
        Me.cmdSalir.Size = New System.Drawing.Size(84, 25)
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.TabIndex = 4
        '
        'cmdGenerar
        '
        Me.cmdGenerar.Location = New System.Drawing.Point(262, 72)
        Me.cmdGenerar.Size = New System.Drawing.Size(84, 25)
        Me.cmdGenerar.Text = "&Generar"
        Me.cmdGenerar.UseVisualStyleBackColor = True
        Me.cmdGenerar.Name = "cmdGenerar"
        Me.cmdGenerar.TabIndex = 5
        '
        'cmdCarpeta
        '
        Me.cmdCarpeta.Location = New System.Drawing.Point(166, 72)
        Me.cmdCarpeta.Size = New System.Drawing.Size(84, 25)
        Me.cmdCarpeta.Text = "&Carpeta"
        Me.cmdCarpeta.UseVisualStyleBackColor = True
        Me.cmdCarpeta.Name = "cmdCarpeta"
        Me.cmdCarpeta.TabIndex = 6
        '
        'frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(460, 133)
        Me.Controls.Add(Me.cmdCarpeta)
        Me.Controls.Add(Me.cmdGenerar)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.txtCarpeta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Régimen informativo de compras y ventas (RG 3685)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCarpeta As System.Windows.Forms.TextBox
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents cmdGenerar As System.Windows.Forms.Button
    Friend WithEvents cmdCarpeta As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ProcesoToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PBToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar

End Class
