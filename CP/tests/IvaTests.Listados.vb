Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports GalteMex

''' <summary>
''' The VAT module's listings and returns (frmLI_Menu ▸ Listados) as a user runs them, each on two items.
''' </summary>
Partial Public Class IvaTests

    ''' <summary>
    ''' Two purchases and two sales are saved in 11/2026, and the generator writes into PATH_ACTUAL.
    ''' For example, sale 2 is 300 net plus 63 of tax, which is 363. It appears as 000000000036300,
    ''' with the cents as the last two digits.
    ''' </summary>
    <Fact>
    Public Sub CitiRG3685EscribeLosCuatroArchivosDelPeriodoActivo()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        Compra(101, 1000D)
        Compra(102, 500D)
        Venta(1, 2000D)
        Venta(2, 300D)
        Dim carpeta As String = oConfiguracionPATHs.PATH_ACTUAL
        EnMenuLI("ListadosDDJJCITIToolStripMenuItem",
                 Sub(f)
                     Poner(f, "txtCarpeta", carpeta)
                     Pulsar(f, "cmdGenerar")
                 End Sub)
        ' Assert.Equal against a one-element array means the completion notice is the only message
        ' shown.
        Assert.Equal({"Proceso concluído."}, Mensajes)
        Dim leer = Function(nombre As String) File.ReadAllLines(Path.Combine(carpeta, nombre))
        ' Vouchers: date, type 001, point of sale, number, ..., name and total; one 21% rate each.
        Dim ventas() As String = leer("REGINFO_CV_VENTAS_CBT.TXT")
        ' Two lines means one voucher line for each sale. ventas(1) is the second sale.
        Assert.Equal(2, ventas.Length)
        ' 20261120 is the date Venta saves, #11/20/2026#. The sale number 2 is padded to twenty
        ' digits.
        Assert.StartsWith("2026112000100001" & "00000000000000000002", ventas(1))
        Assert.Contains("GOMEZ, JUAN CARLOS            000000000036300", ventas(1))
        ' Each line carries its voucher number, then net and tax with two implied decimals. Sale 1
        ' gives 2000.00 as ...200000 and 420.00 as ...42000.
        Assert.Equal({"00100001000000000000000000010000000002000000005000000000042000",
                      "00100001000000000000000000020000000000300000005000000000006300"}, leer("REGINFO_CV_VENTAS_ALICUOTAS.TXT"))
        Dim compras() As String = leer("REGINFO_CV_COMPRAS_CBT.TXT")
        Assert.Equal(2, compras.Length)
        ' Purchases carry Compra's date, #11/10/2026#, and the supplier's number 101 padded to
        ' twenty digits.
        Assert.StartsWith("2026111000100001" & "00000000000000000101", compras(0))
        ' Purchase 101 totals 1000 plus 210, which is 1210.00, written as 121000.
        Assert.Contains("GOMEZ, JUAN CARLOS            000000000121000", compras(0))
        Assert.Equal({"001000010000000000000000010180000000000201234567860000000001000000005000000000021000",
                      "001000010000000000000000010280000000000201234567860000000000500000005000000000010500"}, leer("REGINFO_CV_COMPRAS_ALICUOTAS.TXT"))
        ' A period without sales, into the same folder: its sales file is written empty, not left from the run before.
        EnMenuLI("ListadosDDJJCITIToolStripMenuItem",
                 Sub(f)
                     ' 12/2026 is typed because only 11/2026 was created and holds vouchers. The
                     ' first run relied on the active period instead.
                     Poner(f, "txtPeriodo", "12/2026")
                     Poner(f, "txtCarpeta", carpeta)
                     Pulsar(f, "cmdGenerar")
                 End Sub)
        ' If the generator skipped writing a file for an empty period, the two-line file from the
        ' run before would remain and this assert would fail.
        Assert.Empty(leer("REGINFO_CV_VENTAS_CBT.TXT"))
    End Sub

    <Fact>
    Public Sub AgentesIIBBCompraDeMedicamentosMuestraYExportaLasFacturas()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        Compra(101, 1000D)
        Compra(102, 500D)
        ' filas is filled only inside the step that answers the listing form.
        Dim filas As List(Of String) = Nothing
        ' The steps answer the forms in the order they open. The menu form opens the node. m is
        ' the listing the node opens. d is the folder dialog that the export opens.
        EnMenuLI("ListadosDDJJAgentesIngresosBrutosToolStripMenuItem",
                 Sub(f) AbrirNodo(f, "NodoInformacionCompraMedicamentos"),
                 Sub(m)
                     ' The first nine grid columns of each row, joined by "|". The first column is
                     ' still empty here, because the export numbers RENGLON later.
                     filas = Grilla(m, 9)
                     PulsarMenu(m, "ExportarComprasToolStripButton1")
                     ' Closing the listing lets the menu form, and then the menu, close in turn.
                     m.Close()
                 End Sub,
                 Sub(d) ElegirCarpeta(d, oConfiguracionPATHs.PATH_ACTUAL))
        ' RENGLON is numbered by the export, after the grid is read.
        Assert.Equal({"|20123456786|GOMEZ, JUAN CARLOS|1|00000101|FACTURA A|10/11/2026|1.210,00|1.000,00",
                      "|20123456786|GOMEZ, JUAN CARLOS|1|00000102|FACTURA A|10/11/2026|605,00|500,00"}, filas)
        ' The export rewrites each row. The CUIT is hyphenated and the name's comma is dropped.
        ' Point of sale and number become one twelve-digit field. Amounts use a dot decimal
        ' separator: 1.210,00 becomes 1210.00.
        Assert.Equal({"20-12345678-6@GOMEZ JUAN CARLOS@000100000101@FA_A@10/11/2026@1210.00@1000.00",
                      "20-12345678-6@GOMEZ JUAN CARLOS@000100000102@FA_A@10/11/2026@605.00@500.00"},
                     File.ReadAllLines(Path.Combine(oConfiguracionPATHs.PATH_ACTUAL, "REGIMEN_INFORMACION_COMPRA_MEDICAMENTOS_2026_11.txt")))
    End Sub

    ''' <summary>
    ''' A listing of the active period on screen (Pantalla: its first six columns and the total), then
    ''' printed (Impresora): the named table of the report, which its definition reads.
    ''' </summary>
    Private Shared Function EnPantalla(menu As String, tabla As String) As Tuple(Of List(Of String), String, DataTable)
        ' Set by the step that answers the screen form; it stays Nothing until that step runs.
        Dim visto As Tuple(Of List(Of String), String) = Nothing
        Dim impreso As DataTable = Nothing
        Dim leer = Sub(v As Form)
                       ' Single throws unless exactly one grid in the viewer is bound to a table
                       ' of that name.
                       impreso = Todos(v).OfType(Of DataGridView).Select(Function(g) CType(g.DataSource, DataTable)).Single(Function(t) t.TableName = tabla)
                       v.Close()
                   End Sub
        EnMenuLI(menu,
                 Sub(f)
                     ' Pantalla opens the screen form, which the next step answers. Impresora then
                     ' opens the report viewer.
                     PulsarMenu(f, "PantallaToolStripButton")
                     PulsarMenu(f, "ImpresoraToolStripButton")
                     ' The purchases' viewer opens modeless and is read here; the sales' one is modal (the last step).
                     Application.OpenForms.OfType(Of frmReportesViewer).Where(Function(v) v.Visible).ToList.ForEach(leer)
                 End Sub,
                 Sub(p)
                     visto = Tuple.Create(Grilla(p, 6), Buscar(Of Control)(p, "txtImporte_total").Text)
                     p.Close()
                 End Sub,
                 leer)
        ' Relies on the screen step having run; visto would otherwise still be Nothing here.
        Return Tuple.Create(visto.Item1, visto.Item2, impreso)
    End Function

    ''' <summary>The named columns of each row of a printed table, joined by "|"; dates as dd/MM/yyyy.</summary>
    Friend Shared Function Impresas(tabla As DataTable, ParamArray columnas() As String) As String()
        ' Date cells are formatted dd/MM/yyyy. All other values go through Convert.ToString in the
        ' current culture, which gives decimals such as 1000,0000. A column name missing from the
        ' table throws from the DataRow indexer.
        Return tabla.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", columnas.Select(Function(c) If(TypeOf r(c) Is Date, CDate(r(c)).ToString("dd/MM/yyyy"), Convert.ToString(r(c)))))).ToArray
    End Function

    <Fact>
    Public Sub ListadoDeFacturasDeCompraEnPantalla()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        Compra(101, 1000D)
        Compra(102, 500D)
        ' Both purchases are of the active period 11/2026. They are listed in number order, 101
        ' then 102.
        Dim visto = EnPantalla("ListadosFacturasCompraToolStripMenuItem", "LI_COMPRAS_FACTURAS")
        Assert.Equal({"10/11/2026|FACTURA A|10/11/2026|00001|00000101|GOMEZ, JUAN CARLOS", "10/11/2026|FACTURA A|10/11/2026|00001|00000102|GOMEZ, JUAN CARLOS"}, visto.Item1)
        ' 1210 + 605 = 1815, shown with the grouping and decimal separators of the screen.
        Assert.Equal("1.815,00", visto.Item2)
        ' The printed listing holds the same invoices, with their amounts.
        Assert.Equal({"10/11/2026|FACTURA A|101|GOMEZ, JUAN CARLOS|1000,0000|210,0000|1210,0000", "10/11/2026|FACTURA A|102|GOMEZ, JUAN CARLOS|500,0000|105,0000|605,0000"},
                     Impresas(visto.Item3, "FECHA_CONTABLE", "DESCRIPCION_TIPO_COMPROBANTE", "NUMERO2", "NOMBRE", "MONTO_GRAVADO", "MONTO_IVA", "MONTO_TOTAL"))
    End Sub

    <Fact>
    Public Sub ListadoDeFacturasDeVentaEnPantalla()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        Venta(1, 2000D)
        ' Keeps the register Venta returns, so the update below can target sale 2.
        Dim venta2 As Integer = Venta(2, 300D)
        Dim visto = EnPantalla("ListadosFacturasVentaToolStripMenuItem", "LI_VENTAS_FACTURAS")
        Assert.Equal({"False|20/11/2026|FA A|A|00001|00000001", "False|20/11/2026|FA A|A|00001|00000002"}, visto.Item1)
        ' Sale 1 is 2000 + 420 = 2420 and sale 2 is 300 + 63 = 363, for a total of 2783.
        Assert.Equal("2.783,00", visto.Item2)
        ' The printed listing holds the same invoices, with their amounts.
        Assert.Equal({"20/11/2026|FA A|1|GOMEZ, JUAN CARLOS|2000,0000|420,0000|2420,0000", "20/11/2026|FA A|2|GOMEZ, JUAN CARLOS|300,0000|63,0000|363,0000"},
                     Impresas(visto.Item3, "FECHA", "DESCRIPCION_CORTA_TIPO_COMPROBANTE", "NUMERO2", "NOMBRE", "MONTO_GRAVADO", "MONTO_IVA", "MONTO_TOTAL"))
        ' Sale 2 on account: the Excel by sale condition gives its first sheet (cash) sale 1 alone.
        SueldosTests.Ejecutar("UPDATE LI_VENTAS_FACTURAS SET CONDICION_VENTA = 2 WHERE REGISTRO_CUIT = @C AND REGISTRO = @P0", venta2)
        EnMenuLI("ListadosFacturasVentaToolStripMenuItem",
                 Sub(f)
                     ' The tab is selected before exporting, because the spreadsheet export
                     ' follows the selected tab.
                     Buscar(Of TabControl)(f, "tc").SelectedIndex = 4
                     SueldosTests.Exportar(f, "ExcelToolStripButton")
                 End Sub,
                 AddressOf SueldosTests.Guardar)
        Dim hoja() As String = SueldosTests.Libro("FACTURACION POR CONDICION DE VENTA")
        ' hoja(4) heads the first section. Its last line sums sale 1 alone: 2000 net, 420 tax,
        ' 2420 total.
        Assert.Equal({"CONTADO", "2000|0|0|420|0|0|0|0|0|0|0|2420"}, {hoja(4), hoja.Last})
    End Sub

    <Fact>
    Public Sub ListadoDePersonasMuestraLosClientesConVentas()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        ' The purchase adds GOMEZ to the people.
        Compra(101, 1000D)
        Venta(1, 2000D)
        Dim venta2 As Integer = Venta(2, 300D)
        ' Both people are inserted, and the second sale reassigned, in one transaction that
        ' commits or fails as a whole.
        ContabilidadTests.Transaccion(Sub(tr)
                        oLI_TABLA_PERSONAS.INSERT(tr, "ALFA SA", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, mLI_TIPOS.LI_TiposCondicionIIBBENUM.Inscripto, mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, "30500010912", "", "", "", "", "", "", "", 901, "")
                        oLI_TABLA_PERSONAS.INSERT(tr, "BETA SRL", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, mLI_TIPOS.LI_TiposCondicionIIBBENUM.Inscripto, mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, "30712345671", "", "", "", "", "", "", "", 901, "")
                        ' The second sale goes to ALFA SA; BETA SRL buys nothing.
                        Using cm As New SqlCommand("UPDATE LI_VENTAS_FACTURAS SET NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO, NOMBRE = @NOMBRE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", tr.Connection, tr)
                            cm.Parameters.AddWithValue("@NUMERO_DOCUMENTO", "30500010912")
                            cm.Parameters.AddWithValue("@NOMBRE", "ALFA SA")
                            cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            cm.Parameters.AddWithValue("@REGISTRO", venta2)
                            cm.ExecuteNonQuery()
                        End Using
                    End Sub)
        Dim filas As List(Of String) = Nothing, registros As String = Nothing
        EnMenuLI("ListadosPersonasToolStripMenuItem",
                 Sub(f) PulsarMenu(f, "PantallaToolStripButton"),
                 Sub(p)
                     ' Name, document type and number of each listed person.
                     filas = Grilla(p, 3)
                     registros = Etiqueta(p, "RegistrosToolStripStatusLabel")
                     p.Close()
                 End Sub)
        ' The listing is of customers: people with sales of this company; BETA SRL, with none, is left out.
        Assert.Equal({"GOMEZ, JUAN CARLOS|CUIT|20123456786", "ALFA SA|CUIT|30500010912"}, filas)
        ' The status label counts only the two customers, not the three people stored.
        Assert.Equal("REGISTROS: 2", registros)
    End Sub

    <Fact>
    Public Sub RetencionesPracticadasDeIVASeExportanATxt()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        ContabilidadTests.Transaccion(Sub(tr)
                        ' Two withholdings of 600 and 300, on bases of 10000 and 5000, dated
                        ' within the range typed below.
                        oLI_RETENCIONES_PRACTICADAS_IVA.INSERT(tr, 2026, 11, 1, #11/3/2026#, "00010000101", 12100D, 767, 1, 10000D, #11/4/2026#, 1, 0, 600D, 0, #10/1/2026#, 80, "20123456786", "")
                        oLI_RETENCIONES_PRACTICADAS_IVA.INSERT(tr, 2026, 11, 1, #11/8/2026#, "00010000102", 6050D, 767, 1, 5000D, #11/9/2026#, 1, 0, 300D, 0, #10/1/2026#, 80, "30500010912", "")
                    End Sub)
        ' The export is saved under this fixed path, which replaces the name the save dialog
        ' suggests.
        Dim archivo As String = Path.Combine(oConfiguracionPATHs.PATH_ACTUAL, "RETENCIONES.TXT")
        Dim filas As List(Of String) = Nothing, total As String = Nothing, impreso As New List(Of String)
        EnMenuLI("ListadosRetencionesPracticadasIVAToolStripMenuItem",
                 Sub(f)
                     Poner(f, "txtFecha_desde", "01/11/2026")
                     Poner(f, "txtFecha_hasta", "30/11/2026")
                     ' Exporting opens the save dialog, which the next step answers. The grid and
                     ' total are read after that dialog closes.
                     PulsarMenu(f, "ExportraToolStripButton2")
                     filas = Grilla(f, 6)
                     total = Buscar(Of Control)(f, "txtTotal").Text
                     PulsarMenu(f, "ImpresoraToolStripButton")
                 End Sub,
                 Sub(d)
                     ' The suggested file name starts with the typed range as yyyyMMdd-yyyyMMdd.
                     ' The combo box that shows it is the one that takes the name.
                     Todos(d).OfType(Of ComboBox).First(Function(c) c.Text.StartsWith("RETENCIONES_IVA_PAGADAS_20261101-20261130")).Text = archivo
                     ' The caption is matched in English or Spanish, with the "&" mnemonic
                     ' removed.
                     Todos(d).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save" OrElse b.Text.Replace("&", "") = "Guardar").PerformClick()
                 End Sub,
                 SueldosTests.Visor(impreso))
        Assert.Equal({"Proceso concluído."}, Mensajes)
        ' The grid shows the days without a leading zero, so 04/11/2026 reads 4/11/2026.
        Assert.Equal({"11/2026|4/11/2026|01|3/11/2026|00010000101|12.100,00", "11/2026|9/11/2026|01|8/11/2026|00010000102|6.050,00"}, filas)
        ' 600 + 300 = 900.
        Assert.Equal("900,00", total)
        ' Voucher type, date, number, amount, tax 767, regime, operation, base, withholding date, condition, suspended, amount, exclusion, bulletin date, document.
        Assert.Equal({"0103/11/20260000000010000101        12100.007677671      10000.0004/11/2026010        600.00  0.0001/10/20268020123456786" & Space(23),
                      "0108/11/20260000000010000102         6050.007677671       5000.0009/11/2026010        300.00  0.0001/10/20268030500010912" & Space(23)}, File.ReadAllLines(archivo))
        ' The printed report is of the active period: its two withholdings (date, voucher code, number and date, document, base, amount).
        Assert.Contains("ANIO = 2026", impreso)
        ' The report's parameters come from the active period, not from the typed dates.
        Assert.Contains("MES = 11", impreso)
        ' Only lines containing "|" are report rows. Parameter lines such as "MES = 11" are left
        ' out.
        Assert.Equal({"4/11/2026|1|00010000101|3/11/2026|20123456786||10000,0000|600,0000",
                      "9/11/2026|1|00010000102|8/11/2026|30500010912||5000,0000|300,0000"}, impreso.Where(Function(l) l.Contains("|")))
    End Sub

    <Fact>
    Public Sub NumeracionDeHojasDeComprasEnElVisor()
        IniciarPrograma()
        AltaCuit()
        Dim hojas As DataTable = Nothing, texto As String = Nothing
        EnMenuLI("ListadosNumeracionHojasComprasToolStripMenuItem",
                 Sub(f)
                     ' The range is inclusive, so 5 to 6 gives two sheets.
                     Poner(f, "txtNumero_pagina_desde", "5")
                     Poner(f, "txtNumero_pagina_hasta", "6")
                     PulsarMenu(f, "ImpresoraToolStripButton")
                     ' The viewer opens modeless: it is read before the menu closes.
                     Dim v As Form = Application.OpenForms.OfType(Of frmReportesViewer).Single
                     Dim crv As Control = Buscar(Of Control)(v, "crv")
                     hojas = CType(Todos(crv).OfType(Of DataGridView).First.DataSource, DataTable)
                     texto = String.Join(vbLf, Todos(crv).OfType(Of TextBox).Select(Function(t) t.Text))
                     v.Close()
                 End Sub)
        ' One row a sheet, headed with the company.
        Assert.Equal({5, 6}, hojas.AsEnumerable.Select(Function(r) CInt(r("PAGINA"))))
        Assert.Contains("NOMBRE_EMPRESA = EMPRESA PRUEBA SA", texto)
        Assert.Contains("CUIT = 30712345671", texto)
    End Sub

    ''' <summary>Mono's folder dialog form keeps its FolderBrowserDialog as "owner": the folder chosen is carpeta.</summary>
    Public Shared Sub ElegirCarpeta(dialogo As Form, carpeta As String)
        ' GetType returns Nothing where this nested type does not exist, and the chained calls
        ' would then throw. The dialog's form keeps its FolderBrowserDialog in the non-public
        ' "owner" field.
        Dim d As Object = GetType(CommonDialog).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm").GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialogo)
        CType(d, FolderBrowserDialog).SelectedPath = carpeta
        ' Setting DialogResult on the modal form closes it and returns OK to the caller, which
        ' then reads SelectedPath.
        dialogo.DialogResult = DialogResult.OK
    End Sub

End Class
