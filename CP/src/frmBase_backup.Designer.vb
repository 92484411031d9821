<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBase_backup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBase_backup))
        Me.txtCarpeta = New System.Windows.Forms.TextBox()
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LogToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdIniciar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmdBuscarFolder = New System.Windows.Forms.Button()
        Me.cmdAyuda = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCarpeta
        '
        Me.txtCarpeta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCarpeta.Location = New System.Drawing.Point(13, 131)
        Me.txtCarpeta.Name = "txtCarpeta"
        Me.txtCarpeta.Size = New System.Drawing.Size(715, 20)
        Me.txtCarpeta.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.LogToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 208)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(766, 24)
        Me.StatusStrip1.TabIndex = 10104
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
        'LogToolStripStatusLabel
        '
        Me.LogToolStripStatusLabel.AutoSize = False
        Me.LogToolStripStatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.LogToolStripStatusLabel.Name = "LogToolStripStatusLabel"
        Me.LogToolStripStatusLabel.Size = New System.Drawing.Size(830, 19)
        Me.LogToolStripStatusLabel.Text = "              "
        Me.LogToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdAyuda)
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdIniciar)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 165)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(766, 43)
        Me.Panel2.TabIndex = 10105
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(651, 8)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(103, 28)
        Me.cmdCancelar.TabIndex = 10106
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdIniciar
        '
        Me.cmdIniciar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdIniciar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIniciar.Location = New System.Drawing.Point(545, 8)
        Me.cmdIniciar.Name = "cmdIniciar"
        Me.cmdIniciar.Size = New System.Drawing.Size(100, 28)
        Me.cmdIniciar.TabIndex = 2
        Me.cmdIniciar.Text = "&Iniciar ..."
        Me.cmdIniciar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdIniciar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 10106
        Me.Label1.Text = "Carpeta de destino"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(98, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(620, 43)
        Me.Label4.TabIndex = 10111
        Me.Label4.Text = "Indique la carpeta donde se guardará la base de datos. Tenga en cuenta que dicha " & _
    "carpeta corresponde a la unidad donde está corriendo SQL Server"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(93, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(278, 25)
        Me.Label3.TabIndex = 10110
        Me.Label3.Text = "Backup de la base de datos"
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = Global.CP.My.Resources.Resources.data_disk
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Location = New System.Drawing.Point(12, 9)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(50, 42)
        Me.Panel4.TabIndex = 10109
        '
        'cmdBuscarFolder
        '
        Me.cmdBuscarFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBuscarFolder.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarFolder.BackgroundImage = CType(resources.GetObject("cmdBuscarFolder.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscarFolder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarFolder.FlatAppearance.BorderSize = 0
        Me.cmdBuscarFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarFolder.ImageKey = "(ninguno)"
        Me.cmdBuscarFolder.Location = New System.Drawing.Point(734, 131)
        Me.cmdBuscarFolder.Name = "cmdBuscarFolder"
        Me.cmdBuscarFolder.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarFolder.TabIndex = 10122
        Me.cmdBuscarFolder.TabStop = False
        Me.cmdBuscarFolder.UseVisualStyleBackColor = False
        '
        'cmdAyuda
        '
        Me.cmdAyuda.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAyuda.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAyuda.BackgroundImage = Global.CP.My.Resources.Resources.dialog_question
        Me.cmdAyuda.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdAyuda.FlatAppearance.BorderSize = 0
        Me.cmdAyuda.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAyuda.Location = New System.Drawing.Point(3, 8)
        Me.cmdAyuda.Name = "cmdAyuda"
        Me.cmdAyuda.Size = New System.Drawing.Size(123, 28)
        Me.cmdAyuda.TabIndex = 10107
        Me.cmdAyuda.UseVisualStyleBackColor = True
        '
        'frmBase_backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(766, 232)
        Me.Controls.Add(Me.cmdBuscarFolder)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtCarpeta)
        Me.Name = "frmBase_backup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Backup de la base de datos"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCarpeta As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents LogToolStripStatusLabel As ToolStripStatusLabel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmdIniciar As Button
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents cmdBuscarFolder As Button
    Friend WithEvents cmdAyuda As Button
End Class
