Imports GalteMex
Imports TellaNo

''' <summary>
''' Login, users and permissions on a database made by the program's creation code.
''' </summary>
Public Class SeguridadTests

    <Fact>
    Public Sub BaseNuevaIngresaComoSupervisorSinPreguntar()
        ' Each test starts from a newly created database, so users and groups from other tests do
        ' not leak in.
        CrearBaseDatos()
        Dim ok As Boolean
        ' With no steps given, Responder would close any form that appeared; the empty lists below
        ' prove that no form and no message was shown.
        Responder(Sub() ok = oSeguridad.Login())
        Assert.True(ok)
        Assert.Equal("SUPERVISOR", USUARIO)
        Assert.Empty(Formularios)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub UsuarioAgregadoIngresaSoloConSuContrasenia()
        CrearBaseDatos()
        ' The ABM form receives the single step; the only message recorded is the one
        ' cmdAgregarUsuario shows after saving.
        Responder(Sub() oSeguridad.AbmUsuarios("CONTADORES PUBLICOS"),
                  Sub(f)
                      Escribir(f, "txtUsuario", "JUAN")
                      Escribir(f, "txtNombre", "JUAN PEREZ")
                      Escribir(f, "txtContrasenia", "clave1")
                      Escribir(f, "txtConfirmacion", "clave1")
                      Pulsar(f, "cmdAgregarUsuario")
                      Pulsar(f, "cmdSalir")
                  End Sub)
        Assert.Equal({"El registro ha sido grabado."}, Mensajes)

        ' USUARIO is cleared so that the later assertion sees the value this Login sets.
        USUARIO = ""
        Dim ok As Boolean
        ' The wrong password makes Login show its message and open frmLogin again, which takes the
        ' second step; this yields two frmLogin entries and one message.
        Responder(Sub() ok = oSeguridad.Login(),
                  Sub(f)
                      Escribir(f, "txtUsuario", "JUAN")
                      Escribir(f, "txtPassword", "clave2")
                      Pulsar(f, "cmdAceptar")
                  End Sub,
                  Sub(f)
                      Escribir(f, "txtUsuario", "JUAN")
                      Escribir(f, "txtPassword", "clave1")
                      Pulsar(f, "cmdAceptar")
                  End Sub)
        Assert.True(ok)
        Assert.Equal("JUAN", USUARIO)
        Assert.Equal({"frmLogin", "frmLogin"}, Formularios)
        Assert.Equal({"Nombre de usuario y/o contraseña no válidos."}, Mensajes)
    End Sub

    <Fact>
    Public Sub PermisoQuitadoAlGrupoNiegaElIngreso()
        CrearBaseDatos()
        Dim permiso As Boolean = True
        ' The lambda captures permiso by reference, so setting it to False later changes what the
        ' second run writes.
        Dim marcarIngreso = Sub(f As Form)
                                Dim cboGrupo = Buscar(Of ComboBox)(f, "cboGrupo")
                                ' Choosing the group fires CargarPermisos, which binds a new
                                ' DataTable, so the grid's table is fetched only after this.
                                cboGrupo.SelectedItem = "OPERADORES"
                                Dim dt As DataTable = Buscar(Of DataGridView)(f, "dgPermisos").DataSource
                                ' The flag is written to the table directly, which bypasses
                                ' dgPermisos_CellBeginEdit.
                                dt.Select("MENU = 'ARCHIVOS' AND MODULO = 'AREAS'")(0)("INGRESO") = permiso
                                Pulsar(f, "cmdGrabarPermisos")
                                Pulsar(f, "cmdSalir")
                            End Sub
        Responder(Sub() oSeguridad.AbmUsuarios("SUELDOS Y JORNALES"),
                  Sub(f)
                      ' The group is added first so that it appears in clbGrupos when the user is
                      ' created.
                      Escribir(f, "txtGrupo", "OPERADORES")
                      Pulsar(f, "cmdAgregarGrupo")
                      Escribir(f, "txtUsuario", "ANA")
                      Dim clbGrupos = Buscar(Of CheckedListBox)(f, "clbGrupos")
                      clbGrupos.SetItemChecked(clbGrupos.Items.IndexOf("OPERADORES"), True)
                      Pulsar(f, "cmdAgregarUsuario")
                      marcarIngreso(f)
                  End Sub)
        Dim ingreso As Boolean
        Responder(Sub() ingreso = oSeguridad.INGRESO("ANA", "SUELDOS Y JORNALES", "ARCHIVOS", "AREAS"))
        Assert.True(ingreso)

        permiso = False
        ' The first save inserted the row; this run finds P_GRUPO set and updates the row with
        ' INGRESO False.
        Responder(Sub() oSeguridad.AbmUsuarios("SUELDOS Y JORNALES"), marcarIngreso)
        Responder(Sub() ingreso = oSeguridad.INGRESO("ANA", "SUELDOS Y JORNALES", "ARCHIVOS", "AREAS"))
        Assert.False(ingreso)
        ' Mensajes holds only this last run's output, because Responder clears it on each call.
        Assert.Equal({"No tiene permisos para realizar esta operación."}, Mensajes)
        ' Only the OPERADORES row changed; the SUPERVISORES grant for the same module remains.
        Assert.True(oSEGURIDAD_PERMISOS.SELECT_INGRESO("SUPERVISORES", "SUELDOS Y JORNALES", "ARCHIVOS", "AREAS"))

        ' A user still in a group is deleted together with its memberships.
        Responder(Sub() oSeguridad.AbmUsuarios("SUELDOS Y JORNALES"),
                  Sub(f)
                      ' The name is typed, not selected in the grid; UsuarioElegido finds it in
                      ' the database, and Responder answers Yes to the confirmation.
                      Escribir(f, "txtUsuario", "ANA")
                      Pulsar(f, "cmdBorrarUsuario")
                      Pulsar(f, "cmdSalir")
                  End Sub)
        Assert.False(oSEGURIDAD_USUARIOS.EXISTE("ANA"))
        Assert.False(oSEGURIDAD_USUARIOS_GRUPOS.EXISTE("ANA", "OPERADORES"))
    End Sub

End Class
