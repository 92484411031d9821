Imports System.IO
Imports GalteMex

''' <summary>
''' The start before and around the main form: the data folder choice, the licence check that
''' ends the start without a key or a valid subscription, and the office parameters.
''' </summary>
Public Class InicioTests

    <Fact>
    Public Sub CarpetaDeDatosSeEligeDeLaListaOSeCancela()
        ' The folder list is read as Sub Main reads it, from PATH_CONFIGURACION.XML beside the program.
        Dim programa As String = PATH_ARCHIVOS_DE_PROGRAMA
        PATH_ARCHIVOS_DE_PROGRAMA = Path.Combine(Path.GetTempPath(), "CP_PROGRAMA_" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(PATH_ARCHIVOS_DE_PROGRAMA)
        File.WriteAllText(Path.Combine(PATH_ARCHIVOS_DE_PROGRAMA, "PATH_CONFIGURACION.XML"),
                          "<CONFIGURACION><VERSION>2</VERSION><PATHS><PATH>/datos/uno</PATH><PATH>/datos/dos</PATH></PATHS></CONFIGURACION>")
        oConfiguracionPATHs.Init()
        PATH_ARCHIVOS_DE_PROGRAMA = programa
        Assert.Equal(2, oConfiguracionPATHs.PATHS.Count)

        Dim elegida As String = ""
        Dim cancelado As Boolean = True
        Responder(Sub()
                      Using f As New frmPaths
                          f.ShowDialog()
                          cancelado = f.CANCELADO
                          elegida = Buscar(Of ListView)(f, "lv").SelectedItems(0).SubItems(1).Text
                      End Using
                  End Sub,
                  Sub(f)
                      Dim lv As ListView = Buscar(Of ListView)(f, "lv")
                      lv.Items(0).Selected = False
                      lv.Items(1).Selected = True
                      f.GetType().GetMethod("lv_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {lv, EventArgs.Empty})
                  End Sub)
        Assert.False(cancelado)
        Assert.Equal("/datos/dos", elegida)

        Responder(Sub()
                      Using f As New frmPaths
                          f.ShowDialog()
                          cancelado = f.CANCELADO
                      End Using
                  End Sub,
                  Sub(f) Pulsar(f, "cmdCancelar"))
        Assert.True(cancelado)
    End Sub

    <Fact>
    Public Sub SinLlaveNiLicenciaVigenteElInicioTermina()
        NuevaCarpetaDatos()
        oConfiguracionLocal.wsLLAVES = "http://127.0.0.1:8480/wsLLAVES/TABLA_LLAVES.asmx"
        Try
            ' Hardware key: the stand-in reports no key; cancelling the error dialog refuses.
            oConfiguracionLocal.NUMERO_ABONADO = ""
            oConfiguracionLocal.HARDKEY_CONEXION = "LOCAL"
            Dim ok As Boolean = True
            Responder(Sub() ok = oControlLicencia.CONTROL_LICENCIA(Date.Today), Sub(f) Pulsar(f, "cmdCancelar"))
            Assert.False(ok)
            Assert.Equal({"frmErrorHARDKey"}, Formularios)

            ' Subscriber licence: the licence service refuses; cancelling the renewal wizard refuses.
            oConfiguracionLocal.NUMERO_ABONADO = "123456"
            ok = True
            Responder(Sub() ok = oControlLicencia.CONTROL_LICENCIA(Date.Today), Sub(f) Pulsar(f, "cmdCancelar"))
            Assert.False(ok)
            Assert.Equal({"frmHabilitacionLicenciaUsoFingerprint"}, Formularios)
        Finally
            oDatosLicencia.TIPO_CONTOL_LICENCIA = ""
        End Try
    End Sub

    <Fact>
    Public Sub ParametrosDelEstudioSeGrabanYUnaCuitInvalidaNo()
        IniciarPrograma()
        Dim cancelado As Boolean = True
        Responder(Sub()
                      Using f As New frmArchivos_parametros
                          f.ShowDialog()
                          cancelado = f.CANCELADO
                      End Using
                  End Sub,
                  Sub(f)
                      Escribir(f, "txtCuit", "20123456781")
                      Pulsar(f, "cmdGrabar")
                      Escribir(f, "txtCuit", "20123456786")
                      Escribir(f, "txtSmtp_host", "127.0.0.1")
                      Escribir(f, "txtSmtp_puerto", "2525")
                      Escribir(f, "txtSmtp_email", "estudio@example.com")
                      Escribir(f, "txtPath_backup", Path.GetTempPath())
                      Pulsar(f, "cmdGrabar")
                  End Sub)
        Assert.False(cancelado)
        Assert.Single(Mensajes)
        Assert.StartsWith("El CUIT no es válido.", Mensajes(0))
        Assert.Equal("20123456786", oPARAMETROS.SELECT_CUIT())
        Assert.Equal(2525, oPARAMETROS.SELECT_SMTP_PUERTO())
        Assert.Equal("estudio@example.com", oPARAMETROS.SELECT_SMTP_EMAIL())
        Assert.Equal(Path.GetTempPath(), oPARAMETROS.SELECT_PATH_BACKUP())
        Assert.Null(oPARAMETROS.SELECT_CERTIFICADO_X509())
    End Sub

End Class
