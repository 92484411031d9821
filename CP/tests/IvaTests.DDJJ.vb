Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports GalteMex

''' <summary>
''' Listados > DDJJ - Ingresos Brutos (L20), DDJJ - SIFERE (L22) and DDJJ - Agentes Ingresos Brutos, from their trees of returns.
''' </summary>
Partial Public Class IvaTests

    ''' <summary>
    ''' The node's double-click, as a user opens a return from the tree.
    ''' </summary>
    Private Shared Sub AbrirNodo(f As Form, nombre As String)
        ' Find with searchAllChildren True matches node names through the whole tree, and Single
        ' throws on zero or several matches. The private handler is invoked with a left-button
        ' double-click at 0,0.
        Dim tv As TreeView = Buscar(Of TreeView)(f, "tv")
        Dim nodo As TreeNode = tv.Nodes.Find(nombre, True).Single
        f.GetType.GetMethod("tv_NodeMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {tv, New TreeNodeMouseClickEventArgs(nodo, MouseButtons.Left, 2, 0, 0)})
    End Sub

    <Fact>
    Public Sub DDJJIngresosBrutosResumenPorActividad()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        ' Compra returns the purchase's record number, which the UPDATE below uses to find the
        ' invoice.
        Dim factura As Integer = Compra(101, 1000D)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The rate update, the direct SQL and the insert share one transaction, and none of
            ' them is visible to the forms until Commit.
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' The period's rates for its activity, as Movimientos > Períodos > Actividades saves them.
            oLI_PERIODOS_ACTIVIDADES.UPDATE(tr, 2026, 11, 1, mLI_TIPOS.LI_TiposRegimenIIBBENUM.Local, 3.5D, 5D)
            ' A perception suffered on the purchase and a withholding suffered, both of Córdoba (904).
            Using cm As New SqlCommand("UPDATE LI_COMPRAS_FACTURAS SET IMPORTE_PERCEPCION_IIBB = @IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn, tr)
                cm.Parameters.AddWithValue("@IMPORTE", 30D)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@REGISTRO", factura)
                cm.ExecuteNonQuery()
            End Using
            oLI_RETENCIONES_SUFRIDAS_IIBB.INSERT(tr, 2026, 11, #11/12/2026#, "ALFA SA", "30500010912", "CALLE 2", "555", 1, 904, 4000D, 40D)
            tr.Commit()
        End Using
        ' Two sales of 2000 and 1000 make the 3000,00 net in the summary; at the 3.5 rate set
        ' above the tax is 105,00.
        Venta(1, 2000D)
        Venta(2, 1000D)
        Dim resumen As New List(Of String), detalle As List(Of String) = Nothing, aIngresar As String = Nothing, impreso As String = Nothing
        Dim percepciones As List(Of String) = Nothing, retenciones As List(Of String) = Nothing
        EnMenuLI("ListadosDDJJIngresosBrutosToolStripMenuItem",
                 Sub(f)
                     AbrirNodo(f, "NodoFacturacion")
                     ' The tree form is re-enabled before each further node is opened, since it
                     ' stays disabled after the return's dialog closes.
                     f.Enabled = True
                     AbrirNodo(f, "NodoPercepcionesSufridas")
                     f.Enabled = True
                     AbrirNodo(f, "NodoRetencionesSufridas")
                 End Sub,
                 Sub(g)
                     For Each r As DataGridViewRow In Buscar(Of DataGridView)(g, "dg1").Rows
                         ' The totals are read from the bound DataRowView rather than the cells,
                         ' so they are formatted here to two decimals independently of the grid.
                         Dim fila As DataRowView = CType(r.DataBoundItem, DataRowView)
                         resumen.Add(String.Format("{0} {1:0.00} {2:0.00}", r.Cells("dgc1Descripcion").Value, fila("TOTAL_NETO"), fila("TOTAL_IMPUESTO")))
                     Next
                     detalle = Grilla(g, 12, "dg2")
                     aIngresar = Buscar(Of Control)(g, "txtImporte_a_ingresar").Text
                     PulsarMenu(g, "ImpresoraToolStripButton")
                     ' The print button opens a report viewer, and Single requires exactly one to
                     ' be open. Its crv2 property is read by reflection, and the first TextBox
                     ' under it carries the report's text.
                     Dim visor As Form = Application.OpenForms.OfType(Of frmReportesViewerConResumen).Single
                     Dim crv As Control = CType(visor.GetType.GetProperty("crv2", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(visor), Control)
                     impreso = Todos(crv).OfType(Of TextBox).First.Text
                     visor.Close()
                     g.Close()
                 End Sub,
                 Sub(p)
                     percepciones = Grilla(p, 9)
                     p.Close()
                 End Sub,
                 Sub(r)
                     retenciones = Grilla(r, 9)
                     r.Close()
                 End Sub)
        ' Net 3000,00 at 3.5 % gives 105,00, for the activity and for the total alike.
        Assert.Equal({"ACTIVIDAD UNICA 3000,00 105,00", "TOTAL 3000,00 105,00"}, resumen)
        ' The grids show their rows' values: the activity's sales with their tax, the purchase's perception, the withholding.
        Assert.Equal({"20/11/2026|FACTURA A|00001|00000001|CUIT|20123456786|GOMEZ, JUAN CARLOS|INSCRIPTO|10|CONCEPTO UNICO|2.000,00|70,00",
                      "20/11/2026|FACTURA A|00001|00000002|CUIT|20123456786|GOMEZ, JUAN CARLOS|INSCRIPTO|10|CONCEPTO UNICO|1.000,00|35,00"}, detalle)
        Assert.Equal({"|10/11/2026|FACTURA A|00001|00000101|20123456786|GOMEZ, JUAN CARLOS|CÓRDOBA|30,00"}, percepciones)
        Assert.Equal({"|12/11/2026|ALFA SA|30500010912|CALLE 2|CÓRDOBA|555|4.000,00|40,00"}, retenciones)
        Assert.Equal("75,00", aIngresar)
        Assert.Contains("ANIO = 2026", impreso)
        ' One more sale makes the activity's tax an exact half cent: 3679 at 3.5 % is 128.765, rounded up.
        Venta(3, 679D)
        ' The list is cleared so that it only holds the second reading, after the third sale.
        resumen.Clear()
        EnMenuLI("ListadosDDJJIngresosBrutosToolStripMenuItem",
                 Sub(f) AbrirNodo(f, "NodoFacturacion"),
                 Sub(g)
                     For Each r As DataGridViewRow In Buscar(Of DataGridView)(g, "dg1").Rows
                         resumen.Add(String.Format("{0} {1:0.00}", r.Cells("dgc1Descripcion").Value, CType(r.DataBoundItem, DataRowView)("TOTAL_IMPUESTO")))
                     Next
                     g.Close()
                 End Sub)
        Assert.Equal({"ACTIVIDAD UNICA 128,77", "TOTAL 128,77"}, resumen)
    End Sub

    <Fact>
    Public Sub DDJJSifereDatosComunesYPercepcionesSufridas()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        ' Two purchases of 1000 and 500 each receive a perception below, so the grid shows two
        ' rows.
        Dim compras() As Integer = {Compra(101, 1000D), Compra(102, 500D)}
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' Buenos Aires (904) is one of the company's jurisdictions of the multilateral agreement.
            oLI_TABLA_JURISDICCIONES_CM.INSERT(tr, 904, mLI_TIPOS.LI_TiposJurisdiccionCMENUM.CoeficienteUnificado)
            oLI_COMPRAS_FACTURAS_IMPUESTOS.INSERT(tr, compras(0), 1, mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB, "PERCEPCION IIBB", 904S, "", 30D)
            ' The perceptions are 30 and 15.5, which make the 45,50 total asserted below.
            oLI_COMPRAS_FACTURAS_IMPUESTOS.INSERT(tr, compras(1), 1, mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB, "PERCEPCION IIBB", 904S, "", 15.5D)
            tr.Commit()
        End Using
        Dim comunes As String = Nothing, filas As Integer, total As String = Nothing
        EnMenuLI("ListadosDDJJSIFEREToolStripMenuItem",
                 Sub(f)
                     ' The common-data node opens a report viewer, handled by the second lambda,
                     ' and the perceptions node opens a grid, handled by the third.
                     AbrirNodo(f, "NodoDatosComunes")
                     f.Enabled = True
                     AbrirNodo(f, "NodoPercepcionesSufridas")
                 End Sub,
                 Sub(visor)
                     Dim crv As Control = CType(visor.GetType.GetProperty("crv1", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(visor), Control)
                     comunes = Todos(crv).OfType(Of TextBox).First.Text
                     visor.Close()
                 End Sub,
                 Sub(g)
                     filas = Buscar(Of DataGridView)(g, "dg").Rows.Count
                     total = Buscar(Of Control)(g, "txtTotal").Text
                     g.Close()
                 End Sub)
        Assert.Contains("MES = 11", comunes)
        Assert.Equal(2, filas)
        Assert.Equal("45,50", total)
    End Sub

    <Fact>
    Public Sub DDJJAgentesIIBBPercepcionesPracticadasMisiones()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        ' Venta returns each sale's record number, which ties the perceptions to their invoices.
        Dim ventas() As Integer = {Venta(1, 2000D), Venta(2, 1000D)}
        ContabilidadTests.Transaccion(Sub(tr)
                        ' Misiones (914) perceptions on both sales, neither with an associated voucher.
                        oLI_VENTAS_FACTURAS_IMPUESTOS.INSERT(tr, ventas(0), 1, mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB, "PERCEPCION IIBB", 914S, "", 2000D, 2.5F, 50D)
                        oLI_VENTAS_FACTURAS_IMPUESTOS.INSERT(tr, ventas(1), 1, mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB, "PERCEPCION IIBB", 914S, "", 1000D, 2.5F, 25D)
                        ' A company of Misiones, whose listing offers the agents' file.
                        Using cm As New SqlCommand("UPDATE TABLA_CUITS SET CODIGO_PROVINCIA = @CODIGO_PROVINCIA WHERE REGISTRO = @REGISTRO", tr.Connection, tr)
                            cm.Parameters.AddWithValue("@CODIGO_PROVINCIA", 914)
                            cm.Parameters.AddWithValue("@REGISTRO", REGISTRO_CUIT)
                            cm.ExecuteNonQuery()
                        End Using
                    End Sub)
        Dim filas As List(Of String) = Nothing, total As String = Nothing
        EnMenuLI("ListadosDDJJAgentesIngresosBrutosToolStripMenuItem",
                 Sub(f) AbrirNodo(f, "NodoPercepcionesPracticadas"),
                 Sub(p)
                     filas = Grilla(p, 11)
                     total = Buscar(Of Control)(p, "txtTotal").Text
                     ' The export asks for a folder; the third lambda answers with the current
                     ' data path, and the file is read from there.
                     PulsarMenu(p, "ExportarLocalesToolStripButton1")
                     p.Close()
                 End Sub,
                 Sub(d) ElegirCarpeta(d, oConfiguracionPATHs.PATH_ACTUAL))
        ' The first column is a check box, shown as True for both perceptions.
        Assert.Equal({"True|1|20/11/2026|00001|FACTURA A|00000001|20123456786|GOMEZ, JUAN CARLOS|2.000,00|2,50|50,00",
                      "True|2|20/11/2026|00001|FACTURA A|00000002|20123456786|GOMEZ, JUAN CARLOS|1.000,00|2,50|25,00"}, filas)
        Assert.Equal("75,00", total)
        Assert.Equal({"Proceso concluído."}, Mensajes)
        ' Date, type, point of sale and number, name, CUIT, base, rate; no associated voucher.
        Assert.Equal({"20-11-2026,FA_A,0000100000001,GOMEZ JUAN CARLOS,20-12345678-6,2000.00,2.50,,,,",
                      "20-11-2026,FA_A,0000100000002,GOMEZ JUAN CARLOS,20-12345678-6,1000.00,2.50,,,,"},
                     File.ReadAllLines(Path.Combine(oConfiguracionPATHs.PATH_ACTUAL, "INGRESOS_BRUTOS_PERCEPCIONES_PRACTICADAS_2026_11.txt")))
    End Sub

End Class
