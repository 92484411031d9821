<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmABMUsuarios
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabABM = New System.Windows.Forms.TabControl()
        Me.tpUsuarios = New System.Windows.Forms.TabPage()
        Me.tpGrupos = New System.Windows.Forms.TabPage()
        Me.tpPermisos = New System.Windows.Forms.TabPage()
        Me.dgUsuarios = New System.Windows.Forms.DataGridView()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblContrasenia = New System.Windows.Forms.Label()
        Me.txtContrasenia = New System.Windows.Forms.TextBox()
        Me.lblConfirmacion = New System.Windows.Forms.Label()
        Me.txtConfirmacion = New System.Windows.Forms.TextBox()
        Me.cmdAgregarUsuario = New System.Windows.Forms.Button()
        Me.cmdContrasenia = New System.Windows.Forms.Button()
        Me.cmdBorrarUsuario = New System.Windows.Forms.Button()
        Me.lblGrupos = New System.Windows.Forms.Label()
        Me.clbGrupos = New System.Windows.Forms.CheckedListBox()
        Me.cmdGrabarGrupos = New System.Windows.Forms.Button()
        Me.dgGrupos = New System.Windows.Forms.DataGridView()
        Me.lblGrupo = New System.Windows.Forms.Label()
        Me.txtGrupo = New System.Windows.Forms.TextBox()
        Me.lblComentarios = New System.Windows.Forms.Label()
        Me.txtComentarios = New System.Windows.Forms.TextBox()
        Me.cmdAgregarGrupo = New System.Windows.Forms.Button()
        Me.cmdBorrarGrupo = New System.Windows.Forms.Button()
        Me.lblSistema = New System.Windows.Forms.Label()
        Me.cboSistema = New System.Windows.Forms.ComboBox()
        Me.lblGrupoPermisos = New System.Windows.Forms.Label()
        Me.cboGrupo = New System.Windows.Forms.ComboBox()
        Me.cmdGrabarPermisos = New System.Windows.Forms.Button()
        Me.dgPermisos = New System.Windows.Forms.DataGridView()
        Me.cmdSalir = New System.Windows.Forms.Button()
        CType(Me.dgUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgGrupos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPermisos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabABM.SuspendLayout()
        Me.tpUsuarios.SuspendLayout()
        Me.tpGrupos.SuspendLayout()
        Me.tpPermisos.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabABM
        '
        Me.tabABM.Location = New System.Drawing.Point(12, 12)
        Me.tabABM.Size = New System.Drawing.Size(660, 420)
        Me.tabABM.Name = "tabABM"
        Me.tabABM.TabIndex = 0
        '
        'tpUsuarios
        '
        Me.tpUsuarios.Text = "Usuarios"
        Me.tpUsuarios.UseVisualStyleBackColor = True
        Me.tpUsuarios.Name = "tpUsuarios"
        '
        'tpGrupos
        '
        Me.tpGrupos.Text = "Grupos"
        Me.tpGrupos.UseVisualStyleBackColor = True
        Me.tpGrupos.Name = "tpGrupos"
        '
        'tpPermisos
        '
        Me.tpPermisos.Text = "Permisos"
        Me.tpPermisos.UseVisualStyleBackColor = True
        Me.tpPermisos.Name = "tpPermisos"
        '
        'dgUsuarios
        '
        Me.dgUsuarios.Location = New System.Drawing.Point(6, 6)
        Me.dgUsuarios.Size = New System.Drawing.Size(380, 380)
        Me.dgUsuarios.AllowUserToAddRows = False
        Me.dgUsuarios.AllowUserToDeleteRows = False
        Me.dgUsuarios.ReadOnly = True
        Me.dgUsuarios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgUsuarios.MultiSelect = False
        Me.dgUsuarios.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgUsuarios.Name = "dgUsuarios"
        Me.dgUsuarios.TabIndex = 0
        '
        'lblUsuario
        '
        Me.lblUsuario.Location = New System.Drawing.Point(392, 9)
        Me.lblUsuario.Size = New System.Drawing.Size(80, 13)
        Me.lblUsuario.Text = "Usuario:"
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.TabIndex = 1
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(472, 6)
        Me.txtUsuario.Size = New System.Drawing.Size(172, 20)
        Me.txtUsuario.MaxLength = 20
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.TabIndex = 2
        '
        'lblNombre
        '
        Me.lblNombre.Location = New System.Drawing.Point(392, 35)
        Me.lblNombre.Size = New System.Drawing.Size(80, 13)
        Me.lblNombre.Text = "Nombre:"
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.TabIndex = 3
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(472, 32)
        Me.txtNombre.Size = New System.Drawing.Size(172, 20)
        Me.txtNombre.MaxLength = 50
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.TabIndex = 4
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(392, 61)
        Me.lblEmail.Size = New System.Drawing.Size(80, 13)
        Me.lblEmail.Text = "E-mail:"
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.TabIndex = 5
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(472, 58)
        Me.txtEmail.Size = New System.Drawing.Size(172, 20)
        Me.txtEmail.MaxLength = 255
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.TabIndex = 6
        '
        'lblContrasenia
        '
        Me.lblContrasenia.Location = New System.Drawing.Point(392, 87)
        Me.lblContrasenia.Size = New System.Drawing.Size(80, 13)
        Me.lblContrasenia.Text = "Contraseña:"
        Me.lblContrasenia.Name = "lblContrasenia"
        Me.lblContrasenia.TabIndex = 7
        '
        'txtContrasenia
        '
        Me.txtContrasenia.Location = New System.Drawing.Point(472, 84)
        Me.txtContrasenia.Size = New System.Drawing.Size(172, 20)
        Me.txtContrasenia.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContrasenia.Name = "txtContrasenia"
        Me.txtContrasenia.TabIndex = 8
        '
        'lblConfirmacion
        '
        Me.lblConfirmacion.Location = New System.Drawing.Point(392, 113)
        Me.lblConfirmacion.Size = New System.Drawing.Size(80, 13)
        Me.lblConfirmacion.Text = "Confirmación:"
        Me.lblConfirmacion.Name = "lblConfirmacion"
        Me.lblConfirmacion.TabIndex = 9
        '
        'txtConfirmacion
        '
        Me.txtConfirmacion.Location = New System.Drawing.Point(472, 110)
        Me.txtConfirmacion.Size = New System.Drawing.Size(172, 20)
        Me.txtConfirmacion.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmacion.Name = "txtConfirmacion"
        Me.txtConfirmacion.TabIndex = 10
        '
        'cmdAgregarUsuario
        '
        Me.cmdAgregarUsuario.Location = New System.Drawing.Point(392, 136)
        Me.cmdAgregarUsuario.Size = New System.Drawing.Size(60, 23)
        Me.cmdAgregarUsuario.Text = "Agregar"
        Me.cmdAgregarUsuario.UseVisualStyleBackColor = True
        Me.cmdAgregarUsuario.Name = "cmdAgregarUsuario"
        Me.cmdAgregarUsuario.TabIndex = 11
        '
        'cmdContrasenia
        '
        Me.cmdContrasenia.Location = New System.Drawing.Point(458, 136)
        Me.cmdContrasenia.Size = New System.Drawing.Size(70, 23)
        Me.cmdContrasenia.Text = "Contraseña"
        Me.cmdContrasenia.UseVisualStyleBackColor = True
        Me.cmdContrasenia.Name = "cmdContrasenia"
        Me.cmdContrasenia.TabIndex = 12
        '
        'cmdBorrarUsuario
        '
        Me.cmdBorrarUsuario.Location = New System.Drawing.Point(534, 136)
        Me.cmdBorrarUsuario.Size = New System.Drawing.Size(60, 23)
        Me.cmdBorrarUsuario.Text = "Borrar"
        Me.cmdBorrarUsuario.UseVisualStyleBackColor = True
        Me.cmdBorrarUsuario.Name = "cmdBorrarUsuario"
        Me.cmdBorrarUsuario.TabIndex = 13
        '
        'lblGrupos
        '
        Me.lblGrupos.Location = New System.Drawing.Point(392, 166)
        Me.lblGrupos.Size = New System.Drawing.Size(120, 13)
        Me.lblGrupos.Text = "Grupos del usuario:"
        Me.lblGrupos.Name = "lblGrupos"
        Me.lblGrupos.TabIndex = 14
        '
        'clbGrupos
        '
        Me.clbGrupos.Location = New System.Drawing.Point(392, 182)
        Me.clbGrupos.Size = New System.Drawing.Size(252, 180)
        Me.clbGrupos.CheckOnClick = True
        Me.clbGrupos.Name = "clbGrupos"
        Me.clbGrupos.TabIndex = 15
        '
        'cmdGrabarGrupos
        '
        Me.cmdGrabarGrupos.Location = New System.Drawing.Point(392, 366)
        Me.cmdGrabarGrupos.Size = New System.Drawing.Size(100, 23)
        Me.cmdGrabarGrupos.Text = "Grabar grupos"
        Me.cmdGrabarGrupos.UseVisualStyleBackColor = True
        Me.cmdGrabarGrupos.Name = "cmdGrabarGrupos"
        Me.cmdGrabarGrupos.TabIndex = 16
        '
        'dgGrupos
        '
        Me.dgGrupos.Location = New System.Drawing.Point(6, 6)
        Me.dgGrupos.Size = New System.Drawing.Size(380, 380)
        Me.dgGrupos.AllowUserToAddRows = False
        Me.dgGrupos.AllowUserToDeleteRows = False
        Me.dgGrupos.ReadOnly = True
        Me.dgGrupos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgGrupos.MultiSelect = False
        Me.dgGrupos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgGrupos.Name = "dgGrupos"
        Me.dgGrupos.TabIndex = 0
        '
        'lblGrupo
        '
        Me.lblGrupo.Location = New System.Drawing.Point(392, 9)
        Me.lblGrupo.Size = New System.Drawing.Size(80, 13)
        Me.lblGrupo.Text = "Grupo:"
        Me.lblGrupo.Name = "lblGrupo"
        Me.lblGrupo.TabIndex = 1
        '
        'txtGrupo
        '
        Me.txtGrupo.Location = New System.Drawing.Point(472, 6)
        Me.txtGrupo.Size = New System.Drawing.Size(172, 20)
        Me.txtGrupo.MaxLength = 50
        Me.txtGrupo.Name = "txtGrupo"
        Me.txtGrupo.TabIndex = 2
        '
        'lblComentarios
        '
        Me.lblComentarios.Location = New System.Drawing.Point(392, 35)
        Me.lblComentarios.Size = New System.Drawing.Size(80, 13)
        Me.lblComentarios.Text = "Comentarios:"
        Me.lblComentarios.Name = "lblComentarios"
        Me.lblComentarios.TabIndex = 3
        '
        'txtComentarios
        '
        Me.txtComentarios.Location = New System.Drawing.Point(472, 32)
        Me.txtComentarios.Size = New System.Drawing.Size(172, 20)
        Me.txtComentarios.MaxLength = 255
        Me.txtComentarios.Name = "txtComentarios"
        Me.txtComentarios.TabIndex = 4
        '
        'cmdAgregarGrupo
        '
        Me.cmdAgregarGrupo.Location = New System.Drawing.Point(392, 60)
        Me.cmdAgregarGrupo.Size = New System.Drawing.Size(60, 23)
        Me.cmdAgregarGrupo.Text = "Agregar"
        Me.cmdAgregarGrupo.UseVisualStyleBackColor = True
        Me.cmdAgregarGrupo.Name = "cmdAgregarGrupo"
        Me.cmdAgregarGrupo.TabIndex = 5
        '
        'cmdBorrarGrupo
        '
        Me.cmdBorrarGrupo.Location = New System.Drawing.Point(458, 60)
        Me.cmdBorrarGrupo.Size = New System.Drawing.Size(60, 23)
        Me.cmdBorrarGrupo.Text = "Borrar"
        Me.cmdBorrarGrupo.UseVisualStyleBackColor = True
        Me.cmdBorrarGrupo.Name = "cmdBorrarGrupo"
        Me.cmdBorrarGrupo.TabIndex = 6
        '
        'lblSistema
        '
        Me.lblSistema.Location = New System.Drawing.Point(6, 9)
        Me.lblSistema.Size = New System.Drawing.Size(50, 13)
        Me.lblSistema.Text = "Sistema:"
        Me.lblSistema.Name = "lblSistema"
        Me.lblSistema.TabIndex = 0
        '
        'cboSistema
        '
        Me.cboSistema.Location = New System.Drawing.Point(60, 6)
        Me.cboSistema.Size = New System.Drawing.Size(220, 21)
        Me.cboSistema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSistema.Name = "cboSistema"
        Me.cboSistema.TabIndex = 1
        '
        'lblGrupoPermisos
        '
        Me.lblGrupoPermisos.Location = New System.Drawing.Point(290, 9)
        Me.lblGrupoPermisos.Size = New System.Drawing.Size(40, 13)
        Me.lblGrupoPermisos.Text = "Grupo:"
        Me.lblGrupoPermisos.Name = "lblGrupoPermisos"
        Me.lblGrupoPermisos.TabIndex = 2
        '
        'cboGrupo
        '
        Me.cboGrupo.Location = New System.Drawing.Point(334, 6)
        Me.cboGrupo.Size = New System.Drawing.Size(200, 21)
        Me.cboGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrupo.Name = "cboGrupo"
        Me.cboGrupo.TabIndex = 3
        '
        'cmdGrabarPermisos
        '
        Me.cmdGrabarPermisos.Location = New System.Drawing.Point(544, 5)
        Me.cmdGrabarPermisos.Size = New System.Drawing.Size(100, 23)
        Me.cmdGrabarPermisos.Text = "Grabar permisos"
        Me.cmdGrabarPermisos.UseVisualStyleBackColor = True
        Me.cmdGrabarPermisos.Name = "cmdGrabarPermisos"
        Me.cmdGrabarPermisos.TabIndex = 4
        '
        'dgPermisos
        '
        Me.dgPermisos.Location = New System.Drawing.Point(6, 34)
        Me.dgPermisos.Size = New System.Drawing.Size(638, 352)
        Me.dgPermisos.AllowUserToAddRows = False
        Me.dgPermisos.AllowUserToDeleteRows = False
        Me.dgPermisos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgPermisos.Name = "dgPermisos"
        Me.dgPermisos.TabIndex = 5
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(597, 440)
        Me.cmdSalir.Size = New System.Drawing.Size(75, 23)
        Me.cmdSalir.Text = "Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.TabIndex = 1
        '
        'frmABMUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 475)
        Me.tabABM.TabPages.Add(Me.tpUsuarios)
        Me.tabABM.TabPages.Add(Me.tpGrupos)
        Me.tabABM.TabPages.Add(Me.tpPermisos)
        Me.tpUsuarios.Controls.Add(Me.dgUsuarios)
        Me.tpUsuarios.Controls.Add(Me.lblUsuario)
        Me.tpUsuarios.Controls.Add(Me.txtUsuario)
        Me.tpUsuarios.Controls.Add(Me.lblNombre)
        Me.tpUsuarios.Controls.Add(Me.txtNombre)
        Me.tpUsuarios.Controls.Add(Me.lblEmail)
        Me.tpUsuarios.Controls.Add(Me.txtEmail)
        Me.tpUsuarios.Controls.Add(Me.lblContrasenia)
        Me.tpUsuarios.Controls.Add(Me.txtContrasenia)
        Me.tpUsuarios.Controls.Add(Me.lblConfirmacion)
        Me.tpUsuarios.Controls.Add(Me.txtConfirmacion)
        Me.tpUsuarios.Controls.Add(Me.cmdAgregarUsuario)
        Me.tpUsuarios.Controls.Add(Me.cmdContrasenia)
        Me.tpUsuarios.Controls.Add(Me.cmdBorrarUsuario)
        Me.tpUsuarios.Controls.Add(Me.lblGrupos)
        Me.tpUsuarios.Controls.Add(Me.clbGrupos)
        Me.tpUsuarios.Controls.Add(Me.cmdGrabarGrupos)
        Me.tpGrupos.Controls.Add(Me.dgGrupos)
        Me.tpGrupos.Controls.Add(Me.lblGrupo)
        Me.tpGrupos.Controls.Add(Me.txtGrupo)
        Me.tpGrupos.Controls.Add(Me.lblComentarios)
        Me.tpGrupos.Controls.Add(Me.txtComentarios)
        Me.tpGrupos.Controls.Add(Me.cmdAgregarGrupo)
        Me.tpGrupos.Controls.Add(Me.cmdBorrarGrupo)
        Me.tpPermisos.Controls.Add(Me.lblSistema)
        Me.tpPermisos.Controls.Add(Me.cboSistema)
        Me.tpPermisos.Controls.Add(Me.lblGrupoPermisos)
        Me.tpPermisos.Controls.Add(Me.cboGrupo)
        Me.tpPermisos.Controls.Add(Me.cmdGrabarPermisos)
        Me.tpPermisos.Controls.Add(Me.dgPermisos)
        Me.Controls.Add(Me.tabABM)
        Me.Controls.Add(Me.cmdSalir)
        Me.CancelButton = Me.cmdSalir
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmABMUsuarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SEGURIDAD > Usuarios, grupos y permisos"
        CType(Me.dgUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgGrupos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPermisos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpPermisos.ResumeLayout(False)
        Me.tpGrupos.ResumeLayout(False)
        Me.tpUsuarios.ResumeLayout(False)
        Me.tabABM.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabABM As System.Windows.Forms.TabControl
    Friend WithEvents tpUsuarios As System.Windows.Forms.TabPage
    Friend WithEvents tpGrupos As System.Windows.Forms.TabPage
    Friend WithEvents tpPermisos As System.Windows.Forms.TabPage
    Friend WithEvents dgUsuarios As System.Windows.Forms.DataGridView
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblContrasenia As System.Windows.Forms.Label
    Friend WithEvents txtContrasenia As System.Windows.Forms.TextBox
    Friend WithEvents lblConfirmacion As System.Windows.Forms.Label
    Friend WithEvents txtConfirmacion As System.Windows.Forms.TextBox
    Friend WithEvents cmdAgregarUsuario As System.Windows.Forms.Button
    Friend WithEvents cmdContrasenia As System.Windows.Forms.Button
    Friend WithEvents cmdBorrarUsuario As System.Windows.Forms.Button
    Friend WithEvents lblGrupos As System.Windows.Forms.Label
    Friend WithEvents clbGrupos As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdGrabarGrupos As System.Windows.Forms.Button
    Friend WithEvents dgGrupos As System.Windows.Forms.DataGridView
    Friend WithEvents lblGrupo As System.Windows.Forms.Label
    Friend WithEvents txtGrupo As System.Windows.Forms.TextBox
    Friend WithEvents lblComentarios As System.Windows.Forms.Label
    Friend WithEvents txtComentarios As System.Windows.Forms.TextBox
    Friend WithEvents cmdAgregarGrupo As System.Windows.Forms.Button
    Friend WithEvents cmdBorrarGrupo As System.Windows.Forms.Button
    Friend WithEvents lblSistema As System.Windows.Forms.Label
    Friend WithEvents cboSistema As System.Windows.Forms.ComboBox
    Friend WithEvents lblGrupoPermisos As System.Windows.Forms.Label
    Friend WithEvents cboGrupo As System.Windows.Forms.ComboBox
    Friend WithEvents cmdGrabarPermisos As System.Windows.Forms.Button
    Friend WithEvents dgPermisos As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
End Class
