Imports System.IO
Imports GalteMex

''' <summary>
''' The start before the main form: the data folder choice.
''' </summary>
Public Class InicioTests

    <Fact>
    Public Sub CarpetaDeDatosSeEligeDeLaListaOSeCancela()
        ' The folder list is read as Sub Main reads it, from PATH_CONFIGURACION.XML beside the program.
        Dim programa As String = PATH_ARCHIVOS_DE_PROGRAMA
        ' The program folder is pointed at a new temporary folder with an eight-character random
        ' suffix, so Init reads the XML written below and not the real one. The global is restored
        ' right after Init, yet the count assertion still sees two paths, so the loaded list lives
        ' on in oConfiguracionPATHs.
        PATH_ARCHIVOS_DE_PROGRAMA = Path.Combine(Path.GetTempPath(), "CP_PROGRAMA_" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(PATH_ARCHIVOS_DE_PROGRAMA)
        ' Two PATH entries give the count of 2 asserted below; the second one, "/datos/dos", is
        ' the one the user picks.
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
                          ' The selection is read after ShowDialog returns but before the Using
                          ' block disposes the form; SubItems(1) is the column whose text is the
                          ' folder path.
                          elegida = Buscar(Of ListView)(f, "lv").SelectedItems(0).SubItems(1).Text
                      End Using
                  End Sub,
                  Sub(f)
                      Dim lv As ListView = Buscar(Of ListView)(f, "lv")
                      ' The first item is deselected and the second selected, and then the private
                      ' click handler is invoked by reflection with the list view as sender, as a
                      ' mouse click would.
                      lv.Items(0).Selected = False
                      lv.Items(1).Selected = True
                      f.GetType().GetMethod("lv_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {lv, EventArgs.Empty})
                  End Sub)
        Assert.False(cancelado)
        Assert.Equal("/datos/dos", elegida)

        ' cancelado was left False by the first run, so the True assertion below can only come
        ' from pressing cmdCancelar.
        Responder(Sub()
                      Using f As New frmPaths
                          f.ShowDialog()
                          cancelado = f.CANCELADO
                      End Using
                  End Sub,
                  Sub(f) Pulsar(f, "cmdCancelar"))
        Assert.True(cancelado)
    End Sub

End Class
