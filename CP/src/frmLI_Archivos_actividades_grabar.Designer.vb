<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLI_Archivos_actividades_grabar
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
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTipo_regimen_iibb = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPorcentaje_iibb_inscripto = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPorcentaje_iibb_otros = New System.Windows.Forms.TextBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Código:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(150, 12)
        Me.txtCodigo.Size = New System.Drawing.Size(120, 20)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Text = "Descripción:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(150, 38)
        Me.txtDescripcion.Size = New System.Drawing.Size(290, 20)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Text = "Régimen de IIBB:"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        '
        'txtTipo_regimen_iibb
        '
        Me.txtTipo_regimen_iibb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_regimen_iibb.Location = New System.Drawing.Point(150, 64)
        Me.txtTipo_regimen_iibb.Size = New System.Drawing.Size(290, 20)
        Me.txtTipo_regimen_iibb.Name = "txtTipo_regimen_iibb"
        Me.txtTipo_regimen_iibb.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Text = "% IIBB inscripto:"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        '
        'txtPorcentaje_iibb_inscripto
        '
        Me.txtPorcentaje_iibb_inscripto.Location = New System.Drawing.Point(150, 90)
        Me.txtPorcentaje_iibb_inscripto.Size = New System.Drawing.Size(80, 20)
        Me.txtPorcentaje_iibb_inscripto.Name = "txtPorcentaje_iibb_inscripto"
        Me.txtPorcentaje_iibb_inscripto.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Text = "% IIBB otros:"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        '
        'txtPorcentaje_iibb_otros
        '
        Me.txtPorcentaje_iibb_otros.Location = New System.Drawing.Point(150, 116)
        Me.txtPorcentaje_iibb_otros.Size = New System.Drawing.Size(80, 20)
        Me.txtPorcentaje_iibb_otros.Name = "txtPorcentaje_iibb_otros"
        Me.txtPorcentaje_iibb_otros.TabIndex = 9
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(358, 150)
        Me.cmdCancelar.Size = New System.Drawing.Size(84, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.TabIndex = 10
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(262, 150)
        Me.cmdGrabar.Size = New System.Drawing.Size(84, 25)
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.UseVisualStyleBackColor = True
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.TabIndex = 11
        '
        'frmLI_Archivos_actividades_grabar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(460, 187)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.txtPorcentaje_iibb_otros)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPorcentaje_iibb_inscripto)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTipo_regimen_iibb)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLI_Archivos_actividades_grabar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Actividad"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_regimen_iibb As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentaje_iibb_inscripto As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentaje_iibb_otros As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button

End Class
