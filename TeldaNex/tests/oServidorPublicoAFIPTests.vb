Imports Xunit

''' <summary>
''' AFIP public taxpayer lookup (sr-padron v2) against the stand-in of stubs/Services, started by .ci/services.sh.
''' </summary>
Public Class oServidorPublicoAFIPTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this in-memory setting is written again before
    ''' every lookup below.
    ''' </summary>
    Public Sub New()
        ' The sr-padron v2 address of the stand-in (HTTP port of stubs/Services/Services.xml).
        Global.TeldaNex.My.MySettings.Default("URL_SR_PERSONA_V2") = "http://127.0.0.1:8480/sr-padron/v2/persona/"
    End Sub

    <Fact>
    Public Sub ObtenerDatosContribuyente_cuit_conocida_devuelve_sus_datos()
        ' The lookup returns one of two result types, so each test checks the exact type before
        ' reading fields.
        Dim respuesta = TeldaNex.oServidorPublicoAFIP.ObtenerDatosContribuyente("20123456786")

        ' Assert.IsType fails unless the runtime type matches exactly, and returns the value
        ' already cast, which gives typed access to data.
        Dim contribuyente = Assert.IsType(Of TeldaNex.ClassContribuyenteAFIP)(respuesta)
        Assert.True(contribuyente.success)
        Assert.Equal(20123456786L, contribuyente.data.idPersona)
        Assert.Equal("GOMEZ JUAN CARLOS", contribuyente.data.nombre)
        Assert.Equal("ACTIVO", contribuyente.data.estadoClave)
        Assert.Equal("CORDOBA", contribuyente.data.domicilioFiscal.localidad)
        Assert.Equal(3, contribuyente.data.domicilioFiscal.idProvincia)
        Assert.Contains(30, contribuyente.data.impuestos)
    End Sub

    <Fact>
    Public Sub ObtenerDatosContribuyente_cuit_desconocida_devuelve_el_error()
        ' A number the service does not know yields the error type, not an exception or Nothing.
        Dim respuesta = TeldaNex.oServidorPublicoAFIP.ObtenerDatosContribuyente("20111111112")

        Dim errorAFIP = Assert.IsType(Of TeldaNex.ClassContribuyenteAFIPErr)(respuesta)
        Assert.False(errorAFIP.success)
        ' The expected text is compared in full, so any change in the service's wording fails this
        ' test.
        Assert.Equal("No existe persona con ese Id", errorAFIP.Err.mensaje)
    End Sub

End Class
