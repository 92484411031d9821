Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports GalteMex

''' <summary>
''' Report jobs run from their forms behind the licence gate, on data made through the data layer:
''' payroll receipts shown in the viewer, and the salary
''' book sent by mail to the SMTP sink of stubs/Services.
''' </summary>
Public Class ReportesTests

    Private Const CUIT As String = "20111111112"

    ''' <summary>
    ''' A physical-person company as the CUIT form saves it (with its first area), made active.
    ''' </summary>
    Private Shared Sub NuevaEmpresa()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            oTABLA_CUIT.INSERT(tr, "PEREZ ANA", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, CUIT, "", "", "", "", #1/2/2020#, "COMERCIO", "SAN MARTIN 100", "ROSARIO", "2000", Short.MinValue, mLI_TIPOS.LI_TiposPersonaEnum.Fisica, 0, Integer.MinValue)
            oSJ_TABLA_AREAS.INSERT(tr, 1, "AREA 1")
            tr.Commit()
        End Using
        oConfiguracionLocalCUIT.Init(CUIT)
    End Sub

    ''' <summary>
    ''' Pay run 11/2026-01 with one receipt (legajo 7, basic pay 500000), the period the program keeps active.
    ''' </summary>
    Private Shared Sub NuevaLiquidacion()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            Dim liquidacion As Short
            oSJ_LIQUIDACIONES.INSERT(tr, 2026, 11, liquidacion, "NOVIEMBRE", #11/30/2026#, "MENSUAL", "", #11/30/2026#, "", "", False, 1, #11/1/2026#, #11/30/2026#, #12/4/2026#)
            oSJ_LIQUIDACIONES_RECIBOS.INSERT(tr, 2026, 11, liquidacion, #11/30/2026#, 7, "GOMEZ JUAN", mSJ_TIPOS.SJ_TiposDocumentoENUN.DNI, "20333444", "20203334445",
                                             mSJ_TIPOS.SJ_TiposSexoENUN.Masculino, mSJ_TIPOS.SJ_TiposEstadoCivilENUM.Soltero, "", #3/1/2020#, Nothing, 0, mSJ_TIPOS.SJ_TiposCondicionENUM.Mensualizado,
                                             1, "ACTIVO", 6, 0, 0, 0, 1, "ADMINISTRATIVO", Nothing, 0, "", "", 1, "AREA 1", 1, "", "", 1, 1, 500000D, 445000D, 0, Short.MinValue, #12/4/2026#, 0)
            oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.INSERT(tr, 2026, 11, liquidacion, 7, 1, "BASICO", mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo, 500000D, 0, 0, 0, 500000D,
                                                       False, False, False, 0, False, 0, 0, 0, 0, 0, 0, 0)
            tr.Commit()
            oConfiguracionLocalCUIT.SJ_ANIO = 2026
            oConfiguracionLocalCUIT.SJ_MES = 11
            oConfiguracionLocalCUIT.SJ_LIQUIDACION = liquidacion
            oConfiguracionLocalCUIT.Grabar()
        End Using
    End Sub

    ''' <summary>What a report viewer shows: its heading text and its grids' tables.</summary>
    Private Shared Function Mostrado(f As Form, visor As String) As Tuple(Of String, List(Of DataTable))
        Dim crv As Control = Buscar(Of Control)(f, visor)
        Dim texto As String = String.Join(vbCrLf, crv.Controls.OfType(Of TextBox).Select(Function(t) t.Text))
        Dim tablas As New List(Of DataTable)
        For Each tc As TabControl In crv.Controls.OfType(Of TabControl)
            For Each tp As TabPage In tc.TabPages
                tablas.Add(CType(CType(tp.Controls(0), DataGridView).DataSource, DataTable))
            Next
        Next
        Return Tuple.Create(texto, tablas)
    End Function

    ''' <summary>Opens the module from the main form's button as the user does, then runs the steps.</summary>
    Private Shared Sub DesdeInicio(boton As String, ParamArray pasos() As Action(Of Form))
        Dim todos As New List(Of Action(Of Form))
        todos.Add(Sub(f)
                      Dim dg As DataGridView = Buscar(Of DataGridView)(f, "dg")
                      dg.CurrentCell = dg.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                      PulsarMenu(f, boton)
                      f.Close()
                  End Sub)
        todos.AddRange(pasos)
        Responder(Sub()
                      Using f As New frmIniciar
                          f.ShowDialog()
                      End Using
                  End Sub, todos.ToArray)
    End Sub

    <Fact>
    Public Sub ImprimirRecibosMuestraLosRegistrosDeCadaCopiaDelPeriodo()
        IniciarPrograma()
        NuevaEmpresa()
        NuevaLiquidacion()
        Dim visto As Tuple(Of String, List(Of DataTable)) = Nothing
        DesdeInicio("IniciarSueldosToolStripButton1",
                    Sub(menu) PulsarMenu(menu, "MovimientosLiquidacionToolStripMenuItem"),
                    Sub(recibos)
                        PulsarMenu(recibos, "ImprimirTodoToolStripMenuItem")
                        PulsarMenu(recibos, "GenerarRecibosEnPDFParaFirmaDigitalToolStripMenuItem")
                        recibos.MdiParent.Close()
                    End Sub,
                    Sub(visor)
                        visto = Mostrado(visor, "crv")
                        visor.Close()
                    End Sub,
                    Sub(carpeta)
                        ' Mono's folder dialog form keeps its FolderBrowserDialog as "owner": the folder chosen is the data folder.
                        Dim dialogo As Object = GetType(CommonDialog).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm").GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(carpeta)
                        CType(dialogo, FolderBrowserDialog).SelectedPath = oConfiguracionPATHs.PATH_ACTUAL
                        carpeta.DialogResult = DialogResult.OK
                    End Sub)
        Assert.Equal({"Se va a generar 1 recibos PDF."}, Mensajes)
        ' Format 1 (original and duplicate) of a new company: two copies of legajo 7's receipt.
        Dim registros As DataTable = visto.Item2.Single(Function(t) t.TableName = "REGISTROS")
        Assert.Equal({"1|2026|11|1|7", "2|2026|11|1|7"},
                     registros.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r("COPIA"), r("ANIO"), r("MES"), r("LIQUIDACION"), r("LEGAJO"))).OrderBy(Function(s) s))
        Assert.Contains("NOMBRE_EMPRESA = PEREZ ANA", visto.Item1)
        Assert.Contains("LEYENDA1 = RECIBO DE HABERES", visto.Item1)
        Assert.Contains("Base de datos: " & NOMBRE_BASE_DATOS, visto.Item1)
        ' The receipt those rows name, read by the report's definition: the employee, the pay and its concepts.
        Assert.Equal({"7|GOMEZ JUAN|20203334445|500000,0000|445000,0000"}, Filas(visto.Item2.Single(Function(t) t.TableName = "SJ_LIQUIDACIONES_RECIBOS"), "LEGAJO", "NOMBRE", "CUIL", "BASICO", "NETO"))
        Assert.Equal({"7|1|BASICO|500000"}, Filas(visto.Item2.Single(Function(t) t.TableName = "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS"), "LEGAJO", "CODIGO", "DESCRIPCION", "MONTO"))
        ' One PDF a receipt, holding that receipt alone.
        Dim pdf As String = File.ReadAllText(Path.Combine(oConfiguracionPATHs.PATH_ACTUAL, "RECIBO_PERIODO_2026-11-01-7.PDF"))
        Assert.Contains("1 | 2026 | 11 | 1 | 7 | 2", pdf)
        Assert.Contains("NOMBRE_EMPRESA = PEREZ ANA", pdf)
        Assert.Contains("7 | GOMEZ JUAN | 20203334445 |", pdf)
    End Sub

    ''' <summary>
    ''' With the receipt format set back to Indefinido (Archivos > Parámetros > Recibos), Listados > Recibos asks
    ''' for a format on both print buttons.
    ''' </summary>
    <Fact>
    Public Sub ImprimirRecibosSinFormatoPideConfigurarlo()
        IniciarPrograma()
        NuevaEmpresa()
        NuevaLiquidacion()
        DesdeInicio("IniciarSueldosToolStripButton1",
                    Sub(menu)
                        PulsarMenu(menu, "ArchivosParametrosToolStripMenuItem")
                        menu.Enabled = True
                        PulsarMenu(menu, "ListadosMovimientosRecibosToolStripMenuItem6")
                    End Sub,
                    Sub(parametros)
                        Dim tv As TreeView = Buscar(Of TreeView)(parametros, "tv")
                        Dim args As New TreeNodeMouseClickEventArgs(tv.Nodes.Find("NodoRecibos", True)(0), MouseButtons.Left, 2, 0, 0)
                        GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tv, {args})
                        ' Mono leaves the owner of a dialog closed with Hide disabled.
                        parametros.Enabled = True
                        parametros.Close()
                    End Sub,
                    Sub(formato)
                        Buscar(Of ComboBox)(formato, "cboFormato").SelectedItem = mSJ_TIPOS.SJ_TiposformatoReciboENUM.Indefinido
                        Pulsar(formato, "cmdGrabar")
                    End Sub,
                    Sub(recibos)
                        Try
                            Buscar(Of DataGridView)(recibos, "dg").Rows(0).Selected = True
                            PulsarMenu(recibos, "ImprimirSeleccionToolStripButton")
                            PulsarMenu(recibos, "ImprimirTodoToolStripButton")
                        Finally
                            recibos.MdiParent.Close()
                        End Try
                    End Sub)
        Assert.Equal(mSJ_TIPOS.SJ_TiposformatoReciboENUM.Indefinido, oTABLA_CUIT.TIPO_FORMATO_RECIBO(REGISTRO_CUIT))
        Assert.Equal({"Los parámetros han sido grabados.", "Configure el formato que se debe utilizar por Archivos->Parámetros.",
                      "Configure el formato que se debe utilizar por Archivos->Parámetros."}, Mensajes)
    End Sub

    ''' <summary>
    ''' The SMTP sink writes each mail to .run/correo under the repository root its Services.xml
    ''' is read from (.ci/services.sh starts it from this checkout).
    ''' </summary>
    Private Shared Function CarpetaCorreo() As String
        Return Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(ReportesTests).Assembly.Location), "..", "..", "..", "..", ".run", "correo"))
    End Function

    <Fact>
    Public Sub LibroSueldosEnviadoPorMailLlegaConElPDFYGuardaSoloElDestinoEntregado()
        IniciarPrograma()
        NuevaEmpresa()
        NuevaLiquidacion()
        Dim destino As String = "cliente" & Guid.NewGuid().ToString("N").Substring(0, 8) & "@cp.test"
        Dim prellenado As String = Nothing
        DesdeInicio("IniciarSueldosToolStripButton1",
                    Sub(menu) PulsarMenu(menu, "ListadosMovimientosLibroSueldosToolStripMenuItem6"),
                    Sub(libro)
                        ' Grouped by area: the areas listed (those of the run's receipts) go to the report.
                        Buscar(Of TabControl)(libro, "tc").SelectedIndex = 1
                        ' First with no mail server at the address set, then with the SMTP sink.
                        oPARAMETROS.UPDATE_SMTP("ESTUDIO", "estudio@cp.test", "", "", "127.0.0.1", 1, False)
                        PulsarMenu(libro, "EnviarEnFormatoPDFToolStripMenuItem")
                        oPARAMETROS.UPDATE_SMTP("ESTUDIO", "estudio@cp.test", "", "", "127.0.0.1", 2525, False)
                        ' Mono leaves the owner of a dialog closed with Hide disabled.
                        libro.MdiParent.Enabled = True
                        PulsarMenu(libro, "EnviarEnFormatoPDFToolStripMenuItem")
                        libro.MdiParent.Enabled = True
                        libro.MdiParent.Close()
                    End Sub,
                    Sub(mail)
                        Escribir(mail, "txtDestinos", "fallido@cp.test")
                        Pulsar(mail, "cmdEnviar")
                    End Sub,
                    Sub(mail)
                        prellenado = Buscar(Of TextBox)(mail, "txtDestinos").Text
                        Escribir(mail, "txtDestinos", destino)
                        Pulsar(mail, "cmdEnviar")
                    End Sub)
        Assert.Equal(2, Mensajes.Count)
        Assert.StartsWith("No se pudo entregar el e-mail.", Mensajes(0))
        Assert.Equal("Los archivos han sido enviados.", Mensajes(1))
        Assert.Equal("", prellenado)
        Assert.Equal(destino, oTABLA_CUIT.MAIL_DESTINO)
        Dim correo As String = Directory.GetFiles(CarpetaCorreo(), "*.eml").Select(Function(a) File.ReadAllText(a)).Single(Function(t) t.Contains(destino))
        Assert.Contains("content-disposition: attachment; filename=LIBRO_DE_SUELDOS_2026-11.pdf", correo, StringComparison.OrdinalIgnoreCase)
        Dim pdf As String = File.ReadAllText(Path.Combine(PATH_MIS_DOCUMENTOS, "LIBRO_DE_SUELDOS_2026-11.pdf"))
        Assert.Contains("crLibro_sueldos_liquidacion_agrupado_area", pdf)
        Assert.Contains("AREAS \(1 filas\)", pdf)
        ' Sent before any print, the book's pages are numbered from 1.
        Assert.Contains("PAGINA_INICIAL = 1", pdf)
        ' The receipts of the areas listed, read by the report itself.
        Assert.Contains("1 | 7 | GOMEZ JUAN | 20203334445 |", pdf)
    End Sub

End Class
