Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Encripta_Lib

''' <summary>
''' Users, groups and the permissions of each group (SEGURIDAD_USUARIOS, SEGURIDAD_GRUPOS,
''' SEGURIDAD_USUARIOS_GRUPOS and SEGURIDAD_PERMISOS). The permissions tab lists the modules of
''' SEGURIDAD_MODULOS for one system, starting with SISTEMA_INVOCANTE. Passwords are stored
''' DES-encrypted with KeyDES. Rows marked PROTEGIDO (SUPERVISOR, SUPERVISORES) cannot be deleted,
''' and the permissions of a protected group are not edited.
''' </summary>
Public Class frmABMUsuarios

    ''' <summary>
    ''' The system preselected in cboSistema on load; a value not among the SEGURIDAD_MODULOS
    ''' systems leaves no selection, and the first system is chosen instead.
    ''' </summary>
    Public SISTEMA_INVOCANTE As String = ""

    ''' <summary>
    ''' The user and group selection handlers read these tables by the grid's row index, so each
    ''' grid row must stay at its table row's position.
    ''' </summary>
    Private dtUsuarios As New DataTable
    Private dtGrupos As New DataTable
    ''' <summary>
    ''' dtPermisos is the editable grid table and dtModulos the query result it is built from;
    ''' CargarPermisos rebuilds both row for row in the same order, and the edit and save handlers
    ''' match them by index.
    ''' </summary>
    Private dtPermisos As New DataTable
    Private dtModulos As New DataTable

    ''' <summary>
    ''' The order gives the grid's flag columns; each name must also be a SEGURIDAD_MODULOS column
    ''' (the flags a module offers) and, prefixed with P_, an alias in the permissions query.
    ''' </summary>
    Private Shared ReadOnly ACCIONES() As String = {"INGRESO", "AGREGAR", "MODIFICAR", "BORRAR", "IMPRIMIR"}

    Private Sub frmABMUsuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Systems are listed with no selection, so the cboGrupo choice made inside CargarGrupos
        ' finds no system and leaves the permissions grid empty; the real load runs when
        ' cboSistema is set below.
        Using da As New SqlDataAdapter("SELECT DISTINCT SISTEMA FROM SEGURIDAD_MODULOS ORDER BY SISTEMA", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            For Each row As DataRow In dt.Rows
                cboSistema.Items.Add(row("SISTEMA").ToString)
            Next
        End Using
        CargarUsuarios()
        CargarGrupos()
        cboSistema.SelectedItem = SISTEMA_INVOCANTE
        If cboSistema.SelectedIndex < 0 AndAlso cboSistema.Items.Count > 0 Then cboSistema.SelectedIndex = 0
    End Sub

    Private Sub CargarUsuarios()
        dtUsuarios = New DataTable
        Using da As New SqlDataAdapter("SELECT USUARIO, NOMBRE, EMAIL FROM SEGURIDAD_USUARIOS ORDER BY USUARIO", CADENA_CONEXION_SQLSERVER)
            da.Fill(dtUsuarios)
        End Using
        ' Rebinding moves the current row to the first user, which fires
        ' dgUsuarios_SelectionChanged and overwrites the text boxes; callers that still need a
        ' name keep it first.
        dgUsuarios.DataSource = dtUsuarios
    End Sub

    Private Sub CargarGrupos()
        dtGrupos = New DataTable
        Using da As New SqlDataAdapter("SELECT GRUPO, COMENTARIOS FROM SEGURIDAD_GRUPOS ORDER BY GRUPO", CADENA_CONEXION_SQLSERVER)
            da.Fill(dtGrupos)
        End Using
        dgGrupos.DataSource = dtGrupos
        ' Clearing cboGrupo drops its selection, so the chosen group is kept and restored after
        ' refilling, falling back to the first group; each selection change reloads the
        ' permissions grid.
        Dim grupo_elegido As Object = cboGrupo.SelectedItem
        clbGrupos.Items.Clear()
        cboGrupo.Items.Clear()
        For Each row As DataRow In dtGrupos.Rows
            clbGrupos.Items.Add(row("GRUPO").ToString)
            cboGrupo.Items.Add(row("GRUPO").ToString)
        Next
        cboGrupo.SelectedItem = grupo_elegido
        If cboGrupo.SelectedIndex < 0 AndAlso cboGrupo.Items.Count > 0 Then cboGrupo.SelectedIndex = 0
        ' The rebuilt checklist starts unchecked, so the current user's memberships are marked
        ' again.
        MarcarGruposUsuario()
    End Sub

    ''' <summary>
    ''' Checks the groups the user in txtUsuario belongs to.
    ''' </summary>
    Private Sub MarcarGruposUsuario()
        For i As Integer = 0 To clbGrupos.Items.Count - 1
            ' Runs one EXISTE query per group; with txtUsuario empty the short-circuit skips the
            ' query and unchecks everything.
            clbGrupos.SetItemChecked(i, txtUsuario.Text <> "" AndAlso oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(txtUsuario.Text, clbGrupos.Items(i).ToString))
        Next
    End Sub

    Private Sub dgUsuarios_SelectionChanged(sender As Object, e As EventArgs) Handles dgUsuarios.SelectionChanged
        ' The index check skips a grid row with no table row behind it, such as the new-row line
        ' of a grid that allows adding.
        If dgUsuarios.CurrentRow Is Nothing OrElse dgUsuarios.CurrentRow.Index >= dtUsuarios.Rows.Count Then Exit Sub
        Dim row As DataRow = dtUsuarios.Rows(dgUsuarios.CurrentRow.Index)
        ' Setting the name fires txtUsuario_TextChanged, which checks this user's groups.
        txtUsuario.Text = row("USUARIO").ToString
        txtNombre.Text = row("NOMBRE").ToString
        txtEmail.Text = row("EMAIL").ToString
        ' The password boxes are emptied so that a password is saved only when typed again for
        ' this user.
        txtContrasenia.Text = ""
        txtConfirmacion.Text = ""
    End Sub

    Private Sub txtUsuario_TextChanged(sender As Object, e As EventArgs) Handles txtUsuario.TextChanged
        ' A name that is not yet a user starts with no group checked.
        MarcarGruposUsuario()
    End Sub

    Private Function ContraseniaConfirmada() As Boolean
        ' Two empty boxes are equal and pass.
        If txtContrasenia.Text <> txtConfirmacion.Text Then
            MessageBox.Show("La contraseña y su confirmación no coinciden.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    Private Sub cmdAgregarUsuario_Click(sender As Object, e As EventArgs) Handles cmdAgregarUsuario.Click
        ' The checks run in order (name given, name unused, passwords equal); the first failure
        ' shows its message and nothing is written.
        If txtUsuario.Text.Trim = "" Then
            MessageBox.Show("Indique el nombre del usuario.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If oSEGURIDAD_USUARIOS.EXISTE(txtUsuario.Text) Then
            MessageBox.Show("El usuario ya existe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not ContraseniaConfirmada() Then Exit Sub

        ' The user and its checked groups go in one transaction; if an insert throws, Commit is
        ' not reached and disposing the connection rolls the transaction back, so no user is left
        ' without its groups.
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim trs As SqlTransaction = cnn.BeginTransaction
            ' The new user is never marked protected; the password is stored encrypted with
            ' KeyDES.
            oSEGURIDAD_USUARIOS.INSERT(trs, txtUsuario.Text, EncriptaDES(txtContrasenia.Text, KeyDES, KeyDES), txtNombre.Text, txtEmail.Text, False)
            For Each grupo As Object In clbGrupos.CheckedItems
                oSEGURIDAD_USUARIOS_GRUPOS.INSERT(trs, txtUsuario.Text, grupo.ToString)
            Next
            trs.Commit()
        End Using
        ' The name is kept because CargarUsuarios rebinds the grid, which rewrites txtUsuario with
        ' the first user.
        Dim usuario As String = txtUsuario.Text
        CargarUsuarios()
        SeleccionarUsuario(usuario)
        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Setting CurrentCell fires dgUsuarios_SelectionChanged, which refills the text boxes from
    ''' that row.
    ''' </summary>
    Private Sub SeleccionarUsuario(usuario As String)
        For Each fila As DataGridViewRow In dgUsuarios.Rows
            If fila.Cells("USUARIO").Value.ToString = usuario Then dgUsuarios.CurrentCell = fila.Cells("USUARIO")
        Next
    End Sub

    Private Function UsuarioElegido() As Boolean
        ' The typed name is checked against the database, not the grid selection, so a name typed
        ' by hand counts as chosen.
        If txtUsuario.Text = "" OrElse Not oSEGURIDAD_USUARIOS.EXISTE(txtUsuario.Text) Then
            MessageBox.Show("Seleccione un usuario.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    Private Sub cmdContrasenia_Click(sender As Object, e As EventArgs) Handles cmdContrasenia.Click
        ' A missing user shows only its own message; the password check is skipped.
        If Not UsuarioElegido() OrElse Not ContraseniaConfirmada() Then Exit Sub
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim trs As SqlTransaction = cnn.BeginTransaction
            oSEGURIDAD_USUARIOS.UPDATE_PASSWORD(trs, txtUsuario.Text, EncriptaDES(txtContrasenia.Text, KeyDES, KeyDES))
            trs.Commit()
        End Using
        txtContrasenia.Text = ""
        txtConfirmacion.Text = ""
        MessageBox.Show("La contraseña ha sido cambiada.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdBorrarUsuario_Click(sender As Object, e As EventArgs) Handles cmdBorrarUsuario.Click
        If Not UsuarioElegido() Then Exit Sub
        ' A protected user is refused before the confirmation is asked.
        If oSEGURIDAD_USUARIOS.PROTEGIDO(txtUsuario.Text) Then
            MessageBox.Show("El usuario está protegido y no puede borrarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Button2 makes No the default answer.
        If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim trs As SqlTransaction = cnn.BeginTransaction
            oSEGURIDAD_USUARIOS.DELETE(trs, txtUsuario.Text)
            trs.Commit()
        End Using
        ' Emptying the name unchecks every group through txtUsuario_TextChanged before the grid
        ' reloads.
        txtUsuario.Text = ""
        CargarUsuarios()
    End Sub

    ''' <summary>
    ''' Makes the memberships of the user match the checked groups. A protected user stays in the
    ''' protected groups.
    ''' </summary>
    Private Sub cmdGrabarGrupos_Click(sender As Object, e As EventArgs) Handles cmdGrabarGrupos.Click
        If Not UsuarioElegido() Then Exit Sub
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim trs As SqlTransaction = cnn.BeginTransaction
            For i As Integer = 0 To clbGrupos.Items.Count - 1
                Dim grupo As String = clbGrupos.Items(i).ToString
                ' EXISTE reads outside the transaction, so it sees memberships as stored before
                ' this save. Example: checked and not stored gives INSERT; unchecked and stored
                ' gives DELETE; checked and stored writes nothing.
                Dim existe As Boolean = oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(txtUsuario.Text, grupo)
                If clbGrupos.GetItemChecked(i) AndAlso Not existe Then
                    oSEGURIDAD_USUARIOS_GRUPOS.INSERT(trs, txtUsuario.Text, grupo)
                ElseIf Not clbGrupos.GetItemChecked(i) AndAlso existe AndAlso Not (oSEGURIDAD_USUARIOS.PROTEGIDO(txtUsuario.Text) AndAlso oSEGURIDAD_GRUPOS.SELECT_PROTEGIDO(grupo)) Then
                    oSEGURIDAD_USUARIOS_GRUPOS.DELETE(trs, txtUsuario.Text, grupo)
                End If
            Next
            trs.Commit()
        End Using
        ' Rereading from the database shows a membership kept by the protection rule checked
        ' again.
        MarcarGruposUsuario()
        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub dgGrupos_SelectionChanged(sender As Object, e As EventArgs) Handles dgGrupos.SelectionChanged
        If dgGrupos.CurrentRow Is Nothing OrElse dgGrupos.CurrentRow.Index >= dtGrupos.Rows.Count Then Exit Sub
        txtGrupo.Text = dtGrupos.Rows(dgGrupos.CurrentRow.Index)("GRUPO").ToString
        txtComentarios.Text = dtGrupos.Rows(dgGrupos.CurrentRow.Index)("COMENTARIOS").ToString
    End Sub

    Private Sub cmdAgregarGrupo_Click(sender As Object, e As EventArgs) Handles cmdAgregarGrupo.Click
        If txtGrupo.Text.Trim = "" Then
            MessageBox.Show("Indique el nombre del grupo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If oSEGURIDAD_GRUPOS.EXISTE(txtGrupo.Text) Then
            MessageBox.Show("El grupo ya existe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim trs As SqlTransaction = cnn.BeginTransaction
            ' New groups are not protected, so their permissions stay editable.
            oSEGURIDAD_GRUPOS.INSERT(trs, txtGrupo.Text, False, txtComentarios.Text)
            trs.Commit()
        End Using
        ' CargarGrupos adds the new group to both lists and keeps the group chosen in cboGrupo.
        CargarGrupos()
        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Removes the group with its permissions and memberships, which refer to it.
    ''' </summary>
    Private Sub cmdBorrarGrupo_Click(sender As Object, e As EventArgs) Handles cmdBorrarGrupo.Click
        ' The group must exist in the database, whatever the grid shows.
        If txtGrupo.Text = "" OrElse Not oSEGURIDAD_GRUPOS.EXISTE(txtGrupo.Text) Then
            MessageBox.Show("Seleccione un grupo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If oSEGURIDAD_GRUPOS.SELECT_PROTEGIDO(txtGrupo.Text) Then
            MessageBox.Show("El grupo está protegido y no puede borrarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ' The dependent rows are read into memory before the transaction opens, and each is then
        ' deleted by its key; permissions and memberships go before the group row.
        Dim dtPermisosGrupo As New DataTable
        Dim dtUsuariosGrupo As New DataTable
        Using da As New SqlDataAdapter("SELECT SISTEMA, MENU, MODULO FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO", CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@GRUPO", txtGrupo.Text)
            da.Fill(dtPermisosGrupo)
        End Using
        Using da As New SqlDataAdapter("SELECT USUARIO FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = @GRUPO", CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@GRUPO", txtGrupo.Text)
            da.Fill(dtUsuariosGrupo)
        End Using
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim trs As SqlTransaction = cnn.BeginTransaction
            For Each row As DataRow In dtPermisosGrupo.Rows
                oSEGURIDAD_PERMISOS.DELETE(trs, txtGrupo.Text, row("SISTEMA").ToString, row("MENU").ToString, row("MODULO").ToString)
            Next
            For Each row As DataRow In dtUsuariosGrupo.Rows
                oSEGURIDAD_USUARIOS_GRUPOS.DELETE(trs, row("USUARIO").ToString, txtGrupo.Text)
            Next
            oSEGURIDAD_GRUPOS.DELETE(trs, txtGrupo.Text)
            trs.Commit()
        End Using
        ' If the removed group was the cboGrupo choice, the reload falls back to the first group.
        txtGrupo.Text = ""
        CargarGrupos()
    End Sub

    ''' <summary>
    ''' Both combos share this handler, so a change of either system or group rebuilds the grid.
    ''' </summary>
    Private Sub cboSistema_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSistema.SelectedIndexChanged, cboGrupo.SelectedIndexChanged
        CargarPermisos()
    End Sub

    ''' <summary>
    ''' One row per module of the system, with the group's five flags (False where the group has
    ''' no row). A flag the module does not offer cannot be edited.
    ''' </summary>
    Private Sub CargarPermisos()
        dtPermisos = New DataTable
        ' Without both a system and a group the grid gets an empty table with no columns; this
        ' happens during load and while cboGrupo is refilled.
        If cboSistema.SelectedItem Is Nothing OrElse cboGrupo.SelectedItem Is Nothing Then
            dgPermisos.DataSource = dtPermisos
            Exit Sub
        End If
        dtModulos = New DataTable
        ' The LEFT JOIN keeps every module of the system; P_ columns are DBNull when the group has
        ' no permission row, while the unprefixed flag columns come from SEGURIDAD_MODULOS and
        ' tell which actions the module offers.
        Using da As New SqlDataAdapter("SELECT SEGURIDAD_MODULOS.*, SEGURIDAD_PERMISOS.GRUPO AS P_GRUPO, SEGURIDAD_PERMISOS.INGRESO AS P_INGRESO, SEGURIDAD_PERMISOS.AGREGAR AS P_AGREGAR, SEGURIDAD_PERMISOS.MODIFICAR AS P_MODIFICAR, SEGURIDAD_PERMISOS.BORRAR AS P_BORRAR, SEGURIDAD_PERMISOS.IMPRIMIR AS P_IMPRIMIR " &
                                       "FROM SEGURIDAD_MODULOS LEFT JOIN SEGURIDAD_PERMISOS ON SEGURIDAD_PERMISOS.GRUPO = @GRUPO AND SEGURIDAD_PERMISOS.SISTEMA = SEGURIDAD_MODULOS.SISTEMA AND SEGURIDAD_PERMISOS.MENU = SEGURIDAD_MODULOS.MENU AND SEGURIDAD_PERMISOS.MODULO = SEGURIDAD_MODULOS.MODULO " &
                                       "WHERE SEGURIDAD_MODULOS.SISTEMA = @SISTEMA ORDER BY SEGURIDAD_MODULOS.MENU, SEGURIDAD_MODULOS.MODULO", CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@GRUPO", cboGrupo.SelectedItem.ToString)
            da.SelectCommand.Parameters.AddWithValue("@SISTEMA", cboSistema.SelectedItem.ToString)
            da.Fill(dtModulos)
        End Using
        dtPermisos.Columns.Add("MENU", GetType(String))
        dtPermisos.Columns.Add("MODULO", GetType(String))
        For Each accion As String In ACCIONES
            dtPermisos.Columns.Add(accion, GetType(Boolean))
        Next
        For Each modulo As DataRow In dtModulos.Rows
            Dim row As DataRow = dtPermisos.NewRow
            row("MENU") = modulo("MENU")
            row("MODULO") = modulo("MODULO")
            For Each accion As String In ACCIONES
                ' Example: P_INGRESO = 1 gives True; with no permission row P_BORRAR is DBNull and
                ' gives False.
                row(accion) = Not IsDBNull(modulo("P_" & accion)) AndAlso CBool(modulo("P_" & accion))
            Next
            dtPermisos.Rows.Add(row)
        Next
        ' The keys are read-only, so edits in the grid only touch the flags.
        dtPermisos.Columns("MENU").ReadOnly = True
        dtPermisos.Columns("MODULO").ReadOnly = True
        dgPermisos.DataSource = dtPermisos
        ' For a protected group the whole grid is read-only and saving is disabled; choosing an
        ' unprotected group enables both again.
        Dim protegido As Boolean = oSEGURIDAD_GRUPOS.SELECT_PROTEGIDO(cboGrupo.SelectedItem.ToString)
        dgPermisos.ReadOnly = protegido
        cmdGrabarPermisos.Enabled = Not protegido
    End Sub

    Private Sub dgPermisos_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgPermisos.CellBeginEdit
        Dim accion As String = dgPermisos.Columns(e.ColumnIndex).Name
        ' MENU and MODULO are not actions and are left to their read-only setting.
        If Array.IndexOf(ACCIONES, accion) < 0 Then Exit Sub
        ' The grid row is mapped through its bound DataRowView to its table position, which is
        ' also the dtModulos position, so the match holds even if the grid is sorted.
        Dim i As Integer = dtPermisos.Rows.IndexOf(CType(dgPermisos.Rows(e.RowIndex).DataBoundItem, DataRowView).Row)
        ' Editing is cancelled when the module does not offer this action. Example: a module with
        ' IMPRIMIR = 0 keeps its IMPRIMIR box at the loaded value.
        e.Cancel = Not CBool(dtModulos.Rows(i)(accion))
    End Sub

    ''' <summary>
    ''' Writes the grid for the chosen group: an existing row is updated, a new row is added only
    ''' when some flag is on.
    ''' </summary>
    Private Sub cmdGrabarPermisos_Click(sender As Object, e As EventArgs) Handles cmdGrabarPermisos.Click
        If cboGrupo.SelectedItem Is Nothing Then Exit Sub
        ' EndEdit pushes a checkbox still being edited into dtPermisos, so the last click is
        ' saved.
        dgPermisos.EndEdit()
        Dim grupo As String = cboGrupo.SelectedItem.ToString
        ' The system is read here, before any write; CargarPermisos only fills the grid when a
        ' system is chosen.
        Dim sistema As String = cboSistema.SelectedItem.ToString
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim trs As SqlTransaction = cnn.BeginTransaction
            For i As Integer = 0 To dtPermisos.Rows.Count - 1
                Dim row As DataRow = dtPermisos.Rows(i)
                Dim menu As String = row("MENU").ToString
                Dim modulo As String = row("MODULO").ToString
                ' A non-null P_GRUPO means a permission row exists; it is updated even when every
                ' flag is now False. Example: a module with no row and only INGRESO ticked gets an
                ' INSERT, and one with nothing ticked writes nothing.
                If Not IsDBNull(dtModulos.Rows(i)("P_GRUPO")) Then
                    oSEGURIDAD_PERMISOS.UPDATE(trs, grupo, sistema, menu, modulo, row("INGRESO"), row("AGREGAR"), row("MODIFICAR"), row("BORRAR"), row("IMPRIMIR"))
                ElseIf row("INGRESO") OrElse row("AGREGAR") OrElse row("MODIFICAR") OrElse row("BORRAR") OrElse row("IMPRIMIR") Then
                    oSEGURIDAD_PERMISOS.INSERT(trs, grupo, sistema, menu, modulo, row("INGRESO"), row("AGREGAR"), row("MODIFICAR"), row("BORRAR"), row("IMPRIMIR"))
                End If
            Next
            trs.Commit()
        End Using
        ' Reloading refreshes P_GRUPO, so a row inserted now is updated, not inserted again, on
        ' the next save.
        CargarPermisos()
        MessageBox.Show("Los permisos han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
