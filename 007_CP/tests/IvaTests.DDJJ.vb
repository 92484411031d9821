Imports System.Data.SqlClient
Imports System.Reflection
Imports GalteMex

''' <summary>
''' Listados > DDJJ - Ingresos Brutos (L20) and DDJJ - SIFERE (L22), from their trees of returns.
''' </summary>
Partial Public Class IvaTests

    ''' <summary>
    ''' The node's double-click, as a user opens a return from the tree.
    ''' </summary>
    Private Shared Sub AbrirNodo(f As Form, nombre As String)
        Dim tv As TreeView = Buscar(Of TreeView)(f, "tv")
        Dim nodo As TreeNode = tv.Nodes.Find(nombre, True).Single
        f.GetType.GetMethod("tv_NodeMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {tv, New TreeNodeMouseClickEventArgs(nodo, MouseButtons.Left, 2, 0, 0)})
    End Sub

    <Fact>
    Public Sub DDJJIngresosBrutosResumenPorActividad()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' The period's rates for its activity, as Movimientos > Períodos > Actividades saves them.
            oLI_PERIODOS_ACTIVIDADES.UPDATE(tr, 2026, 11, 1, mLI_TIPOS.LI_TiposRegimenIIBBENUM.Local, 3.5D, 5D)
            tr.Commit()
        End Using
        Venta(1, 2000D)
        Venta(2, 1000D)
        Dim resumen As New List(Of String), detalle As Integer, aIngresar As String = Nothing, impreso As String = Nothing
        EnMenuLI("ListadosDDJJIngresosBrutosToolStripMenuItem",
                 Sub(f) AbrirNodo(f, "NodoFacturacion"),
                 Sub(g)
                     For Each r As DataGridViewRow In Buscar(Of DataGridView)(g, "dg1").Rows
                         Dim fila As DataRowView = CType(r.DataBoundItem, DataRowView)
                         resumen.Add(String.Format("{0} {1:0.00} {2:0.00}", r.Cells("dgc1Descripcion").Value, fila("TOTAL_NETO"), fila("TOTAL_IMPUESTO")))
                     Next
                     detalle = Buscar(Of DataGridView)(g, "dg2").Rows.Count
                     aIngresar = Buscar(Of Control)(g, "txtImporte_a_ingresar").Text
                     PulsarMenu(g, "ImpresoraToolStripButton")
                     Dim visor As Form = Application.OpenForms.OfType(Of frmReportesViewerConResumen).Single
                     Dim crv As Control = CType(visor.GetType.GetProperty("crv2", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(visor), Control)
                     impreso = Todos(crv).OfType(Of TextBox).First.Text
                     visor.Close()
                     g.Close()
                 End Sub)
        Assert.Equal({"ACTIVIDAD UNICA 3000,00 105,00", "TOTAL 3000,00 105,00"}, resumen)
        Assert.Equal(2, detalle)
        Assert.Equal("105,00", aIngresar)
        Assert.Contains("ANIO = 2026", impreso)
    End Sub

    <Fact>
    Public Sub DDJJSifereDatosComunesYPercepcionesSufridas()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        Dim compras() As Integer = {Compra(101, 1000D), Compra(102, 500D)}
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' Buenos Aires (904) is one of the company's jurisdictions of the multilateral agreement.
            oLI_TABLA_JURISDICCIONES_CM.INSERT(tr, 904, mLI_TIPOS.LI_TiposJurisdiccionCMENUM.CoeficienteUnificado)
            oLI_COMPRAS_FACTURAS_IMPUESTOS.INSERT(tr, compras(0), 1, mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB, "PERCEPCION IIBB", 904S, "", 30D)
            oLI_COMPRAS_FACTURAS_IMPUESTOS.INSERT(tr, compras(1), 1, mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB, "PERCEPCION IIBB", 904S, "", 15.5D)
            tr.Commit()
        End Using
        Dim comunes As String = Nothing, filas As Integer, total As String = Nothing
        EnMenuLI("ListadosDDJJSIFEREToolStripMenuItem",
                 Sub(f)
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

End Class
