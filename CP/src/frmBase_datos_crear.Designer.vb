<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmBase_datos_crear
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBase_datos_crear))
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LogToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdIniciar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNombreInstancia = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNombreServidor = New System.Windows.Forms.TextBox()
        Me.txtCreando_la_base = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdBuscarFolder = New System.Windows.Forms.Button()
        Me.txtFolder = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLogin_name = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNombre_base_datos = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FolderBrowser
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.LogToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 567)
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
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdIniciar)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 524)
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
        Me.cmdIniciar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIniciar.Location = New System.Drawing.Point(545, 8)
        Me.cmdIniciar.Name = "cmdIniciar"
        Me.cmdIniciar.Size = New System.Drawing.Size(100, 28)
        Me.cmdIniciar.TabIndex = 2
        Me.cmdIniciar.Text = "&Iniciar..."
        Me.cmdIniciar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdIniciar.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(96, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(290, 25)
        Me.Label3.TabIndex = 10113
        Me.Label3.Text = "Crear nueva base de datos..."
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = My.Resources.Resources.server
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Location = New System.Drawing.Point(15, 15)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(50, 42)
        Me.Panel4.TabIndex = 10112
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(98, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 13)
        Me.Label2.TabIndex = 10118
        Me.Label2.Text = "Instancia SQL Server"
        '
        'txtNombreInstancia
        '
        Me.txtNombreInstancia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombreInstancia.Location = New System.Drawing.Point(101, 188)
        Me.txtNombreInstancia.Name = "txtNombreInstancia"
        Me.txtNombreInstancia.Size = New System.Drawing.Size(639, 20)
        Me.txtNombreInstancia.TabIndex = 1
        Me.txtNombreInstancia.Text = "SQLExpress"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(98, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 10116
        Me.Label1.Text = "Servidor"
        '
        'txtNombreServidor
        '
        Me.txtNombreServidor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombreServidor.Location = New System.Drawing.Point(101, 132)
        Me.txtNombreServidor.Name = "txtNombreServidor"
        Me.txtNombreServidor.Size = New System.Drawing.Size(639, 20)
        Me.txtNombreServidor.TabIndex = 0
        Me.txtNombreServidor.Text = "(local)"
        '
        'txtCreando_la_base
        '
        Me.txtCreando_la_base.AutoSize = True
        Me.txtCreando_la_base.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreando_la_base.Location = New System.Drawing.Point(101, 477)
        Me.txtCreando_la_base.Name = "txtCreando_la_base"
        Me.txtCreando_la_base.Size = New System.Drawing.Size(277, 13)
        Me.txtCreando_la_base.TabIndex = 10119
        Me.txtCreando_la_base.Text = "Creando la base de datos, por favor aguarde...."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(98, 337)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 10122
        Me.Label5.Text = "Carpeta"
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
        Me.cmdBuscarFolder.Location = New System.Drawing.Point(720, 357)
        Me.cmdBuscarFolder.Name = "cmdBuscarFolder"
        Me.cmdBuscarFolder.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarFolder.TabIndex = 10121
        Me.cmdBuscarFolder.TabStop = False
        Me.cmdBuscarFolder.UseVisualStyleBackColor = False
        '
        'txtFolder
        '
        Me.txtFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFolder.Location = New System.Drawing.Point(101, 357)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.Size = New System.Drawing.Size(613, 20)
        Me.txtFolder.TabIndex = 4
        Me.txtFolder.Text = "C:\DATOS_MELRILIA"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Silver
        Me.Panel6.Location = New System.Drawing.Point(101, 96)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(639, 1)
        Me.Panel6.TabIndex = 10123
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Location = New System.Drawing.Point(101, 297)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(285, 20)
        Me.txtPassword.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(98, 277)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 10125
        Me.Label6.Text = "Contraseña"
        '
        'txtLogin_name
        '
        Me.txtLogin_name.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLogin_name.Location = New System.Drawing.Point(101, 242)
        Me.txtLogin_name.Name = "txtLogin_name"
        Me.txtLogin_name.Size = New System.Drawing.Size(639, 20)
        Me.txtLogin_name.TabIndex = 2
        Me.txtLogin_name.Text = "sa"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(98, 222)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 13)
        Me.Label7.TabIndex = 10127
        Me.Label7.Text = "Nombre de inicio de sesión"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(98, 401)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(166, 13)
        Me.Label8.TabIndex = 10137
        Me.Label8.Text = "Nombre de la base de datos"
        '
        'txtNombre_base_datos
        '
        Me.txtNombre_base_datos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombre_base_datos.Location = New System.Drawing.Point(101, 426)
        Me.txtNombre_base_datos.Name = "txtNombre_base_datos"
        Me.txtNombre_base_datos.Size = New System.Drawing.Size(288, 20)
        Me.txtNombre_base_datos.TabIndex = 5
        Me.txtNombre_base_datos.Text = "CP"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Location = New System.Drawing.Point(101, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(620, 23)
        Me.Label9.TabIndex = 10139
        Me.Label9.Text = "IMPORTANTE: Este procedimiento debe llevarse a cabo en el equipo que alojará la b" &
    "ase de datos o servidor." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(101, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(379, 26)
        Me.Label4.TabIndex = 10138
        Me.Label4.Text = "Indique el nombre e instancia del servidor donde desea alojar la base de datos." &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'frmBase_datos_crear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(766, 591)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtLogin_name)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdBuscarFolder)
        Me.Controls.Add(Me.txtFolder)
        Me.Controls.Add(Me.txtCreando_la_base)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNombreInstancia)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNombreServidor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtNombre_base_datos)
        Me.Name = "frmBase_datos_crear"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Crear la Base de datos"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FolderBrowser As FolderBrowserDialog
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents LogToolStripStatusLabel As ToolStripStatusLabel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmdIniciar As Button
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents txtNombreInstancia As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtNombreServidor As TextBox
    Friend WithEvents txtCreando_la_base As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cmdBuscarFolder As Button
    Friend WithEvents txtFolder As TextBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtLogin_name As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtNombre_base_datos As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label4 As Label
End Class
