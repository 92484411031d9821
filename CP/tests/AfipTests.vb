Imports System.Data.SqlClient
Imports System.Diagnostics
Imports GalteMex

''' <summary>
''' The AFIP web services as the VAT module calls them, against the stand-in of stubs/Services (127.0.0.1:8480):
''' a test certificate stored as the program stores it, the web-service table pointed at the stand-in, and
''' what Sub Main runs after the licence gate (oDriverWSAfip.Init, oWSFEV1.Init, oWSPersonaA5.Init).
''' </summary>
Public Class AfipTests

    ''' <summary>
    ''' The base address for every service path written below, both in TIPOS_WEBSERVICE and in the
    ''' FE setting. Changing it here moves all three services together.
    ''' </summary>
    Private Const SERVICIOS As String = "http://127.0.0.1:8480"

    ''' <summary>
    ''' Runs openssl from the path. The whole of standard error is read before WaitForExit, so a
    ''' full pipe buffer cannot block the process. A non-zero exit code throws, with that error text
    ''' as the message.
    ''' </summary>
    Private Shared Sub Openssl(argumentos As String)
        Using p As Process = Process.Start(New ProcessStartInfo("openssl", argumentos) With {.UseShellExecute = False, .RedirectStandardError = True})
            Dim errores As String = p.StandardError.ReadToEnd
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception(errores)
        End Using
    End Sub

    ''' <summary>
    ''' Builds the company, period, certificate, CUIT and service addresses first. The three Init
    ''' calls come last, after every stored setting has been written.
    ''' </summary>
    Private Shared Sub IniciarConServicios()
        IniciarPrograma()
        IvaTests.AltaCuit()
        IvaTests.NuevoPeriodo("11/2026")
        Dim carpeta As String = oConfiguracionPATHs.PATH_ACTUAL
        ' A self-signed RSA certificate valid for one year. Its subject carries the same CUIT that
        ' is stored at the CUIT update below. -nodes leaves the key file unencrypted.
        Openssl("req -x509 -newkey rsa:2048 -nodes -days 365 -subj ""/CN=test/serialNumber=CUIT 30712345671"" -keyout """ & carpeta & "/clave.pem"" -out """ & carpeta & "/cert.pem""")
        ' Packs the key and certificate into PKCS#12 under the password passed next. -legacy
        ' selects the older encryption algorithms instead of the OpenSSL 3 defaults.
        Openssl("pkcs12 -export -legacy -inkey """ & carpeta & "/clave.pem"" -in """ & carpeta & "/cert.pem"" -out """ & carpeta & "/cert.p12"" -passout pass:prueba")
        oPARAMETROS.UPDATE_PASSWORD_CERTIFICADO_X509(IO.File.ReadAllBytes(carpeta & "/cert.p12"), "prueba")
        oPARAMETROS.UPDATE_CUIT("30712345671")
        ' A separate connection without a transaction, so the new addresses are committed as soon
        ' as the update runs.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Only the web-service row with TIPO = 1 is redirected. Other rows keep their
            ' addresses.
            Using cm As New SqlCommand("UPDATE TIPOS_WEBSERVICE SET URLWSAAWSDL = @WSAA, URLWSPADRONA5 = @A5, URLWSFEV1 = @FEV1 WHERE TIPO = 1", cn)
                cm.Parameters.AddWithValue("@WSAA", SERVICIOS & "/ws/services/LoginCms")
                cm.Parameters.AddWithValue("@A5", SERVICIOS & "/sr-padron/webservices/personaServiceA5")
                cm.Parameters.AddWithValue("@FEV1", SERVICIOS & "/wsfev1/service.asmx")
                cm.ExecuteNonQuery()
            End Using
        End Using
        ' The FE library reads its own setting, so it is redirected separately from the table row.
        FE.My.MySettings.Default.Item("URL_WSFEV1") = SERVICIOS & "/wsfev1/service.asmx"
        oDriverWSAfip.Init()
        oWSFEV1.Init()
        oWSPersonaA5.Init()
    End Sub

    <Fact>
    Public Sub PadronA5CompletaElProveedorDeLaFacturaDeCompra()
        IniciarConServicios()
        Dim nombre As String = Nothing, condicion As Object = Nothing, documento As Object = Nothing
        IvaTests.EnMenuLI("MovimientosFacturasCompraToolStripMenuItem",
                          Sub(f) PulsarMenu(f, "NuevoToolStripButton1"),
                          Sub(g)
                              PulsarMenu(g, "WSConstanciaInscripcionToolStripButton1")
                              nombre = Buscar(Of Control)(g, "txtNombre").Text
                              condicion = Buscar(Of ComboBox)(g, "txtTipo_condicion_iva").SelectedValue
                              documento = Buscar(Of ComboBox)(g, "txtTipo_documento").SelectedValue
                              g.Enabled = True
                              Pulsar(g, "cmdCancelar")
                          End Sub,
                          Sub(p)
                              IvaTests.Poner(p, "txtCuit", "20123456786")
                              Pulsar(p, "cmdAgregar")
                          End Sub)
        ' SelectedValue is an Object, so both sides are converted to Integer before comparing with
        ' the enum values.
        Assert.Equal("GOMEZ, JUAN CARLOS", nombre)
        Assert.Equal(CInt(mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto), CInt(condicion))
        Assert.Equal(CInt(mLI_TIPOS.LI_TiposDocumentoENUM.CUIT), CInt(documento))
    End Sub

    <Fact>
    Public Sub ConsolaUltimoComprobanteAutorizado()
        IniciarConServicios()
        Dim respuesta As String = Nothing
        IvaTests.EnMenuLI("HerramientasConsultasWebServiceToolStripMenuItem",
                          Sub(f)
                              PulsarMenu(f, "FECompUltimoAutorizadoToolStripButton")
                              respuesta = Buscar(Of Control)(f, "txtRespuesta").Text
                          End Sub,
                          Sub(d)
                              Dim lv As ListView = Buscar(Of ListView)(d, "lv")
                              ' Selects the list entry whose second column reads 1. First throws
                              ' if no entry matches, which fails the test.
                              lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "1").Selected = True
                              Pulsar(d, "cmdAceptar")
                          End Sub,
                          Sub(i)
                              IvaTests.Todos(i).OfType(Of TextBox).First.Text = "1"
                              ' The ampersand that marks an access key is removed before
                              ' comparing, so the button is found whether its label reads OK or
                              ' Aceptar.
                              IvaTests.Todos(i).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = "Aceptar").PerformClick()
                          End Sub)
        ' The response must begin with the point of sale as five digits, a hyphen, then the
        ' voucher number as eight digits.
        Assert.StartsWith("00001-00001234", respuesta)
    End Sub

End Class
