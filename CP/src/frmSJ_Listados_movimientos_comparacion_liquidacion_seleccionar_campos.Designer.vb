<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Listados_movimientos_comparacion_liquidacion_seleccionar_campos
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdInvertirLegajo = New System.Windows.Forms.Button()
        Me.cmdNingunoLegajo = New System.Windows.Forms.Button()
        Me.cmdTodosLegajo = New System.Windows.Forms.Button()
        Me.txtCamposLegajos = New System.Windows.Forms.CheckedListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdInvertirConcepto = New System.Windows.Forms.Button()
        Me.cmdNingunoConcepto = New System.Windows.Forms.Button()
        Me.cmdTodosConcepto = New System.Windows.Forms.Button()
        Me.txtCamposConceptos = New System.Windows.Forms.CheckedListBox()
        Me.cmdAplicar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(542, 473)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmdInvertirLegajo)
        Me.TabPage1.Controls.Add(Me.cmdNingunoLegajo)
        Me.TabPage1.Controls.Add(Me.cmdTodosLegajo)
        Me.TabPage1.Controls.Add(Me.txtCamposLegajos)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(534, 447)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Campos de Legajos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmdInvertirLegajo
        '
        Me.cmdInvertirLegajo.Location = New System.Drawing.Point(446, 34)
        Me.cmdInvertirLegajo.Name = "cmdInvertirLegajo"
        Me.cmdInvertirLegajo.Size = New System.Drawing.Size(82, 23)
        Me.cmdInvertirLegajo.TabIndex = 4
        Me.cmdInvertirLegajo.Text = "&Invertir"
        Me.cmdInvertirLegajo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdInvertirLegajo.UseVisualStyleBackColor = True
        '
        'cmdNingunoLegajo
        '
        Me.cmdNingunoLegajo.Location = New System.Drawing.Point(446, 63)
        Me.cmdNingunoLegajo.Name = "cmdNingunoLegajo"
        Me.cmdNingunoLegajo.Size = New System.Drawing.Size(82, 23)
        Me.cmdNingunoLegajo.TabIndex = 3
        Me.cmdNingunoLegajo.Text = "&Ninguno"
        Me.cmdNingunoLegajo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNingunoLegajo.UseVisualStyleBackColor = True
        '
        'cmdTodosLegajo
        '
        Me.cmdTodosLegajo.Location = New System.Drawing.Point(446, 6)
        Me.cmdTodosLegajo.Name = "cmdTodosLegajo"
        Me.cmdTodosLegajo.Size = New System.Drawing.Size(82, 23)
        Me.cmdTodosLegajo.TabIndex = 2
        Me.cmdTodosLegajo.Text = "&Todos"
        Me.cmdTodosLegajo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdTodosLegajo.UseVisualStyleBackColor = True
        '
        'txtCamposLegajos
        '
        Me.txtCamposLegajos.CheckOnClick = True
        Me.txtCamposLegajos.FormattingEnabled = True
        Me.txtCamposLegajos.Location = New System.Drawing.Point(6, 6)
        Me.txtCamposLegajos.Name = "txtCamposLegajos"
        Me.txtCamposLegajos.Size = New System.Drawing.Size(434, 424)
        Me.txtCamposLegajos.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cmdInvertirConcepto)
        Me.TabPage2.Controls.Add(Me.cmdNingunoConcepto)
        Me.TabPage2.Controls.Add(Me.cmdTodosConcepto)
        Me.TabPage2.Controls.Add(Me.txtCamposConceptos)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(534, 447)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Campos de Conceptos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmdInvertirConcepto
        '
        Me.cmdInvertirConcepto.Location = New System.Drawing.Point(446, 38)
        Me.cmdInvertirConcepto.Name = "cmdInvertirConcepto"
        Me.cmdInvertirConcepto.Size = New System.Drawing.Size(82, 23)
        Me.cmdInvertirConcepto.TabIndex = 7
        Me.cmdInvertirConcepto.Text = "&Invertir"
        Me.cmdInvertirConcepto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdInvertirConcepto.UseVisualStyleBackColor = True
        '
        'cmdNingunoConcepto
        '
        Me.cmdNingunoConcepto.Location = New System.Drawing.Point(446, 67)
        Me.cmdNingunoConcepto.Name = "cmdNingunoConcepto"
        Me.cmdNingunoConcepto.Size = New System.Drawing.Size(82, 23)
        Me.cmdNingunoConcepto.TabIndex = 6
        Me.cmdNingunoConcepto.Text = "&Ninguno"
        Me.cmdNingunoConcepto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNingunoConcepto.UseVisualStyleBackColor = True
        '
        'cmdTodosConcepto
        '
        Me.cmdTodosConcepto.Location = New System.Drawing.Point(446, 9)
        Me.cmdTodosConcepto.Name = "cmdTodosConcepto"
        Me.cmdTodosConcepto.Size = New System.Drawing.Size(82, 23)
        Me.cmdTodosConcepto.TabIndex = 5
        Me.cmdTodosConcepto.Text = "&Todos"
        Me.cmdTodosConcepto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdTodosConcepto.UseVisualStyleBackColor = True
        '
        'txtCamposConceptos
        '
        Me.txtCamposConceptos.CheckOnClick = True
        Me.txtCamposConceptos.FormattingEnabled = True
        Me.txtCamposConceptos.Location = New System.Drawing.Point(6, 9)
        Me.txtCamposConceptos.Name = "txtCamposConceptos"
        Me.txtCamposConceptos.Size = New System.Drawing.Size(434, 424)
        Me.txtCamposConceptos.TabIndex = 1
        '
        'cmdAplicar
        '
        Me.cmdAplicar.Location = New System.Drawing.Point(330, 491)
        Me.cmdAplicar.Name = "cmdAplicar"
        Me.cmdAplicar.Size = New System.Drawing.Size(109, 28)
        Me.cmdAplicar.TabIndex = 1
        Me.cmdAplicar.Text = "&Aplicar"
        Me.cmdAplicar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAplicar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(445, 491)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(109, 28)
        Me.cmdCancelar.TabIndex = 2
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'frmListadosMovimientosComparacionLiquidacionSeleccionarCampos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(566, 531)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAplicar)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmListadosMovimientosComparacionLiquidacionSeleccionarCampos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selección de Campos"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtCamposLegajos As System.Windows.Forms.CheckedListBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdAplicar As System.Windows.Forms.Button
    Friend WithEvents txtCamposConceptos As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdInvertirLegajo As System.Windows.Forms.Button
    Friend WithEvents cmdNingunoLegajo As System.Windows.Forms.Button
    Friend WithEvents cmdTodosLegajo As System.Windows.Forms.Button
    Friend WithEvents cmdInvertirConcepto As System.Windows.Forms.Button
    Friend WithEvents cmdNingunoConcepto As System.Windows.Forms.Button
    Friend WithEvents cmdTodosConcepto As System.Windows.Forms.Button
End Class
