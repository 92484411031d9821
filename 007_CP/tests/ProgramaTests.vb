Imports System.IO
Imports GalteMex

''' <summary>
''' Sub Main's steps after CONTROL_LICENCIA on a fresh machine state, and the main form's office jobs.
''' </summary>
Public Class ProgramaTests

    Const WS_VERSION As String = "http://127.0.0.1:8480/wsVERSION/VERSIONES.asmx"

    <Fact>
    Public Sub MaquinaNuevaCreaLaBaseIngresaYListaLasEmpresas()
        Dim carpeta As String = NuevaCarpetaDatos()
        oConfiguracionLocal.wsVERSION = WS_VERSION
        Assert.Equal("", oConfiguracionLocal.NOMBRE_BASE_DATOS)
        ' No database configured: frmBase_datos, "Crear la base de datos".
        Dim nombre As String = "CP_PRUEBA_" & Guid.NewGuid().ToString("N").Substring(0, 12).ToUpper()
        Dim cancelado As Boolean = True
        Responder(Sub()
                      Using f As New frmBase_datos
                          f.ShowDialog()
                          cancelado = f.cancelado
                      End Using
                  End Sub,
                  Sub(f) Pulsar(f, "cmdCrearBaseDatos"),
                  Sub(f) LlenarBaseDatosCrear(f, carpeta, nombre))
        Assert.False(cancelado)
        Assert.Equal(nombre, oConfiguracionLocal.NOMBRE_BASE_DATOS)

        ParametrosConexionBaseDatos(oConfiguracionLocal.SERVIDOR_SQLSERVER, oConfiguracionLocal.INSTANCIA_SQLSERVER,
                                    oConfiguracionLocal.NOMBRE_BASE_DATOS, oConfiguracionLocal.LOGIN_NAME_SQLSERVER, oConfiguracionLocal.PASSWORD_SQLSERVER)
        Assert.True(oSQLServerManagement.EXISTE_DATABASE(SERVIDOR_SQLSERVER, INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER))
        Responder(Sub()
                      Assert.True(TellaNo.oSeguridad.Login())
                      VERSION.ACTUALIZA_BASE_DATOS()
                      GetType(frmIniciar).Assembly.GetType("CP.Module1").GetMethod("MostrarDialogoActualizacionDisponible").Invoke(Nothing, {False})
                  End Sub)
        Assert.Equal("SUPERVISOR", USUARIO)
        Assert.Empty(Mensajes)
        Assert.Equal("1.0.1045.0", VERSION_CP_MAS_RECIENTE)

        ' frmIniciar: Archivos > Tabla de CUITs adds a company, and the main grid lists it.
        Dim empresas As New List(Of String)
        EnFormularioPrincipal(Sub(f)
                                  PulsarMenu(f, "TablaCUITSToolStripMenuItem")
                                  For Each r As DataGridViewRow In Buscar(Of DataGridView)(f, "dg").Rows
                                      empresas.Add(CStr(r.Cells("Column2").Value))
                                  Next
                              End Sub,
                              Sub(f)
                                  PulsarMenu(f, "NuevoToolStripButton1")
                                  f.Enabled = True
                                  Pulsar(f, "cmdSalir")
                              End Sub,
                              Sub(f) LlenarCuit(f, "ESTUDIO NORTE", "20123456786", "01/03/2020"))
        Assert.Equal({"20123456786"}, empresas)
    End Sub

    <Fact>
    Public Sub TablaDeCuitsAltaModificacionYDesactivacion()
        IniciarPrograma()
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
                      dg.CurrentCell = dg.Rows(0).Cells("dgcNombre")
                      PulsarMenu(f, "ModificarToolStripButton2")
                      f.Enabled = True
                      dg.CurrentCell = dg.Rows(0).Cells("dgcNombre")
                      PulsarMenu(f, "DesactivarToolStripButton4")
                      Pulsar(f, "cmdSalir")
                  End Sub,
                  Sub(f)
                      ' The person type left blank is refused through MostrarError, which logs it.
                      LlenarCuit(f, "ESTUDIO SUR", "30712345671", "15/08/2019", False)
                      Assert.Contains("Indique el tipo de persona.", File.ReadAllText(log))
                      Buscar(Of ComboBox)(f, "txtTipo_persona").SelectedIndex = 0
                      Pulsar(f, "cmdAceptar")
                  End Sub,
                  Sub(f)
                      Assert.Equal("ESTUDIO SUR", Buscar(Of TextBox)(f, "txtNombre").Text)
                      Escribir(f, "txtNombre", "ESTUDIO SUR SRL")
                      Pulsar(f, "cmdAceptar")
                  End Sub)
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter("SELECT * FROM TABLA_CUITS", CADENA_CONEXION_SQLSERVER)
            da.Fill(dt)
        End Using
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("ESTUDIO SUR SRL", dt.Rows(0)("NOMBRE"))
        Assert.Equal("30712345671", dt.Rows(0)("CUIT"))
        Assert.Equal(New Date(2019, 8, 15), dt.Rows(0)("FECHA_INICIO_ACTIVIDAD"))
        Assert.Contains("La empresa ha sido desactivada.", Mensajes)
        Assert.False(CBool(dt.Rows(0)("ACTIVO")))
    End Sub

    ''' <summary>
    ''' Fills frmArchivos_admin_cuits_grabar with the first entry of each list and saves.
    ''' </summary>
    Private Sub LlenarCuit(f As Form, nombre As String, cuit As String, inicio As String, Optional tipoPersona As Boolean = True)
        Escribir(f, "txtNombre", nombre)
        Escribir(f, "txtCuit", cuit)
        Buscar(Of ComboBox)(f, "txtCondicion_iva").SelectedIndex = 0
        Escribir(f, "txtNumero_ingresos_brutos", "901-123456-7")
        Buscar(Of MaskedTextBox)(f, "txtFecha_inicio_actividad").Text = inicio
        Escribir(f, "txtActividad", "SERVICIOS CONTABLES")
        Escribir(f, "txtLocalidad", "ROSARIO")
        Escribir(f, "txtCP", "2000")
        Buscar(Of ComboBox)(f, "txtCodigo_provincia").SelectedIndex = 0
        If tipoPersona Then Buscar(Of ComboBox)(f, "txtTipo_persona").SelectedIndex = 0
        Pulsar(f, "cmdAceptar")
    End Sub

    ''' <summary>
    ''' Opens frmIniciar as Sub Main does, runs the action on it and closes it; the steps answer the
    ''' forms the action opens.
    ''' </summary>
    Private Sub EnFormularioPrincipal(accion As Action(Of Form), ParamArray pasos() As Action(Of Form))
        Dim todos As New List(Of Action(Of Form)) From {Sub(f)
                                                            accion(f)
                                                            f.Close()
                                                        End Sub}
        todos.AddRange(pasos)
        Responder(Sub()
                      Using f As New frmIniciar
                          f.ShowDialog()
                      End Using
                  End Sub, todos.ToArray())
    End Sub

End Class
