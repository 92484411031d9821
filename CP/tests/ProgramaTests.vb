Imports System.IO
Imports GalteMex

''' <summary>
''' Sub Main's steps after CONTROL_LICENCIA on a fresh machine state, and the main form's office jobs.
''' </summary>
Public Class ProgramaTests

    ''' <summary>
    ''' Tests write this address into oConfiguracionLocal.wsVERSION, so the version check asks the
    ''' service on the local machine instead of the address a new configuration carries.
    ''' </summary>
    Const WS_VERSION As String = "http://127.0.0.1:8480/wsVERSION/VERSIONES.asmx"
    ''' <summary>
    ''' Written into oConfiguracionLocal.wsLLAVES by the licence tests, so the renewal requests go
    ''' to the local licence service.
    ''' </summary>
    Const WS_LLAVES As String = "http://127.0.0.1:8480/wsLLAVES/TABLA_LLAVES.asmx"

    ''' <summary>
    ''' The steps must run in this order. The database is created through the forms, then the
    ''' connection is set, then the login and update run, then the main form is used. The two update
    ''' steps run last because each works inside a transaction it rolls back.
    ''' </summary>
    <Fact>
    Public Sub MaquinaNuevaCreaLaBaseIngresaYListaLasEmpresas()
        ' The returned folder is where the creation form is told to put the new database.
        Dim carpeta As String = NuevaCarpetaDatos()
        ' Set before the login block below, whose update-available call is what fills
        ' VERSION_CP_MAS_RECIENTE.
        oConfiguracionLocal.wsVERSION = WS_VERSION
        ' An empty database name confirms the fresh configuration that sends the program down the
        ' "create a database" path.
        Assert.Equal("", oConfiguracionLocal.NOMBRE_BASE_DATOS)
        ' No database configured: frmBase_datos, "Crear la base de datos".
        Dim nombre As String = "CP_PRUEBA_" & Guid.NewGuid().ToString("N").Substring(0, 12).ToUpper()
        ' Starts True, so only the form's own flag, read after ShowDialog returns, can make the
        ' later assertion pass.
        Dim cancelado As Boolean = True
        ' The first step answers frmBase_datos itself; the second answers the creation form its
        ' button opens, in that order.
        Responder(Sub()
                      Using f As New frmBase_datos
                          f.ShowDialog()
                          cancelado = f.cancelado
                      End Using
                  End Sub,
                  Sub(f) Pulsar(f, "cmdCrearBaseDatos"),
                  Sub(f) LlenarBaseDatosCrear(f, carpeta, nombre))
        ' The form saved the new name to the local configuration, not only to its own fields.
        Assert.False(cancelado)
        Assert.Equal(nombre, oConfiguracionLocal.NOMBRE_BASE_DATOS)

        ' Passes the saved configuration on before the existence check, which reads the
        ' unqualified SERVIDOR_SQLSERVER and the other connection values.
        ParametrosConexionBaseDatos(oConfiguracionLocal.SERVIDOR_SQLSERVER, oConfiguracionLocal.INSTANCIA_SQLSERVER,
                                    oConfiguracionLocal.NOMBRE_BASE_DATOS, oConfiguracionLocal.LOGIN_NAME_SQLSERVER, oConfiguracionLocal.PASSWORD_SQLSERVER)
        Assert.True(oSQLServerManagement.EXISTE_DATABASE(SERVIDOR_SQLSERVER, INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER))
        ' Same order as Sub Main: login first, then ACTUALIZA_BASE_DATOS, then the update notice.
        ' The notice method is reached by reflection on CP.Module1 and invoked as a shared method
        ' with the single argument False.
        Responder(Sub()
                      Assert.True(TellaNo.oSeguridad.Login())
                      VERSION.ACTUALIZA_BASE_DATOS()
                      GetType(frmIniciar).Assembly.GetType("CP.Module1").GetMethod("MostrarDialogoActualizacionDisponible").Invoke(Nothing, {False})
                  End Sub)
        ' SUPERVISOR is the user the login leaves on a new database. The empty message list shows
        ' that none of the three calls raised a dialog message.
        Assert.Equal("SUPERVISOR", USUARIO)
        Assert.Empty(Mensajes)
        Assert.Equal("1.0.1045.0", VERSION_CP_MAS_RECIENTE)

        ' frmIniciar: Archivos > Tabla de CUITs adds a company, and the main grid lists it.
        Dim empresas As New List(Of String)
        ' The action runs on frmIniciar. The first step answers the CUIT table the menu opens; the
        ' second fills the new-company form opened by its New button.
        EnFormularioPrincipal(Sub(f)
                                  PulsarMenu(f, "TablaCUITSToolStripMenuItem")
                                  ' The grid is read after the menu's dialog has closed, so it
                                  ' already shows the company added inside it.
                                  For Each r As DataGridViewRow In Buscar(Of DataGridView)(f, "dg").Rows
                                      empresas.Add(CStr(r.Cells("Column2").Value))
                                  Next
                              End Sub,
                              Sub(f)
                                  PulsarMenu(f, "NuevoToolStripButton1")
                                  ' The form is set enabled again after a button that opens a
                                  ' dialog, before the next click on it.
                                  f.Enabled = True
                                  Pulsar(f, "cmdSalir")
                              End Sub,
                              Sub(f) LlenarCuit(f, "ESTUDIO NORTE", "20123456786", "01/03/2020"))
        ' A new database has no companies, so the single entry is the one just added.
        Assert.Equal({"20123456786"}, empresas)

        ' Version 15 of the update gives an invoice whose only item is all zero the header total,
        ' and leaves alone an invoice whose other item already carries the amount (rolled back).
        Dim items As DataTable = PasoDeVersion({"INSERT INTO LI_VENTAS_FACTURAS (REGISTRO_CUIT, REGISTRO, ANIO, MES, TIPO_COMPROBANTE, IMPORTE_GRAVADO, IMPORTE_TOTAL) VALUES (1, 1, 2018, 11, 1, 0, 1210)",
                                                 "INSERT INTO LI_VENTAS_FACTURAS (REGISTRO_CUIT, REGISTRO, ANIO, MES, TIPO_COMPROBANTE, IMPORTE_GRAVADO, IMPORTE_TOTAL) VALUES (1, 2, 2018, 11, 1, 1000, 1210)",
                                                 "INSERT INTO LI_VENTAS_FACTURAS_ITEMS (REGISTRO_CUIT, REGISTRO, RENGLON, IMPORTE_GRAVADO, IMPORTE_EXENTO, IMPORTE_NO_GRAVADO, IMPORTE_TOTAL) VALUES (1, 1, 1, 0, 0, 0, 0)",
                                                 "INSERT INTO LI_VENTAS_FACTURAS_ITEMS (REGISTRO_CUIT, REGISTRO, RENGLON, IMPORTE_GRAVADO, IMPORTE_EXENTO, IMPORTE_NO_GRAVADO, IMPORTE_TOTAL) VALUES (1, 2, 1, 1000, 0, 0, 1210)",
                                                 "INSERT INTO LI_VENTAS_FACTURAS_ITEMS (REGISTRO_CUIT, REGISTRO, RENGLON, IMPORTE_GRAVADO, IMPORTE_EXENTO, IMPORTE_NO_GRAVADO, IMPORTE_TOTAL) VALUES (1, 2, 2, 0, 0, 0, 0)"},
                                                 "CP.mVERSION0015", "VERSION0015", "SELECT IMPORTE_GRAVADO, IMPORTE_TOTAL FROM LI_VENTAS_FACTURAS_ITEMS ORDER BY REGISTRO, RENGLON")
        ' Worked through: invoice 1 has header total 1210 and one all-zero item, so that item
        ' becomes 1210:1210. Invoice 2's items stay 1000:1210 and 0:0. The "0" format drops the
        ' decimals before comparing.
        Assert.Equal({"1210:1210", "1000:1210", "0:0"}, items.Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0)).ToString("0") & ":" & CDec(r(1)).ToString("0")))

        ' Version 64, on deduction tables as they stood before it (no HIJO_INCAPACITADO, a 2020 cap already typed),
        ' writes the 2020 personal deductions, month by month accumulated (rolled back).
        Dim deducciones As DataTable = PasoDeVersion({"UPDATE CP_TABLAS SET VERSION = 63 WHERE TABLA IN ('SJ_GANANCIAS_DEDUCCIONES', 'SJ_GANANCIAS_TOPES_DEDUCCIONES')",
                                                       "ALTER TABLE SJ_GANANCIAS_DEDUCCIONES DROP COLUMN HIJO_INCAPACITADO",
                                                       "INSERT INTO SJ_GANANCIAS_TOPES_DEDUCCIONES (PERIODO, CUOTAS_MEDICAS, DONACIONES) VALUES ('2020/01', 5, 5)"},
                                                       "CP.oVERSION64", "Actualizar", "SELECT MINIMO, ESPECIAL FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO IN ('2020/01', '2020/12') ORDER BY PERIODO")
        ' SelectMany flattens each row into MINIMO then ESPECIAL. January gives 10321.76 and
        ' 49544.47, December gives 123861.17 and 594533.62. Rounding to two places keeps the
        ' stored precision out of the comparison.
        Assert.Equal({10321.76D, 49544.47D, 123861.17D, 594533.62D}, deducciones.Rows.Cast(Of DataRow).SelectMany(Function(r) {Math.Round(CDec(r(0)), 2), Math.Round(CDec(r(1)), 2)}))
    End Sub

    ''' <summary>
    ''' Each dialog opened from the CUIT table is answered by the next step in order: New,
    ''' Modificar, Activar, then New again. Desactivar and Borrar open no form and only leave
    ''' messages.
    ''' </summary>
    <Fact>
    Public Sub TablaDeCuitsAltaModificacionDesactivacionActivacionYBorrado()
        IniciarPrograma()
        ' MostrarError writes to this file, so those refusals are checked here rather than in
        ' Mensajes.
        Dim log As String = Path.Combine(oConfiguracionPATHs.PATH_ACTUAL, "CP.LOG")
        Responder(Sub()
                      Using f As New frmArchivos_admin_cuits
                          f.ShowDialog()
                      End Using
                  End Sub,
                  Sub(f)
                      PulsarMenu(f, "NuevoToolStripButton1")
                      f.Enabled = True
                      Dim dg As DataGridView = Buscar(Of DataGridView)(f, "dg")
                      ' Modificar acts on the current cell, so row 0 is selected first.
                      dg.CurrentCell = dg.Rows(0).Cells("dgcNombre")
                      PulsarMenu(f, "ModificarToolStripButton2")
                      f.Enabled = True
                      dg.CurrentCell = dg.Rows(0).Cells("dgcNombre")
                      PulsarMenu(f, "DesactivarToolStripButton4")
                      ' After deactivation the grid lists no row, since the only company is no
                      ' longer active.
                      Assert.Equal(0, dg.Rows.Count)
                      PulsarMenu(f, "ActivarToolStripButton5")
                      f.Enabled = True
                      ' Read from the database while the table form is still open. This checks
                      ' that the edit and the reactivation were saved, not only shown.
                      Dim dt As DataTable = Filas("SELECT * FROM TABLA_CUITS")
                      Assert.Equal(1, dt.Rows.Count)
                      Assert.Equal("ESTUDIO SUR SRL", dt.Rows(0)("NOMBRE"))
                      Assert.Equal("30712345671", dt.Rows(0)("CUIT"))
                      Assert.Equal(New Date(2019, 8, 15), dt.Rows(0)("FECHA_INICIO_ACTIVIDAD"))
                      Assert.True(CBool(dt.Rows(0)("ACTIVO")))
                      ' The company added through the form brought one area row with it.
                      Assert.Equal(1, Filas("SELECT * FROM SJ_TABLA_AREAS").Rows.Count)
                      ' Borrar takes the company and the rows made with it, and its grid row; the other stays.
                      PulsarMenu(f, "NuevoToolStripButton1")
                      f.Enabled = True
                      ' Row 1 is ESTUDIO SUR SRL; the assertion after Borrar shows ESTUDIO NORTE
                      ' left alone in the grid.
                      dg.CurrentCell = dg.Rows(1).Cells("dgcNombre")
                      PulsarMenu(f, "BorrarToolStripButton3")
                      Assert.Equal("ESTUDIO NORTE", dg.Rows.Cast(Of DataGridViewRow).Single.Cells("dgcNombre").Value)
                      Pulsar(f, "cmdSalir")
                  End Sub,
                  Sub(f)
                      ' A CUIT whose check digit computes to 10 is refused, whatever its last digit.
                      LlenarCuit(f, "ESTUDIO SUR", "30712345685", "15/08/2019", False)
                      ' The same form stays open after the refusal, so the next call retries on
                      ' it.
                      Assert.Contains("Cuit invalido.", Mensajes)
                      ' The person type left blank is refused through MostrarError, which logs it.
                      LlenarCuit(f, "ESTUDIO SUR", "30712345671", "15/08/2019", False)
                      ' Only the person type is left unset this time, so it is the only reason for
                      ' refusing.
                      Assert.Contains("Indique el tipo de persona.", File.ReadAllText(log))
                      Buscar(Of ComboBox)(f, "txtTipo_persona").SelectedIndex = 0
                      ' With the type chosen, the same fields are accepted and the form saves.
                      Pulsar(f, "cmdAceptar")
                  End Sub,
                  Sub(f)
                      ' The edit form opens loaded with the selected company's saved name.
                      Assert.Equal("ESTUDIO SUR", Buscar(Of TextBox)(f, "txtNombre").Text)
                      Escribir(f, "txtNombre", "ESTUDIO SUR SRL")
                      Pulsar(f, "cmdAceptar")
                  End Sub,
                  Sub(f)
                      ' Activar lists the deactivated company alone and brings it back.
                      Dim dg As DataGridView = Buscar(Of DataGridView)(f, "dg")
                      Assert.Equal(1, dg.Rows.Count)
                      ' Selecting the row and pressing cmdSeleccionar is what reactivates it.
                      dg.CurrentCell = dg.Rows(0).Cells("dgcCuit")
                      Pulsar(f, "cmdSeleccionar")
                  End Sub,
                  Sub(f) LlenarCuit(f, "ESTUDIO NORTE", "20123456786", "01/03/2020"))
        Assert.Contains("La empresa ha sido desactivada.", Mensajes)
        Assert.Contains("El registro ha sido activado.", Mensajes)
        Assert.Equal("La CUIT y todo su contenido ha sido eliminada.", Mensajes.Last)
        ' Only the company added last remains in the table.
        Assert.Equal("20123456786", Filas("SELECT * FROM TABLA_CUITS").Rows.Cast(Of DataRow).Single()("CUIT"))
        ' Back to one area row: the deleted company's rows went with it, and the new company added
        ' its own.
        Assert.Equal(1, Filas("SELECT * FROM SJ_TABLA_AREAS").Rows.Count)
    End Sub

    ' Runs an update step in a transaction after the given statements, reads the query and rolls back.
    Private Function PasoDeVersion(sentencias As String(), tipo As String, metodo As String, consulta As String) As DataTable
        ' A connection of its own, so the rollback touches only what was done on it.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The same transaction is passed to the update method, so its statements join the
            ' setup ones and are undone with them.
            Dim trs As SqlClient.SqlTransaction = cn.BeginTransaction()
            For Each sql As String In sentencias
                Using cmd As New SqlClient.SqlCommand(sql, cn, trs)
                    cmd.ExecuteNonQuery()
                End Using
            Next
            ' The type is looked up by name in the program's assembly and the public method by
            ' name. It is invoked as shared, with the transaction as its only argument. A
            ' misspelled name makes GetType or GetMethod return Nothing and the call fail.
            GetType(frmIniciar).Assembly.GetType(tipo).GetMethod(metodo).Invoke(Nothing, {trs})
            Dim resultado As New DataTable
            Using da As New SqlClient.SqlDataAdapter(consulta, cn)
                ' SqlClient refuses a command on a connection with a pending transaction unless
                ' the command carries it. Joining it also lets the query see the uncommitted
                ' changes.
                da.SelectCommand.Transaction = trs
                da.Fill(resultado)
            End Using
            ' The filled DataTable stays valid after the rollback, while the database returns to
            ' the state the other tests expect.
            trs.Rollback()
            Return resultado
        End Using
    End Function

    ''' <summary>
    ''' Reads with its own connection from CADENA_CONEXION_SQLSERVER, so it sees only committed
    ''' data. It works while the program's forms are open, once the connection string has been set.
    ''' </summary>
    Private Function Filas(sql As String) As DataTable
        Filas = New DataTable
        Using da As New SqlClient.SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
            da.Fill(Filas)
        End Using
    End Function

    <Fact>
    Public Sub LaLicenciaNoPasaSinLlaveNiConElServicioQueRechaza()
        ' Only the fresh configuration is needed here; the folder itself is not used.
        NuevaCarpetaDatos()
        oConfiguracionLocal.wsLLAVES = WS_LLAVES
        ' Saved and restored in Finally because the checks below may change it, and the other
        ' tests rely on its value.
        Dim tipo As String = oDatosLicencia.TIPO_CONTOL_LICENCIA
        ' Starts True, so only a False return from the check passes.
        Dim pasa As Boolean = True
        Try
            ' Key mode: the key is not found, and Cancel on the error dialog ends the check.
            oConfiguracionLocal.HARDKEY_CONEXION = "LOCAL"
            Responder(Sub() pasa = oControlLicencia.CONTROL_LICENCIA(Date.Today), Sub(f) Pulsar(f, "cmdCancelar"))
            Assert.False(pasa)
            ' Formularios counts the forms opened during the last Responder call. Here it is only
            ' the error dialog.
            Assert.Equal(1, Formularios.Count)
            ' Subscriber mode: the licence service refuses the renewals and the wizard's remote one.
            oConfiguracionLocal.NUMERO_ABONADO = "000123"
            Responder(Sub() pasa = oControlLicencia.CONTROL_LICENCIA(Date.Today),
                      Sub(f)
                          ' The remote renewal opens the form answered by the next step. Cancel
                          ' then closes this one.
                          Pulsar(f, "cmdRemoto")
                          f.Enabled = True
                          Pulsar(f, "cmdCancelar")
                      End Sub,
                      Sub(f)
                          Pulsar(f, "cmdHabilitar")
                          Pulsar(f, "cmdCancelar")
                      End Sub)
            Assert.False(pasa)
            ' Two forms: the renewal dialog and the one opened by cmdRemoto.
            Assert.Equal(2, Formularios.Count)
            ' No fingerprint is saved when every renewal is refused.
            Assert.Equal("", oConfiguracionLocal.LICENCIA_FINGERPRINT)
        Finally
            oDatosLicencia.TIPO_CONTOL_LICENCIA = tipo
        End Try
    End Sub

    <Fact>
    Public Sub EstablecerUbicacionApuntaAOtraBaseExistente()
        IniciarPrograma()
        Dim primera As String = NOMBRE_BASE_DATOS
        ' A second database is created and made current, so pointing back at the first one is a
        ' real change.
        CrearBaseDatosConElFormulario(oConfiguracionPATHs.PATH_ACTUAL)
        Assert.NotEqual(primera, oConfiguracionLocal.NOMBRE_BASE_DATOS)
        Dim cancelado As Boolean = True
        Responder(Sub()
                      Using f As New frmBase_datos
                          f.ShowDialog()
                          cancelado = f.cancelado
                      End Using
                  End Sub,
                  Sub(f) Pulsar(f, "cmdBuscarBaseDatos"),
                  Sub(f)
                      ' A database that is not there is refused and nothing is saved.
                      Escribir(f, "txtNombre_base_datos", "CP_NO_EXISTE")
                      Escribir(f, "txtPassword_sqlserver", PASSWORD_SQL)
                      Pulsar(f, "cmdAplicar")
                      ' A failed connection leaves the saved name unchanged.
                      Assert.NotEqual("CP_NO_EXISTE", oConfiguracionLocal.NOMBRE_BASE_DATOS)
                      Escribir(f, "txtNombre_base_datos", primera)
                      Pulsar(f, "cmdAplicar")
                  End Sub)
        Assert.False(cancelado)
        Assert.StartsWith("Fallo al intentar conexión", Mensajes(0))
        ' The configuration is reinitialised before reading the name, so the assertion checks the
        ' saved choice rather than a value left over from the form.
        oConfiguracionLocal.Init()
        Assert.Equal(primera, oConfiguracionLocal.NOMBRE_BASE_DATOS)
    End Sub

    <Fact>
    Public Sub HerramientasDeBaseDeDatos()
        IniciarPrograma()
        EnFormularioPrincipal(Sub(f)
                                  ' Each menu runs its job directly. None of them opens a form, so
                                  ' no steps are passed.
                                  PulsarMenu(f, "HerramientasAlterIndexAllRebuildToolStripMenuItem")
                                  PulsarMenu(f, "HerramientasAlerTableIndexAllReorganizeToolStripMenuItem")
                                  PulsarMenu(f, "HerramientasSETCOMPATIBILITYLEVEL100ToolStripMenuItem")
                                  PulsarMenu(f, "EstablecerRelacionesToolStripMenuItem")
                              End Sub)
        ' Three of the four jobs end with this message; EstablecerRelaciones ends with the other
        ' one, and it ran last.
        Assert.Equal(3, Mensajes.Where(Function(m) m = "El proceso ha concluído.").Count)
        Assert.Equal("Proceso concluido.", Mensajes.Last)
    End Sub

    <Fact>
    Public Sub ParametrosDelEstudio()
        IniciarPrograma()
        Dim log As String = Path.Combine(oConfiguracionPATHs.PATH_ACTUAL, "CP.LOG")
        ' The menu opens the parameters form, which the single step fills and saves.
        EnFormularioPrincipal(Sub(f) PulsarMenu(f, "ParametrosToolStripMenuItem1"),
                              Sub(f)
                                  ' A wrong CUIT is refused through MostrarError, which logs it.
                                  Escribir(f, "txtCuit", "20123456780")
                                  ' 20123456780 differs from the valid 20123456786 only in its
                                  ' check digit.
                                  Pulsar(f, "cmdGrabar")
                                  Assert.Contains("El CUIT no es válido.", File.ReadAllText(log))
                                  Escribir(f, "txtCuit", "20123456786")
                                  Escribir(f, "txtSmtp_host", "127.0.0.1")
                                  Escribir(f, "txtSmtp_puerto", "2525")
                                  Escribir(f, "txtPath_backup", "/tmp")
                                  Pulsar(f, "cmdGrabar")
                              End Sub)
        ' Read back through oPARAMETROS after the form has closed, so the values come from the
        ' stored parameters.
        Assert.Equal("20123456786", oPARAMETROS.SELECT_CUIT())
        Assert.Equal(2525, oPARAMETROS.SELECT_SMTP_PUERTO())
        Assert.Equal("/tmp", oPARAMETROS.SELECT_PATH_BACKUP())
    End Sub

    <Fact>
    Public Sub InformacionDeLicenciaSinLlaveYControlDeVersion()
        IniciarPrograma()
        ' A new configuration names the services where the program's settings do; start.sh, as this test, points them here.
        Assert.Equal(New wsVERSION.VERSIONES().Url, oConfiguracionLocal.wsVERSION)
        Assert.Equal(New wsLLAVES.TABLA_LLAVES().Url, oConfiguracionLocal.wsLLAVES)
        oConfiguracionLocal.wsVERSION = WS_VERSION
        oConfiguracionLocal.wsLLAVES = WS_LLAVES
        Dim tipo As String = oDatosLicencia.TIPO_CONTOL_LICENCIA
        Dim datos As New Dictionary(Of String, String)
        Try
            ' As the gate leaves it in key mode; the key stand-in has no key.
            oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY"
            EnFormularioPrincipal(Sub(f)
                                      PulsarMenu(f, "LicenciaToolStripMenuItem")
                                      PulsarMenu(f, "ControlDeVersiónToolStripMenuItem")
                                      ' Extending the licence: the remote renewal is refused and a made-up code too.
                                      PulsarMenu(f, "ExtenderLicenciaToolStripMenuItem1")
                                  End Sub,
                                  Sub(f)
                                      ' Fetched as Control because only Text is needed and the
                                      ' four may be different control kinds.
                                      For Each n In {"txtVersion_reciente", "txtEstado_conexion_hardkey", "txtSerial", "txtFecha_vence_licencia_uso"}
                                          datos(n) = Buscar(Of Control)(f, n).Text
                                      Next
                                      ' Closing the information form hands control back to
                                      ' frmIniciar, whose next menu opens the next form.
                                      f.Close()
                                  End Sub,
                                  Sub(f)
                                      ' cmdRemoto opens the form answered by the third step and
                                      ' cmdManual the one answered by the fourth. Each click is
                                      ' followed by re-enabling this form.
                                      Pulsar(f, "cmdRemoto")
                                      f.Enabled = True
                                      Pulsar(f, "cmdManual")
                                      f.Enabled = True
                                      Pulsar(f, "cmdCancelar")
                                  End Sub,
                                  Sub(f)
                                      Pulsar(f, "cmdHabilitar")
                                      Pulsar(f, "cmdCancelar")
                                  End Sub,
                                  Sub(f)
                                      ' The date is set straight on the mask in day/month/year
                                      ' order, which the code form expects.
                                      Buscar(Of MaskedTextBox)(f, "txtFecha").Text = "31/12/2027"
                                      Escribir(f, "txtCodigo", "123456")
                                      Pulsar(f, "cmdHabilitar")
                                      Pulsar(f, "cmdCancelar")
                                  End Sub)
        Finally
            oDatosLicencia.TIPO_CONTOL_LICENCIA = tipo
        End Try
        ' The version comes from the local service. With no key, the status is not "Ok" and the
        ' serial and expiry fields are empty.
        Assert.Equal("1.0.1045.0", datos("txtVersion_reciente"))
        Assert.NotEqual("Ok", datos("txtEstado_conexion_hardkey"))
        Assert.Equal("", datos("txtSerial"))
        Assert.Equal("", datos("txtFecha_vence_licencia_uso"))
        Assert.Equal("Última versión publicada 1.0.1045.0", Mensajes(0))
        Assert.StartsWith("Error al leer la fecha del Web Service.", Mensajes(1))
        Assert.StartsWith("No se pudo habilitar la licencia de uso.", Mensajes(2))
        ' Five forms in the call: frmIniciar, the licence information, the extension dialog and
        ' the two it opened.
        Assert.Equal(5, Formularios.Count)
    End Sub

    ''' <summary>
    ''' Fills frmArchivos_admin_cuits_grabar with the first entry of each list and saves.
    ''' </summary>
    Private Sub LlenarCuit(f As Form, nombre As String, cuit As String, inicio As String, Optional tipoPersona As Boolean = True)
        ' Fixed values apart from name, CUIT and start date. Each combo box takes its first entry.
        Escribir(f, "txtNombre", nombre)
        Escribir(f, "txtCuit", cuit)
        Buscar(Of ComboBox)(f, "txtCondicion_iva").SelectedIndex = 0
        Escribir(f, "txtNumero_ingresos_brutos", "901-123456-7")
        Buscar(Of MaskedTextBox)(f, "txtFecha_inicio_actividad").Text = inicio
        Escribir(f, "txtActividad", "SERVICIOS CONTABLES")
        Escribir(f, "txtLocalidad", "ROSARIO")
        Escribir(f, "txtCP", "2000")
        Buscar(Of ComboBox)(f, "txtCodigo_provincia").SelectedIndex = 0
        ' Passing False leaves the person type unset, which the CUIT test uses to get a refusal.
        If tipoPersona Then Buscar(Of ComboBox)(f, "txtTipo_persona").SelectedIndex = 0
        ' A refused entry leaves the form open for another attempt on the same form.
        Pulsar(f, "cmdAceptar")
    End Sub

    ''' <summary>
    ''' Opens frmIniciar as Sub Main does, runs the action on it and closes it; the steps answer the
    ''' forms the action opens.
    ''' </summary>
    Private Sub EnFormularioPrincipal(accion As Action(Of Form), ParamArray pasos() As Action(Of Form))
        ' The caller's action is wrapped as the first step, so it answers frmIniciar itself.
        ' Re-enabling and closing the form there lets ShowDialog return.
        Dim todos As New List(Of Action(Of Form)) From {Sub(f)
                                                            accion(f)
                                                            f.Enabled = True
                                                            f.Close()
                                                        End Sub}
        ' The caller's steps follow and answer, in order, the forms the action opens.
        todos.AddRange(pasos)
        ' The Using disposes frmIniciar after it closes, so each call starts from a new main form.
        Responder(Sub()
                      Using f As New frmIniciar
                          f.ShowDialog()
                      End Using
                  End Sub, todos.ToArray())
    End Sub

End Class
