<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Movimientos_recibos_nuevo_agregar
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Movimientos_recibos_nuevo_agregar))
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.txtPorcentaje = New System.Windows.Forms.TextBox()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.txtMonto = New System.Windows.Forms.TextBox()
        Me.cmdModificarCantidad = New System.Windows.Forms.Button()
        Me.cmdModificarPrecio = New System.Windows.Forms.Button()
        Me.cmdModificarPorcentaje = New System.Windows.Forms.Button()
        Me.cmdModificarImporte = New System.Windows.Forms.Button()
        Me.cmdBorraCantidad = New System.Windows.Forms.Button()
        Me.cmdBorraPrecio = New System.Windows.Forms.Button()
        Me.cmdBorraPorcentaje = New System.Windows.Forms.Button()
        Me.cmdBorraImporte = New System.Windows.Forms.Button()
        Me.cmdBuscarConcepto = New System.Windows.Forms.Button()
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdModificarMonto = New System.Windows.Forms.Button()
        Me.cmdBorraMonto = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtImporte
        '
        Me.txtImporte.Location = New System.Drawing.Point(99, 59)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(101, 20)
        Me.txtImporte.TabIndex = 1
        Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPorcentaje
        '
        Me.txtPorcentaje.Location = New System.Drawing.Point(99, 90)
        Me.txtPorcentaje.Name = "txtPorcentaje"
        Me.txtPorcentaje.Size = New System.Drawing.Size(101, 20)
        Me.txtPorcentaje.TabIndex = 2
        Me.txtPorcentaje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrecio
        '
        Me.txtPrecio.Location = New System.Drawing.Point(401, 60)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(101, 20)
        Me.txtPrecio.TabIndex = 3
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(401, 89)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(101, 20)
        Me.txtCantidad.TabIndex = 4
        Me.txtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMonto
        '
        Me.txtMonto.Location = New System.Drawing.Point(99, 147)
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Size = New System.Drawing.Size(101, 20)
        Me.txtMonto.TabIndex = 5
        Me.txtMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdModificarCantidad
        '
        Me.cmdModificarCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificarCantidad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdModificarCantidad.Image = CType(resources.GetObject("cmdModificarCantidad.Image"), System.Drawing.Image)
        Me.cmdModificarCantidad.Location = New System.Drawing.Point(504, 90)
        Me.cmdModificarCantidad.Name = "cmdModificarCantidad"
        Me.cmdModificarCantidad.Size = New System.Drawing.Size(23, 20)
        Me.cmdModificarCantidad.TabIndex = 35
        Me.cmdModificarCantidad.TabStop = False
        Me.cmdModificarCantidad.UseVisualStyleBackColor = True
        '
        'cmdModificarPrecio
        '
        Me.cmdModificarPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificarPrecio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdModificarPrecio.Image = CType(resources.GetObject("cmdModificarPrecio.Image"), System.Drawing.Image)
        Me.cmdModificarPrecio.Location = New System.Drawing.Point(504, 59)
        Me.cmdModificarPrecio.Name = "cmdModificarPrecio"
        Me.cmdModificarPrecio.Size = New System.Drawing.Size(23, 20)
        Me.cmdModificarPrecio.TabIndex = 34
        Me.cmdModificarPrecio.TabStop = False
        Me.cmdModificarPrecio.UseVisualStyleBackColor = True
        '
        'cmdModificarPorcentaje
        '
        Me.cmdModificarPorcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificarPorcentaje.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdModificarPorcentaje.Image = CType(resources.GetObject("cmdModificarPorcentaje.Image"), System.Drawing.Image)
        Me.cmdModificarPorcentaje.Location = New System.Drawing.Point(209, 89)
        Me.cmdModificarPorcentaje.Name = "cmdModificarPorcentaje"
        Me.cmdModificarPorcentaje.Size = New System.Drawing.Size(23, 20)
        Me.cmdModificarPorcentaje.TabIndex = 33
        Me.cmdModificarPorcentaje.TabStop = False
        Me.cmdModificarPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdModificarImporte
        '
        Me.cmdModificarImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificarImporte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdModificarImporte.Image = CType(resources.GetObject("cmdModificarImporte.Image"), System.Drawing.Image)
        Me.cmdModificarImporte.Location = New System.Drawing.Point(209, 58)
        Me.cmdModificarImporte.Name = "cmdModificarImporte"
        Me.cmdModificarImporte.Size = New System.Drawing.Size(23, 20)
        Me.cmdModificarImporte.TabIndex = 32
        Me.cmdModificarImporte.TabStop = False
        Me.cmdModificarImporte.UseVisualStyleBackColor = True
        '
        'cmdBorraCantidad
        '
        Me.cmdBorraCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBorraCantidad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdBorraCantidad.Location = New System.Drawing.Point(528, 89)
        Me.cmdBorraCantidad.Name = "cmdBorraCantidad"
        Me.cmdBorraCantidad.Size = New System.Drawing.Size(23, 20)
        Me.cmdBorraCantidad.TabIndex = 31
        Me.cmdBorraCantidad.TabStop = False
        Me.cmdBorraCantidad.Text = "X"
        Me.cmdBorraCantidad.UseVisualStyleBackColor = True
        '
        'cmdBorraPrecio
        '
        Me.cmdBorraPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBorraPrecio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdBorraPrecio.Location = New System.Drawing.Point(528, 60)
        Me.cmdBorraPrecio.Name = "cmdBorraPrecio"
        Me.cmdBorraPrecio.Size = New System.Drawing.Size(23, 20)
        Me.cmdBorraPrecio.TabIndex = 30
        Me.cmdBorraPrecio.TabStop = False
        Me.cmdBorraPrecio.Text = "X"
        Me.cmdBorraPrecio.UseVisualStyleBackColor = True
        '
        'cmdBorraPorcentaje
        '
        Me.cmdBorraPorcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBorraPorcentaje.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdBorraPorcentaje.Location = New System.Drawing.Point(234, 89)
        Me.cmdBorraPorcentaje.Name = "cmdBorraPorcentaje"
        Me.cmdBorraPorcentaje.Size = New System.Drawing.Size(23, 20)
        Me.cmdBorraPorcentaje.TabIndex = 29
        Me.cmdBorraPorcentaje.TabStop = False
        Me.cmdBorraPorcentaje.Text = "X"
        Me.cmdBorraPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdBorraImporte
        '
        Me.cmdBorraImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBorraImporte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdBorraImporte.Location = New System.Drawing.Point(234, 58)
        Me.cmdBorraImporte.Name = "cmdBorraImporte"
        Me.cmdBorraImporte.Size = New System.Drawing.Size(23, 20)
        Me.cmdBorraImporte.TabIndex = 5
        Me.cmdBorraImporte.TabStop = False
        Me.cmdBorraImporte.Text = "X"
        Me.cmdBorraImporte.UseVisualStyleBackColor = True
        '
        'cmdBuscarConcepto
        '
        Me.cmdBuscarConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarConcepto.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarConcepto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarConcepto.FlatAppearance.BorderSize = 0
        Me.cmdBuscarConcepto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarConcepto.ImageKey = "CP 09.ico"
        Me.cmdBuscarConcepto.Location = New System.Drawing.Point(175, 17)
        Me.cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        Me.cmdBuscarConcepto.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarConcepto.TabIndex = 58
        Me.cmdBuscarConcepto.TabStop = False
        Me.cmdBuscarConcepto.UseVisualStyleBackColor = False
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(206, 16)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(316, 20)
        Me.txtDescripcion.TabIndex = 6
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(99, 16)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(12, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "CODIGO"
        '
        'cmdModificarMonto
        '
        Me.cmdModificarMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificarMonto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdModificarMonto.Image = CType(resources.GetObject("cmdModificarMonto.Image"), System.Drawing.Image)
        Me.cmdModificarMonto.Location = New System.Drawing.Point(209, 146)
        Me.cmdModificarMonto.Name = "cmdModificarMonto"
        Me.cmdModificarMonto.Size = New System.Drawing.Size(23, 20)
        Me.cmdModificarMonto.TabIndex = 36
        Me.cmdModificarMonto.TabStop = False
        Me.cmdModificarMonto.UseVisualStyleBackColor = True
        '
        'cmdBorraMonto
        '
        Me.cmdBorraMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBorraMonto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdBorraMonto.Location = New System.Drawing.Point(234, 146)
        Me.cmdBorraMonto.Name = "cmdBorraMonto"
        Me.cmdBorraMonto.Size = New System.Drawing.Size(23, 20)
        Me.cmdBorraMonto.TabIndex = 32
        Me.cmdBorraMonto.TabStop = False
        Me.cmdBorraMonto.Text = "X"
        Me.cmdBorraMonto.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "delete_16.png")
        Me.ImageList1.Images.SetKeyName(1, "pen_blue.ico")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(12, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "IMPORTE"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "PORCENTAJE"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(14, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "MONTO"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(329, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "PRECIO"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(329, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "CANTIDAD"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdAceptar)
        Me.Panel2.Location = New System.Drawing.Point(0, 201)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(576, 50)
        Me.Panel2.TabIndex = 64
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.Location = New System.Drawing.Point(474, 10)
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
        Me.cmdAceptar.Location = New System.Drawing.Point(378, 10)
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
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 250)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(574, 22)
        Me.StatusStrip1.TabIndex = 65
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'frmSJ_Movimientos_recibos_nuevo_agregar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(574, 272)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdModificarMonto)
        Me.Controls.Add(Me.cmdBorraMonto)
        Me.Controls.Add(Me.cmdModificarCantidad)
        Me.Controls.Add(Me.txtMonto)
        Me.Controls.Add(Me.cmdBuscarConcepto)
        Me.Controls.Add(Me.cmdModificarPrecio)
        Me.Controls.Add(Me.cmdModificarPorcentaje)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.cmdModificarImporte)
        Me.Controls.Add(Me.cmdBorraCantidad)
        Me.Controls.Add(Me.cmdBorraPrecio)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.cmdBorraPorcentaje)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdBorraImporte)
        Me.Controls.Add(Me.txtImporte)
        Me.Controls.Add(Me.txtPrecio)
        Me.Controls.Add(Me.txtCantidad)
        Me.Controls.Add(Me.txtPorcentaje)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSJ_Movimientos_recibos_nuevo_agregar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Concepto"
        Me.Panel2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents txtPorcentaje As System.Windows.Forms.TextBox
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents txtMonto As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdBorraCantidad As System.Windows.Forms.Button
    Friend WithEvents cmdBorraPrecio As System.Windows.Forms.Button
    Friend WithEvents cmdBorraPorcentaje As System.Windows.Forms.Button
    Friend WithEvents cmdBorraImporte As System.Windows.Forms.Button
    Friend WithEvents cmdBorraMonto As System.Windows.Forms.Button
    Friend WithEvents cmdModificarCantidad As System.Windows.Forms.Button
    Friend WithEvents cmdModificarPrecio As System.Windows.Forms.Button
    Friend WithEvents cmdModificarPorcentaje As System.Windows.Forms.Button
    Friend WithEvents cmdModificarImporte As System.Windows.Forms.Button
    Friend WithEvents cmdModificarMonto As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarConcepto As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
