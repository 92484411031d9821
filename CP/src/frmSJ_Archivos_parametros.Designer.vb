<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Archivos_parametros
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
        Dim NodoRecibos As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Formato de recibos de sueldo")
        Dim NodoFirmaRecibos As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Firma para recibos")
        Dim NodoLibroSueldos As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Formato del libro de sueldos")
        Dim NodoART As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ART")
        Dim NodoGanancias As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ganancias")
        Dim NodoValoresPredeterminados931 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("F931 - Valores predeterminados")
        Dim NodoTipoEmpleador931 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("F931 - Tipo empleador")
        Dim NodoTopes931 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("F931 - Topes")
        Dim NodoDejos As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dejos")
        Dim NodoNacionSeguros As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nación Seguros")
        Dim NodoSCVO As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Seguro Colectivo de Vida Obligatorio")
        Dim NodoSMTP As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Servidor de correo SMTP")
        Dim NodoLeyendasRebio As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Leyendas en recibos de haberes")
        Dim NodoTituloLibroSueldos As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Título del libro de Sueldos")
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Parámetros globales", New System.Windows.Forms.TreeNode() {NodoRecibos, NodoFirmaRecibos, NodoLibroSueldos, NodoART, NodoGanancias, NodoValoresPredeterminados931, NodoTipoEmpleador931, NodoTopes931, NodoDejos, NodoNacionSeguros, NodoSCVO, NodoSMTP, NodoLeyendasRebio, NodoTituloLibroSueldos})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSJ_Archivos_parametros))
        Me.tv = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tv
        '
        Me.tv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tv.FullRowSelect = True
        Me.tv.HideSelection = False
        Me.tv.HotTracking = True
        Me.tv.ImageIndex = 0
        Me.tv.ImageList = Me.ImageList1
        Me.tv.Indent = 40
        Me.tv.ItemHeight = 20
        Me.tv.Location = New System.Drawing.Point(0, 33)
        Me.tv.Name = "tv"
        NodoRecibos.ImageKey = "navigate_right2.ico"
        NodoRecibos.Name = "NodoRecibos"
        NodoRecibos.SelectedImageKey = "navigate_right2.ico"
        NodoRecibos.Text = "Formato de recibos de sueldo"
        NodoFirmaRecibos.ImageKey = "navigate_right2.ico"
        NodoFirmaRecibos.Name = "NodoFirmaRecibos"
        NodoFirmaRecibos.SelectedImageKey = "navigate_right2.ico"
        NodoFirmaRecibos.Text = "Firma para recibos"
        NodoLibroSueldos.ImageKey = "navigate_right2.ico"
        NodoLibroSueldos.Name = "NodoLibroSueldos"
        NodoLibroSueldos.SelectedImageKey = "navigate_right2.ico"
        NodoLibroSueldos.Text = "Formato del libro de sueldos"
        NodoART.ImageKey = "navigate_right2.ico"
        NodoART.Name = "NodoART"
        NodoART.SelectedImageKey = "navigate_right2.ico"
        NodoART.Text = "ART"
        NodoGanancias.ImageKey = "navigate_right2.ico"
        NodoGanancias.Name = "NodoGanancias"
        NodoGanancias.SelectedImageKey = "navigate_right2.ico"
        NodoGanancias.Text = "Ganancias"
        NodoValoresPredeterminados931.ImageKey = "navigate_right2.ico"
        NodoValoresPredeterminados931.Name = "NodoValoresPredeterminados931"
        NodoValoresPredeterminados931.SelectedImageKey = "navigate_right2.ico"
        NodoValoresPredeterminados931.Text = "F931 - Valores predeterminados"
        NodoTipoEmpleador931.ImageKey = "navigate_right2.ico"
        NodoTipoEmpleador931.Name = "NodoTipoEmpleador931"
        NodoTipoEmpleador931.SelectedImageKey = "navigate_right2.ico"
        NodoTipoEmpleador931.Text = "F931 - Tipo empleador"
        NodoTopes931.ImageKey = "navigate_right2.ico"
        NodoTopes931.Name = "NodoTopes931"
        NodoTopes931.SelectedImageKey = "navigate_right2.ico"
        NodoTopes931.Text = "F931 - Topes"
        NodoDejos.ImageKey = "navigate_right2.ico"
        NodoDejos.Name = "NodoDejos"
        NodoDejos.SelectedImageKey = "navigate_right2.ico"
        NodoDejos.Text = "Dejos"
        NodoNacionSeguros.ImageKey = "navigate_right2.ico"
        NodoNacionSeguros.Name = "NodoNacionSeguros"
        NodoNacionSeguros.SelectedImageKey = "navigate_right2.ico"
        NodoNacionSeguros.Text = "Nación Seguros"
        NodoSCVO.ImageKey = "navigate_right2.ico"
        NodoSCVO.Name = "NodoSCVO"
        NodoSCVO.SelectedImageKey = "navigate_right2.ico"
        NodoSCVO.Text = "Seguro Colectivo de Vida Obligatorio"
        NodoSMTP.ImageKey = "navigate_right2.ico"
        NodoSMTP.Name = "NodoSMTP"
        NodoSMTP.SelectedImageKey = "navigate_right2.ico"
        NodoSMTP.Text = "Servidor de correo SMTP"
        NodoLeyendasRebio.ImageKey = "navigate_right2.ico"
        NodoLeyendasRebio.Name = "NodoLeyendasRebio"
        NodoLeyendasRebio.SelectedImageKey = "navigate_right2.ico"
        NodoLeyendasRebio.Text = "Leyendas en recibos de haberes"
        NodoTituloLibroSueldos.ImageKey = "navigate_right2.ico"
        NodoTituloLibroSueldos.Name = "NodoTituloLibroSueldos"
        NodoTituloLibroSueldos.SelectedImageKey = "navigate_right2.ico"
        NodoTituloLibroSueldos.Text = "Título del libro de Sueldos"
        TreeNode1.ImageKey = "folder.ico"
        TreeNode1.Name = "Nodo0"
        TreeNode1.SelectedImageKey = "folder.ico"
        TreeNode1.Text = "Parámetros globales"
        Me.tv.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.tv.SelectedImageKey = "CP 29.ico"
        Me.tv.ShowRootLines = False
        Me.tv.Size = New System.Drawing.Size(718, 494)
        Me.tv.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "folder.ico")
        Me.ImageList1.Images.SetKeyName(1, "navigate_right2.ico")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 530)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(841, 24)
        Me.StatusStrip1.TabIndex = 10078
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(724, 36)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(105, 28)
        Me.cmdSalir.TabIndex = 10081
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(841, 33)
        Me.Label1.TabIndex = 10082
        Me.Label1.Text = "PARAMETROS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSJ_Archivos_parametros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(841, 554)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tv)
        Me.KeyPreview = True
        Me.Name = "frmSJ_Archivos_parametros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Parámetros"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents Label1 As Label
End Class
