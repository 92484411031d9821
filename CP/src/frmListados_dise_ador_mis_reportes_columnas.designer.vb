<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListados_diseñador_mis_reportes_columnas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListados_diseñador_mis_reportes_columnas))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFormula = New System.Windows.Forms.TextBox()
        Me.cmdValida_importe = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFormato = New System.Windows.Forms.ComboBox()
        Me.txtTitulo1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTitulo2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTitulo3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLongitud = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAlin = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkTotalizar = New System.Windows.Forms.CheckBox()
        Me.txtIndice = New System.Windows.Forms.Label()
        Me.cmdBuscarFuncionFormula = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 157)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Formula"
        '
        'txtFormula
        '
        Me.txtFormula.Location = New System.Drawing.Point(96, 154)
        Me.txtFormula.Name = "txtFormula"
        Me.txtFormula.Size = New System.Drawing.Size(319, 20)
        Me.txtFormula.TabIndex = 4
        '
        'cmdValida_importe
        '
        Me.cmdValida_importe.AutoSize = True
        Me.cmdValida_importe.Image = CType(resources.GetObject("cmdValida_importe.Image"), System.Drawing.Image)
        Me.cmdValida_importe.Location = New System.Drawing.Point(421, 152)
        Me.cmdValida_importe.Name = "cmdValida_importe"
        Me.cmdValida_importe.Size = New System.Drawing.Size(23, 22)
        Me.cmdValida_importe.TabIndex = 4
        Me.cmdValida_importe.TabStop = False
        Me.cmdValida_importe.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 179)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Formato"
        '
        'txtFormato
        '
        Me.txtFormato.FormattingEnabled = True
        Me.txtFormato.Items.AddRange(New Object() {"", "#,###,##0.00", "0.00", "0.00########", "#,###,##0.00########", "dd/MM/yyyy"})
        Me.txtFormato.Location = New System.Drawing.Point(96, 179)
        Me.txtFormato.Name = "txtFormato"
        Me.txtFormato.Size = New System.Drawing.Size(319, 21)
        Me.txtFormato.TabIndex = 6
        '
        'txtTitulo1
        '
        Me.txtTitulo1.Location = New System.Drawing.Point(96, 42)
        Me.txtTitulo1.MaxLength = 30
        Me.txtTitulo1.Name = "txtTitulo1"
        Me.txtTitulo1.Size = New System.Drawing.Size(319, 20)
        Me.txtTitulo1.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Titulo 1"
        '
        'txtTitulo2
        '
        Me.txtTitulo2.Location = New System.Drawing.Point(96, 68)
        Me.txtTitulo2.MaxLength = 30
        Me.txtTitulo2.Name = "txtTitulo2"
        Me.txtTitulo2.Size = New System.Drawing.Size(319, 20)
        Me.txtTitulo2.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Titulo 2"
        '
        'txtTitulo3
        '
        Me.txtTitulo3.Location = New System.Drawing.Point(96, 94)
        Me.txtTitulo3.MaxLength = 30
        Me.txtTitulo3.Name = "txtTitulo3"
        Me.txtTitulo3.Size = New System.Drawing.Size(319, 20)
        Me.txtTitulo3.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 97)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Titulo 3"
        '
        'txtLongitud
        '
        Me.txtLongitud.Location = New System.Drawing.Point(96, 291)
        Me.txtLongitud.MaxLength = 15
        Me.txtLongitud.Name = "txtLongitud"
        Me.txtLongitud.Size = New System.Drawing.Size(79, 20)
        Me.txtLongitud.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 294)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Longitud"
        '
        'txtAlin
        '
        Me.txtAlin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtAlin.FormattingEnabled = True
        Me.txtAlin.Items.AddRange(New Object() {"", "Izquierda", "Derecha", "Centrar"})
        Me.txtAlin.Location = New System.Drawing.Point(96, 317)
        Me.txtAlin.Name = "txtAlin"
        Me.txtAlin.Size = New System.Drawing.Size(319, 21)
        Me.txtAlin.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 325)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Alineado"
        '
        'chkTotalizar
        '
        Me.chkTotalizar.AutoSize = True
        Me.chkTotalizar.Location = New System.Drawing.Point(96, 209)
        Me.chkTotalizar.Name = "chkTotalizar"
        Me.chkTotalizar.Size = New System.Drawing.Size(66, 17)
        Me.chkTotalizar.TabIndex = 7
        Me.chkTotalizar.Text = "Totalizar"
        Me.chkTotalizar.UseVisualStyleBackColor = True
        '
        'txtIndice
        '
        Me.txtIndice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtIndice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIndice.Location = New System.Drawing.Point(96, 18)
        Me.txtIndice.Name = "txtIndice"
        Me.txtIndice.Size = New System.Drawing.Size(319, 21)
        Me.txtIndice.TabIndex = 23
        Me.txtIndice.Text = "COL(1)"
        '
        'cmdBuscarFuncionFormula
        '
        Me.cmdBuscarFuncionFormula.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarFuncionFormula.Location = New System.Drawing.Point(450, 152)
        Me.cmdBuscarFuncionFormula.Name = "cmdBuscarFuncionFormula"
        Me.cmdBuscarFuncionFormula.Size = New System.Drawing.Size(27, 23)
        Me.cmdBuscarFuncionFormula.TabIndex = 24
        Me.cmdBuscarFuncionFormula.Text = "f(x)"
        Me.cmdBuscarFuncionFormula.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 411)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(496, 22)
        Me.StatusStrip1.TabIndex = 25
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdAceptar)
        Me.Panel2.Location = New System.Drawing.Point(0, 361)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(496, 50)
        Me.Panel2.TabIndex = 26
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(394, 10)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.Location = New System.Drawing.Point(298, 10)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(90, 28)
        Me.cmdAceptar.TabIndex = 0
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'frmListados_diseñador_mis_reportes_columnas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(496, 433)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdBuscarFuncionFormula)
        Me.Controls.Add(Me.txtIndice)
        Me.Controls.Add(Me.chkTotalizar)
        Me.Controls.Add(Me.txtAlin)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtLongitud)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTitulo3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtTitulo2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTitulo1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtFormato)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdValida_importe)
        Me.Controls.Add(Me.txtFormula)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmListados_diseñador_mis_reportes_columnas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Columna"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFormula As System.Windows.Forms.TextBox
    Friend WithEvents cmdValida_importe As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFormato As System.Windows.Forms.ComboBox
    Friend WithEvents txtTitulo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTitulo2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTitulo3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLongitud As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAlin As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkTotalizar As System.Windows.Forms.CheckBox
    Friend WithEvents txtIndice As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarFuncionFormula As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
End Class
