<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmHerramientasTablaConceptosModificarCodigo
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHerramientasTablaConceptosModificarCodigo))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdUpdateMaestrosYLiquidaciones = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.ProcesoStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.Proceso = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdBuscarConcepto = New System.Windows.Forms.Button()
        Me.txtCodigo1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.ProcesoStatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdUpdateMaestrosYLiquidaciones)
        Me.Panel2.Location = New System.Drawing.Point(0, 243)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 50)
        Me.Panel2.TabIndex = 10078
        '
        'cmdUpdateMaestrosYLiquidaciones
        '
        Me.cmdUpdateMaestrosYLiquidaciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUpdateMaestrosYLiquidaciones.Location = New System.Drawing.Point(656, 10)
        Me.cmdUpdateMaestrosYLiquidaciones.Name = "cmdUpdateMaestrosYLiquidaciones"
        Me.cmdUpdateMaestrosYLiquidaciones.Size = New System.Drawing.Size(220, 28)
        Me.cmdUpdateMaestrosYLiquidaciones.TabIndex = 3
        Me.cmdUpdateMaestrosYLiquidaciones.Text = "&Cambiar tablas maestras y movimientos"
        Me.cmdUpdateMaestrosYLiquidaciones.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdUpdateMaestrosYLiquidaciones.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(882, 10)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancelar.TabIndex = 2
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'ProcesoStatusStrip
        '
        Me.ProcesoStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Proceso})
        Me.ProcesoStatusStrip.Location = New System.Drawing.Point(0, 293)
        Me.ProcesoStatusStrip.Name = "ProcesoStatusStrip"
        Me.ProcesoStatusStrip.Size = New System.Drawing.Size(984, 22)
        Me.ProcesoStatusStrip.TabIndex = 10079
        Me.ProcesoStatusStrip.Text = "StatusStrip1"
        '
        'Proceso
        '
        Me.Proceso.BackColor = System.Drawing.Color.Transparent
        Me.Proceso.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.Proceso.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Proceso.Name = "Proceso"
        Me.Proceso.Size = New System.Drawing.Size(68, 17)
        Me.Proceso.Text = "ESC -> Salir"
        '
        'cmdBuscarConcepto
        '
        Me.cmdBuscarConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarConcepto.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarConcepto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarConcepto.FlatAppearance.BorderSize = 0
        Me.cmdBuscarConcepto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarConcepto.ImageKey = "CP 09.ico"
        Me.cmdBuscarConcepto.Location = New System.Drawing.Point(193, 107)
        Me.cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        Me.cmdBuscarConcepto.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarConcepto.TabIndex = 10082
        Me.cmdBuscarConcepto.TabStop = False
        Me.cmdBuscarConcepto.UseVisualStyleBackColor = False
        '
        'txtCodigo1
        '
        Me.txtCodigo1.Location = New System.Drawing.Point(117, 106)
        Me.txtCodigo1.Name = "txtCodigo1"
        Me.txtCodigo1.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo1.TabIndex = 10081
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(12, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 10083
        Me.Label3.Text = "CODIGO"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(219, 105)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(322, 20)
        Me.txtDescripcion.TabIndex = 10084
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(9, 195)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 10086
        Me.Label1.Text = "NUEVO CODIGO"
        '
        'txtCodigo2
        '
        Me.txtCodigo2.Location = New System.Drawing.Point(117, 191)
        Me.txtCodigo2.Name = "txtCodigo2"
        Me.txtCodigo2.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo2.TabIndex = 10085
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(12, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(957, 23)
        Me.Label4.TabIndex = 10087
        Me.Label4.Text = "Código que desea cambiar"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(9, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(957, 23)
        Me.Label5.TabIndex = 10088
        Me.Label5.Text = "El código nuevo que desea establecer"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(957, 46)
        Me.Label6.TabIndex = 10089
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'frmHerramientasTablaConceptosModificarCodigo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(984, 315)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCodigo2)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdBuscarConcepto)
        Me.Controls.Add(Me.txtCodigo1)
        Me.Controls.Add(Me.ProcesoStatusStrip)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "frmHerramientasTablaConceptosModificarCodigo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modificar código de concepto"
        Me.Panel2.ResumeLayout(False)
        Me.ProcesoStatusStrip.ResumeLayout(False)
        Me.ProcesoStatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents ProcesoStatusStrip As StatusStrip
    Friend WithEvents Proceso As ToolStripStatusLabel
    Friend WithEvents cmdBuscarConcepto As Button
    Friend WithEvents txtCodigo1 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtDescripcion As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtCodigo2 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cmdUpdateMaestrosYLiquidaciones As Button
    Friend WithEvents Label6 As Label
End Class
