Imports System.IO
Imports GalteMex
Imports Melrilia_Logger

' The tests share the program's process-wide globals (connection, REGISTRO_CUIT, active periods): one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper: the program as Sub Main leaves it after CONTROL_LICENCIA, on a fresh machine state.
''' A new data folder with its local configuration pointing at the SQL Server stand-in, a fresh
''' database made by frmBase_datos_crear's own code, and the SUPERVISOR login.
''' </summary>
Public Module mPrograma

    Public Const SERVIDOR As String = "127.0.0.1"
    Public Const INSTANCIA As String = "SQLEXPRESS"
    Public Const LOGIN_SQL As String = "sa"
    Public Const PASSWORD_SQL As String = "cp"

    ''' <summary>
    ''' A new data folder, chosen as Sub Main does, with its CP.LOG and local configuration.
    ''' </summary>
    Public Function NuevaCarpetaDatos() As String
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "CP_PRUEBA_" & Guid.NewGuid().ToString("N").Substring(0, 12))
        Directory.CreateDirectory(carpeta)
        oConfiguracionPATHs.PATH_ACTUAL = carpeta
        ' Sub Main's documents folder (where exports are written), here the test's own folder.
        PATH_MIS_DOCUMENTOS = carpeta
        oLogger.PathLog = carpeta
        Melrilia_Logger.Module1.NOMBRE_ARCHVIVO_DIALOGOS_CP_LOG = carpeta + "\CP.LOG"
        oConfiguracionLocal.Init()
        Return carpeta
    End Function

    ''' <summary>
    ''' Fills frmBase_datos_crear and runs its creation, answering its questions; returns the
    ''' database name. The connection globals then point at it, as the form leaves them.
    ''' </summary>
    Public Function CrearBaseDatosConElFormulario(carpeta As String) As String
        Dim nombre As String = "CP_PRUEBA_" & Guid.NewGuid().ToString("N").Substring(0, 12).ToUpper()
        Responder(Sub()
                      Using f As New frmBase_datos_crear
                          f.ShowDialog()
                      End Using
                  End Sub,
                  Sub(f) LlenarBaseDatosCrear(f, carpeta, nombre))
        Return nombre
    End Function

    ''' <summary>
    ''' The step that fills frmBase_datos_crear with the stand-in's server and starts the creation.
    ''' </summary>
    Public Sub LlenarBaseDatosCrear(f As Form, carpeta As String, nombre As String)
        Escribir(f, "txtFolder", carpeta)
        Escribir(f, "txtNombreServidor", SERVIDOR)
        Escribir(f, "txtNombreInstancia", INSTANCIA)
        Escribir(f, "txtNombre_base_datos", nombre)
        Escribir(f, "txtLogin_name", LOGIN_SQL)
        Escribir(f, "txtPassword", PASSWORD_SQL)
        Pulsar(f, "cmdIniciar")
    End Sub

    ''' <summary>
    ''' Clicks the named menu or toolbar item of the form, as a user would.
    ''' </summary>
    Public Sub PulsarMenu(f As Form, nombre As String)
        Dim pendientes As New Stack(Of Control)({f})
        While pendientes.Count > 0
            Dim c As Control = pendientes.Pop()
            If TypeOf c Is ToolStrip Then
                Dim items As New Stack(Of ToolStripItem)(CType(c, ToolStrip).Items.Cast(Of ToolStripItem))
                While items.Count > 0
                    Dim i As ToolStripItem = items.Pop()
                    If i.Name = nombre Then i.PerformClick() : Return
                    If TypeOf i Is ToolStripDropDownItem Then
                        For Each h As ToolStripItem In CType(i, ToolStripDropDownItem).DropDownItems
                            items.Push(h)
                        Next
                    End If
                End While
            End If
            For Each h As Control In c.Controls
                pendientes.Push(h)
            Next
        End While
        Throw New Exception("No se encontró " & nombre)
    End Sub

    ''' <summary>
    ''' Sub Main's steps after the licence gate, on a fresh data folder and database: local
    ''' configuration, connection, login as SUPERVISOR and the database version update.
    ''' </summary>
    Public Sub IniciarPrograma()
        ' A licence check refused by an earlier test leaves its key type; the program past the gate has none.
        oDatosLicencia.TIPO_CONTOL_LICENCIA = ""
        Dim carpeta As String = NuevaCarpetaDatos()
        Dim nombre As String = CrearBaseDatosConElFormulario(carpeta)
        oConfiguracionLocal.SERVIDOR_SQLSERVER = SERVIDOR
        oConfiguracionLocal.INSTANCIA_SQLSERVER = INSTANCIA
        oConfiguracionLocal.NOMBRE_BASE_DATOS = nombre
        oConfiguracionLocal.LOGIN_NAME_SQLSERVER = LOGIN_SQL
        oConfiguracionLocal.PASSWORD_SQLSERVER = PASSWORD_SQL
        oConfiguracionLocal.Grabar()
        ParametrosConexionBaseDatos(SERVIDOR, INSTANCIA, nombre, LOGIN_SQL, PASSWORD_SQL)
        Responder(Sub()
                      If Not TellaNo.oSeguridad.Login() Then Throw New Exception("Login refused")
                      VERSION.ACTUALIZA_BASE_DATOS()
                  End Sub)
    End Sub

End Module
