Imports System.IO
Imports GalteMex

''' <summary>
''' The database jobs of frmIniciar's Herramientas and of frmBase_datos_crear: backup, and a new database refused.
''' </summary>
Partial Public Class ProgramaTests

    <Fact>
    Public Sub BackupDeLaBaseDeDatos()
        IniciarPrograma()
        Dim carpeta As String = ""
        EnFormularioPrincipal(Sub(f) PulsarMenu(f, "BackupDeBaseDeDatosToolStripMenuItem"),
                              Sub(f)
                                  carpeta = Buscar(Of TextBox)(f, "txtCarpeta").Text
                                  ' A folder that is not there: the server refuses, and the dialog stays open.
                                  Escribir(f, "txtCarpeta", Path.Combine(carpeta, "NO_EXISTE"))
                                  Pulsar(f, "cmdIniciar")
                                  Escribir(f, "txtCarpeta", carpeta)
                                  Pulsar(f, "cmdIniciar")
                              End Sub)
        Assert.Equal(oConfiguracionPATHs.PATH_ACTUAL, carpeta)
        Assert.StartsWith("No se pudo crear el respaldo.", Mensajes(0))
        Assert.Contains("Cannot open backup device", Mensajes(0))
        Assert.Equal("El respaldo fue grabado.", Mensajes(1))
        ' The file the server wrote: a dump of this database, its tables included.
        Dim respaldo As String = File.ReadAllText(Directory.GetFiles(carpeta, NOMBRE_BASE_DATOS & "_*.BAK").Single, Text.Encoding.GetEncoding(28591))
        Assert.StartsWith("PGDMP", respaldo)
        Assert.Contains("SJ_TABLA_LEGAJOS", respaldo)
    End Sub

    <Fact>
    Public Sub CrearBaseConNombreExistenteOClaveErroneaSeRechaza()
        IniciarPrograma()
        ' The database made by the form has each of its tables registered at the current version.
        Dim tablas As DataTable = Filas("SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE'")
        Dim registradas As DataTable = Filas("SELECT TABLA FROM CP_TABLAS WHERE VERSION = " & oVERSION.VERSION_CODIGO_FUENTE)
        Assert.Equal(tablas.Rows.Count, registradas.Rows.Count)
        Dim nombre As String = NOMBRE_BASE_DATOS
        Responder(Sub()
                      Using f As New frmBase_datos_crear
                          f.ShowDialog()
                      End Using
                  End Sub,
                  Sub(f)
                      ' The name is compared without regard to case, as the server's collation does.
                      LlenarBaseDatosCrear(f, oConfiguracionPATHs.PATH_ACTUAL, nombre.ToLower)
                      Escribir(f, "txtPassword", PASSWORD_SQL & "x")
                      Pulsar(f, "cmdIniciar")
                      f.Close()
                  End Sub)
        Assert.Equal("La base de datos ya fue creada con anterioridad en el servidor que ha indicado.", Mensajes(0))
        Assert.StartsWith("Error al consultar la existencia de la base de datos.", Mensajes(1))
        Assert.Contains("Login failed", Mensajes(1))
    End Sub

End Class
