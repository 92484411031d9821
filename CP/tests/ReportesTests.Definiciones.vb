Imports System.Data.SqlClient
Imports System.IO
Imports GalteMex

''' <summary>
''' Reports that read their own data (the definition their class names, run on the connection the
''' program sets): printed from their menus, they hold the rows of the data entered.
''' </summary>
Partial Public Class ReportesTests

    ''' <summary>The named columns of each row of a report table, joined by "|".</summary>
    Private Shared Function Filas(tabla As DataTable, ParamArray columnas() As String) As String()
        ' Each row becomes its named columns' values, run through Convert.ToString and joined by
        ' "|", kept in the table's own row order. A row with CODIGO 2 and DESCRIPCION
        ' ADMINISTRACION gives "2|ADMINISTRACION". Decimals print in the current culture, which is
        ' why the expected strings read "500000,0000".
        Return tabla.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", columnas.Select(Function(c) Convert.ToString(r(c))))).ToArray
    End Function

    ''' <summary>A second receipt in the active pay run: legajo 8 in area 2, basic pay 300000.</summary>
    Private Shared Sub SegundoRecibo()
        ' The area and the receipt go in one transaction, so either both are kept or, if an insert
        ' throws, the connection is disposed uncommitted and neither is.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' The pay run number is read from the active configuration, so NuevaLiquidacion must
            ' have run and saved it first.
            Dim liquidacion As Short = oConfiguracionLocalCUIT.SJ_LIQUIDACION
            oSJ_TABLA_AREAS.INSERT(tr, 2, "AREA 2")
            ' The receipt repeats area 2 and "AREA 2" in its own fields, matching the area row
            ' inserted above. Its basic pay is 300000 and its net 267000.
            oSJ_LIQUIDACIONES_RECIBOS.INSERT(tr, 2026, 11, liquidacion, #11/30/2026#, 8, "LOPEZ MARIA", mSJ_TIPOS.SJ_TiposDocumentoENUN.DNI, "27444555", "27274445556",
                                             mSJ_TIPOS.SJ_TiposSexoENUN.Femenino, mSJ_TIPOS.SJ_TiposEstadoCivilENUM.Soltero, "", #3/1/2021#, Nothing, 0, mSJ_TIPOS.SJ_TiposCondicionENUM.Mensualizado,
                                             1, "ACTIVO", 5, 0, 0, 0, 1, "ADMINISTRATIVO", Nothing, 0, "", "", 2, "AREA 2", 1, "", "", 1, 2, 300000D, 267000D, 0, Short.MinValue, #12/4/2026#, 0)
            ' The one BASICO concept carries the same 300000 as the receipt's basic pay.
            oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.INSERT(tr, 2026, 11, liquidacion, 8, 1, "BASICO", mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo, 300000D, 0, 0, 0, 300000D,
                                                       False, False, False, 0, False, 0, 0, 0, 0, 0, 0, 0)
            tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' NuevaEmpresa already stores area 1 "AREA 1", so the listing should hold that area plus the
    ''' one added here.
    ''' </summary>
    <Fact>
    Public Sub ListadoDeAreasMuestraLasAreasDeLaEmpresa()
        IniciarPrograma()
        NuevaEmpresa()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            oSJ_TABLA_AREAS.INSERT(tr, 2, "ADMINISTRACION")
            tr.Commit()
        End Using
        Dim visto As Tuple(Of String, List(Of DataTable)) = Nothing
        ' DesdeInicio puts its own step first: it selects the first visible cell of the start
        ' form's grid, presses the module button and closes that form. The lambdas given here come
        ' after it, for the module menu, then the areas list, then the viewer.
        DesdeInicio("IniciarSueldosToolStripButton1",
                    Sub(menu) PulsarMenu(menu, "ListadosAreasToolStripMenuItem1"),
                    Sub(areas)
                        PulsarMenu(areas, "ImprimirToolStripButton")
                        areas.MdiParent.Close()
                    End Sub,
                    Sub(visor)
                        ' Mostrado joins the viewer's TextBox texts with CRLF and collects the
                        ' DataTable bound to the grid of each tab page. It is read before the
                        ' viewer closes.
                        visto = Mostrado(visor, "crv")
                        visor.Close()
                    End Sub)
        ' Single requires the report to bind exactly one table, with area 1 before area 2.
        Assert.Equal({"1|AREA 1", "2|ADMINISTRACION"}, Filas(visto.Item2.Single, "CODIGO", "DESCRIPCION"))
        ' The heading text carries the company name stored by NuevaEmpresa.
        Assert.Contains("NOMBRE_EMPRESA = PEREZ ANA", visto.Item1)
    End Sub

    <Fact>
    Public Sub PadronPorAreaMuestraLosRecibosDeLasAreasElegidas()
        IniciarPrograma()
        NuevaEmpresa()
        ' Together these give two receipts in the active run: legajo 7 in area 1 with 500000, and
        ' legajo 8 in area 2 with 300000.
        NuevaLiquidacion()
        SegundoRecibo()
        Dim padron As Form = Nothing
        Dim todos, area1 As DataTable
        DesdeInicio("IniciarSueldosToolStripButton1",
                    Sub(menu) PulsarMenu(menu, "ListadosMovimientosPadronLiquidacionToolStripMenuItem6"),
                    Sub(f)
                        padron = f
                        PulsarMenu(padron, "ImpresoraToolStripButton")
                    End Sub,
                    Sub(visor)
                        ' The first print's table is kept here, before the same viewer is printed
                        ' into again below.
                        todos = Mostrado(visor, "crv").Item2.Single
                        ' Grouped by area with area 2 unchecked.
                        Buscar(Of TabControl)(padron, "tc").SelectedIndex = 1
                        ' Items(1) is the second area listed. Unchecking it leaves only area 1's
                        ' receipt, legajo 7, in the second print.
                        Buscar(Of ListView)(padron, "lvAreas").Items(1).Checked = False
                        PulsarMenu(padron, "ImpresoraToolStripButton")
                        area1 = Mostrado(visor, "crv").Item2.Single
                        visor.Close()
                        padron.MdiParent.Close()
                    End Sub)
        Assert.Equal({"7|GOMEZ JUAN|500000,0000", "8|LOPEZ MARIA|300000,0000"}, Filas(todos, "LEGAJO", "NOMBRE", "BASICO"))
        Assert.Equal({"1|7|GOMEZ JUAN"}, Filas(area1, "CODIGO_AREA", "LEGAJO", "NOMBRE"))
    End Sub

    <Fact>
    Public Sub DiarioMuestraLosAsientosDelEjercicioActivado()
        IniciarPrograma()
        NuevaEmpresa()
        ' Fiscal year 2026 runs from 1 January to 31 December. Both entries below fall inside it
        ' and each one balances, with the debit on 11 and the credit on 41.
        ContabilidadTests.Transaccion(Sub(tr) oCG_EJERCICIOS.INSERT(tr, 2026, #1/1/2026#, #12/31/2026#, ""))
        ContabilidadTests.Cuentas({"11", "CAJA", "1", ""}, {"41", "VENTAS", "3", ""})
        ContabilidadTests.Asiento(1, #3/31/2026#, "VENTA", {"11", 500D, 0D}, {"41", 0D, 500D})
        ContabilidadTests.Asiento(2, #4/30/2026#, "OTRA VENTA", {"11", 200D, 0D}, {"41", 0D, 200D})
        Dim visto As Tuple(Of String, List(Of DataTable)) = Nothing
        DesdeInicio("IniciarContabilidadToolStripButton2",
                    Sub(ejercicios)
                        ' The accounting module opens its fiscal-year list first. The only year is
                        ' selected and started before the menu step runs.
                        Buscar(Of ListView)(ejercicios, "lv").Items(0).Selected = True
                        PulsarMenu(ejercicios, "IniciarToolStripButton1")
                        ejercicios.Close()
                    End Sub,
                    Sub(menu) PulsarMenu(menu, "ListadosMovimientosDiarioToolStripMenuItem1"),
                    Sub(diario)
                        PulsarMenu(diario, "ImprimirToolStripButton1")
                        diario.MdiParent.Close()
                    End Sub,
                    Sub(visor)
                        visto = Mostrado(visor, "crv")
                        visor.Close()
                    End Sub)
        ' No message may have been raised anywhere along the run.
        Assert.Empty(Mensajes)
        ' The heading shows the active year's bounds, formatted with the same Date.ToString the
        ' program's culture uses.
        Assert.Contains("FECHA_DESDE = " & #1/1/2026#.ToString(), visto.Item1)
        Assert.Contains("FECHA_HASTA = " & #12/31/2026#.ToString(), visto.Item1)
        ' Each entry yields a debit line and a credit line, ordered by entry number.
        Assert.Equal({"1|VENTA|11|500,0000|0,0000", "1|VENTA|41|0,0000|500,0000", "2|OTRA VENTA|11|200,0000|0,0000", "2|OTRA VENTA|41|0,0000|200,0000"},
                     Filas(visto.Item2.Single, "NUMERO", "DESCRIPCION", "CODIGO_CUENTA", "IMPORTE_DEBE", "IMPORTE_HABER"))
    End Sub

    <Fact>
    Public Sub LibroIvaVentasEnviadoPorMailLlevaLasFacturasDelPeriodo()
        IniciarPrograma()
        IvaTests.AltaCuit()
        IvaTests.NuevoPeriodo("11/2026")
        IvaTests.Venta(1, 2000D)
        IvaTests.Venta(2, 500D)
        oPARAMETROS.UPDATE_SMTP("ESTUDIO", "estudio@cp.test", "", "", "127.0.0.1", 2525, False)
        ' A random address lets Single pick out this run's mail even when the mail folder already
        ' holds earlier .eml files.
        Dim destino As String = "iva" & Guid.NewGuid().ToString("N").Substring(0, 8) & "@cp.test"
        IvaTests.EnMenuLI("ListadosLibroIVAVentasToolStripMenuItem",
                          Sub(libro) PulsarMenu(libro, "EnviarEnFormatoPDFToolStripMenuItem"),
                          Sub(opciones) Pulsar(opciones, "cmdAceptar"),
                          Sub(mail)
                              Escribir(mail, "txtDestinos", destino)
                              Pulsar(mail, "cmdEnviar")
                          End Sub)
        Assert.Equal({"Los archivos han sido enviados."}, Mensajes)
        ' Every .eml in the sink's folder is read, and exactly one must contain this run's
        ' address.
        Dim correo As String = Directory.GetFiles(CarpetaCorreo(), "*.eml").Select(Function(a) File.ReadAllText(a)).Single(Function(t) t.Contains(destino))
        Assert.Contains("filename=LIBRO_IVA_DETALLADO_2026-11.pdf", correo, StringComparison.OrdinalIgnoreCase)
        ' The saved report file is read as plain text, and its table rows are matched as text
        ' lines.
        Dim detallado As String = File.ReadAllText(Path.Combine(PATH_MIS_DOCUMENTOS, "LIBRO_IVA_DETALLADO_2026-11.pdf"))
        Assert.Contains("LI_VENTAS_FACTURAS \(2 filas\)", detallado)
        Assert.Contains("| 1 | 1 | GOMEZ, JUAN CARLOS | 20123456786 | RI | 2000,0000 |", detallado)
        Assert.Contains("| 1 | 2 | GOMEZ, JUAN CARLOS | 20123456786 | RI | 500,0000 |", detallado)
        Dim resumido As String = File.ReadAllText(Path.Combine(PATH_MIS_DOCUMENTOS, "LIBRO_IVA_RESUMIDO_2026-11.pdf"))
        ' The summary by VAT condition, and its RESUMEN subreport by rate.
        Assert.Contains("RESPONSABLE INSCRIPTO | 2500,0000 | 0,0000 | 0,0000 | 525,0000 | 3025,0000", resumido)
        ' The same totals appear again under the single rate of 21.
        Assert.Contains("21 | 2500,0000 | 525,0000 | 3025,0000", resumido)
    End Sub

    <Fact>
    Public Sub FacturasDeCompraPorConceptoSeImprimenConSusRenglonesYSuResumen()
        IniciarPrograma()
        IvaTests.AltaCuit()
        IvaTests.NuevoPeriodo("11/2026")
        IvaTests.Compra(101, 1000D)
        IvaTests.Compra(102, 500D)
        Dim detallado As DataTable = Nothing, resumido As DataTable = Nothing
        IvaTests.EnMenuLI("ListadosFacturasCompraPorConceptoToolStripMenuItem",
                          Sub(f)
                              PulsarMenu(f, "ImpresoraToolStripButton")
                              ' The viewer opens modeless: it is read before the listing closes.
                              Dim visor As Form = Application.OpenForms.OfType(Of frmReportesViewerConResumen).Single
                              ' Both panes bind a table of the same name. crv1 holds the lines,
                              ' while crv2 holds the summary by concept.
                              detallado = Mostrado(visor, "crv1").Item2.Single(Function(t) t.TableName = "LI_COMPRAS_FACTURAS_ITEMS")
                              resumido = Mostrado(visor, "crv2").Item2.Single(Function(t) t.TableName = "LI_COMPRAS_FACTURAS_ITEMS")
                              visor.Close()
                          End Sub)
        ' Each line gets 21% VAT: 1000 gives 210 and a total of 1210, and 500 gives 105 and a
        ' total of 605.
        Assert.Equal({"10/11/2026|10|CONCEPTO UNICO|101|GOMEZ, JUAN CARLOS|1000,0000|210,0000|1210,0000",
                      "10/11/2026|10|CONCEPTO UNICO|102|GOMEZ, JUAN CARLOS|500,0000|105,0000|605,0000"},
                     IvaTests.Impresas(detallado, "FECHA_CONTABLE", "CODIGO", "DESCRIPCION", "NUMERO2", "NOMBRE", "IMPORTE_NETO", "IMPORTE_IVA", "IMPORTE_TOTAL"))
        ' The summary by concept, as the screen's upper grid.
        Assert.Equal({"10|CONCEPTO UNICO|1500,0000|315,0000|1815,0000"}, Filas(resumido, "CODIGO", "DESCRIPCION", "SUM_NETO", "SUM_IVA", "SUM_TOTAL"))
    End Sub

    <Fact>
    Public Sub FacturasDeVentaPorConceptoSeImprimenConSusRenglonesYSuResumen()
        IniciarPrograma()
        IvaTests.AltaCuit()
        IvaTests.NuevoPeriodo("11/2026")
        IvaTests.Venta(1, 2000D)
        IvaTests.Venta(2, 300D)
        Dim detallado As DataTable = Nothing, resumido As DataTable = Nothing
        IvaTests.EnMenuLI("ListadosFacturasVentaPorConceptoToolStripMenuItem",
                          Sub(f) PulsarMenu(f, "ImpresoraToolStripButton"),
                          Sub(visor)
                              detallado = Mostrado(visor, "crv1").Item2.Single(Function(t) t.TableName = "LI_VENTAS_FACTURAS_ITEMS")
                              resumido = Mostrado(visor, "crv2").Item2.Single(Function(t) t.TableName = "LI_VENTAS_FACTURAS_ITEMS")
                              visor.Close()
                          End Sub)
        ' At 21%, 2000 gives 420 VAT and 2420 in total, and 300 gives 63 VAT and 363 in total.
        Assert.Equal({"20/11/2026|10|CONCEPTO UNICO|1|GOMEZ, JUAN CARLOS|2000,0000|420,0000|2420,0000",
                      "20/11/2026|10|CONCEPTO UNICO|2|GOMEZ, JUAN CARLOS|300,0000|63,0000|363,0000"},
                     IvaTests.Impresas(detallado, "FECHA", "CODIGO", "DESCRIPCION", "NUMERO2", "NOMBRE", "IMPORTE_NETO", "IMPORTE_IVA", "IMPORTE_TOTAL"))
        ' Summed by concept: 2000 + 300 = 2300, 420 + 63 = 483, and 2420 + 363 = 2783.
        Assert.Equal({"10|CONCEPTO UNICO|2300,0000|483,0000|2783,0000"}, Filas(resumido, "CODIGO", "DESCRIPCION", "SUM_NETO", "SUM_IVA", "SUM_TOTAL"))
    End Sub

End Class
