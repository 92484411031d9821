<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmHerramientas_consultas_web_service_resultado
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
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgErrores = New System.Windows.Forms.DataGridView()
        Me.dgEventos = New System.Windows.Forms.DataGridView()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.ReadOnly = True
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Location = New System.Drawing.Point(12, 12)
        Me.dg.Size = New System.Drawing.Size(596, 220)
        Me.dg.Name = "dg"
        Me.dg.TabIndex = 0
        '
        'dgErrores
        '
        Me.dgErrores.AllowUserToAddRows = False
        Me.dgErrores.AllowUserToDeleteRows = False
        Me.dgErrores.ReadOnly = True
        Me.dgErrores.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgErrores.Location = New System.Drawing.Point(12, 240)
        Me.dgErrores.Size = New System.Drawing.Size(596, 80)
        Me.dgErrores.Name = "dgErrores"
        Me.dgErrores.TabIndex = 1
        '
        'dgEventos
        '
        Me.dgEventos.AllowUserToAddRows = False
        Me.dgEventos.AllowUserToDeleteRows = False
        Me.dgEventos.ReadOnly = True
        Me.dgEventos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgEventos.Location = New System.Drawing.Point(12, 328)
        Me.dgEventos.Size = New System.Drawing.Size(596, 80)
        Me.dgEventos.Name = "dgEventos"
        Me.dgEventos.TabIndex = 2
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(518, 424)
        Me.cmdSalir.Size = New System.Drawing.Size(84, 25)
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.TabIndex = 3
        '
        'frmHerramientas_consultas_web_service_resultado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(620, 461)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.dgEventos)
        Me.Controls.Add(Me.dgErrores)
        Me.Controls.Add(Me.dg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHerramientas_consultas_web_service_resultado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consulta al web service"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents dgErrores As System.Windows.Forms.DataGridView
    Friend WithEvents dgEventos As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSalir As System.Windows.Forms.Button

End Class
