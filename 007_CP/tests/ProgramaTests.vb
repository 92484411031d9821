Imports GalteMex

''' <summary>
''' Sub Main's steps after CONTROL_LICENCIA on a fresh machine state.
''' </summary>
Public Class ProgramaTests

    <Fact>
    Public Sub BaseNuevaCreadaPorElProgramaIngresaYAbreElFormularioPrincipal()
        IniciarPrograma()
        Assert.True(oSQLServerManagement.EXISTE_DATABASE(SERVIDOR, INSTANCIA, NOMBRE_BASE_DATOS, LOGIN_SQL, PASSWORD_SQL))
        Assert.Equal("SUPERVISOR", USUARIO)
        Assert.Equal(oVERSION.VERSION_CODIGO_FUENTE, oVERSION.SELECT_VERSION())
        Assert.Empty(Mensajes)
    End Sub

End Class
