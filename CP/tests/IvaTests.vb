Imports System.Data.SqlClient
Imports System.Reflection
Imports GalteMex

''' <summary>
''' The VAT and gross-income module (frmLI_Menu), opened from frmIniciar as a user opens it.
''' </summary>
Public Class IvaTests

    ''' <summary>
    ''' A company as frmArchivos_admin_cuits_grabar adds one: the row and its default activity, concept,
    ''' area and partition; it becomes the active company.
    ''' </summary>
    Public Shared Sub AltaCuit()
        ' All five rows are written on one connection and one transaction.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' The returned register becomes REGISTRO_CUIT, the active company. The tests' later
            ' queries filter on it.
            REGISTRO_CUIT = oTABLA_CUIT.INSERT(tr, "EMPRESA PRUEBA SA", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, "30712345671", "", "", "", "", #1/1/2020#, "COMERCIO", "CALLE 1", "CORDOBA", "5000", 4, mLI_TIPOS.LI_TiposPersonaEnum.Juridica, 0, Integer.MinValue)
            oLI_TABLA_ACTIVIDADES.INSERT(tr, "ACTIVIDAD UNICA", mLI_TIPOS.LI_TiposRegimenIIBBENUM.Local, 0, 0, "")
            ' Concept code "10" is the code that the items of Compra and Venta and the import
            ' parameters use.
            oLI_TABLA_CONCEPTOS.INSERT(tr, "10", "CONCEPTO UNICO", mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100, Integer.MinValue, mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.VentaCosasMuebles, mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM.CompraBienesExeptoBienesUso, "", "")
            oSJ_TABLA_AREAS.INSERT(tr, 1, "AREA 1")
            oSJ_TABLA_AREAS_PARTICIONES.INSERT(tr, 1, 1, "PARTICION 1")
            ' If any insert throws, nothing is committed. Disposing the connection then discards
            ' the open transaction.
            tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' frmIniciar's "Liquidación de IVA && IIBB" button opens frmLI_Menu for the company; the menu item
    ''' opens its form, which the first step gets; the other steps answer the dialogs it opens. The menu
    ''' and frmIniciar close after the first step.
    ''' </summary>
    Public Shared Sub EnMenuLI(menu As String, formulario As Action(Of Form), ParamArray dialogos() As Action(Of Form))
        ' A job's refused licence check leaves its licence type set for the process; each test starts behind the gate.
        oDatosLicencia.TIPO_CONTOL_LICENCIA = ""
        ' Three fixed steps come before the caller's dialogs. The first answers frmIniciar, the
        ' second answers the menu, and the third answers the form the menu item opens.
        Dim pasos As New List(Of Action(Of Form)) From {
            Sub(f)
                ' The button opens the menu. frmIniciar is then closed, and the next step answers
                ' the menu.
                PulsarMenu(f, "IniciarLIToolStripButton1")
                f.Close()
            End Sub,
            Sub(f) PulsarMenu(f, menu),
            Sub(f)
                ' The menu is taken before the form closes, so it can still be re-enabled and
                ' closed in Finally.
                Dim menuLI As Form = f.MdiParent
                Try
                    ' Finally closes the form and the menu even when a step's assertion throws, so
                    ' no window is left open for the next test.
                    formulario(f)
                Finally
                    f.Close()
                    ' Mono leaves a form disabled after a modal dialog it opened hides.
                    menuLI.Enabled = True
                    menuLI.Close()
                End Try
            End Sub}
        ' The caller's dialog steps follow in the order their forms open.
        pasos.AddRange(dialogos)
        ' frmIniciar is shown modally, and Responder gets every step in order.
        Responder(Sub()
                      Using f As New frmIniciar
                          f.ShowDialog()
                      End Using
                  End Sub, pasos.ToArray)
        ' Mono's finalizer of a dialog left undisposed fails once its owner's resources are gone: finalize them now.
        GC.Collect()
        ' This blocks until the finalizers queued by GC.Collect have run, so they cannot fail
        ' later during another test.
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>
    ''' Movimientos > Períodos > Nuevo: the period is saved and, answered Yes, activated.
    ''' </summary>
    Public Shared Sub NuevoPeriodo(periodo As String)
        ' NuevoToolStripButton1 opens the entry form g. cmdGrabar saves the period, and the answer
        ' that activates it follows from there.
        EnMenuLI("MovimientosPeriodosToolStripMenuItem",
                 Sub(f) PulsarMenu(f, "NuevoToolStripButton1"),
                 Sub(g)
                     Poner(g, "txtPeriodo", periodo)
                     ' The value is passed as a Byte. Elegir instead compares through CInt.
                     Buscar(Of ComboBox)(g, "txtCondicion_iva").SelectedValue = CByte(mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto)
                     Pulsar(g, "cmdGrabar")
                 End Sub)
    End Sub

    ''' <summary>
    ''' Types texto into the named box (TextBox, MaskedTextBox or editable ComboBox).
    ''' </summary>
    Public Shared Sub Poner(f As Form, nombre As String, texto As String)
        Buscar(Of Control)(f, nombre).Text = texto
    End Sub

    ''' <summary>
    ''' The ComboBox entry whose value is valor, as a user picks it.
    ''' </summary>
    Public Shared Sub Elegir(f As Form, nombre As String, valor As Integer)
        Dim c As ComboBox = Buscar(Of ComboBox)(f, nombre)
        ' Each entry is selected in turn as a user would pick it, so the selection handlers run
        ' for every entry passed over.
        For i As Integer = 0 To c.Items.Count - 1
            c.SelectedIndex = i
            ' DBNull values are skipped. The loop stops with the matching entry selected.
            If Not IsDBNull(c.SelectedValue) AndAlso CInt(c.SelectedValue) = valor Then Exit Sub
        Next
        ' With no match, the last entry stays selected. An empty list throws at once.
        Throw New Exception(nombre & ": no entry " & valor)
    End Sub

    ''' <summary>
    ''' A purchase invoice A of 11/2026 with one 21% item, saved as cmdGrabar of
    ''' frmMovimientos_compras_facturas_grabar saves it once the licence check has passed.
    ''' </summary>
    Public Shared Function Compra(numero As Integer, gravado As Decimal) As Integer
        Dim ds As New DataSetLI_COMPRAS_FACTURAS
        ' 1000 gives 210, 500 gives 105 and 300 gives 63. Math.Round uses banker's rounding at
        ' midpoints.
        Dim iva As Decimal = Math.Round(gravado * 0.21D, 2)
        Dim r = ds.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow
        r.RENGLON = 1 : r.CODIGO = "10" : r.DESCRIPCION = "CONCEPTO UNICO"
        r.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100 : r.PORCENTAJE_IVA = 21
        r.IMPORTE_GRAVADO = gravado : r.IMPORTE_EXENTO = 0 : r.IMPORTE_NO_GRAVADO = 0
        ' All of the tax is computable. The total is net plus tax, for example 1000 + 210 = 1210.
        r.IMPORTE_IVA = iva : r.IMPORTE_IVA_COMPUTABLE = iva : r.IMPORTE_TOTAL = gravado + iva
        r.TIPO_CREDITO_FISCAL_IVA = mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM.CompraBienesExeptoBienesUso
        ds.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(r)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' Assigning to the function's name sets its return value, the register INSERT returns.
            ' The header repeats the item's net, tax and total, dated #11/10/2026#.
            Compra = oLI_COMPRAS_FACTURAS.INSERT(tr, 2026, 11, #11/10/2026#, #11/10/2026#, 5, 1, "A", 1, numero, mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto,
                                                 mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, "20123456786", "GOMEZ, JUAN CARLOS", 904, "", mLI_TIPOS.LI_TiposCondicionVentaENUM.Contado,
                                                 gravado, 0, 0, iva, iva, 0, 0, 0, 0, 0, 0, 0, gravado + iva, "", Short.MinValue, "", "", 0, mLI_TIPOS.LI_TiposCargaENUM.ManualUsuario, False, ds, 0)
            ' The person is added only when missing, so repeated calls to Compra do not duplicate
            ' it.
            If Not oLI_TABLA_PERSONAS.EXISTE(mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, "20123456786") Then
                oLI_TABLA_PERSONAS.INSERT(tr, "GOMEZ, JUAN CARLOS", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, mLI_TIPOS.LI_TiposCondicionIIBBENUM.Inscripto, mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, "20123456786", "", "", "", "", "", "", "", 904, "")
            End If
            tr.Commit()
        End Using
    End Function

    <Fact>
    Public Sub FacturasDeCompra()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        ' Answering Yes when saving the period makes 11 the active month.
        Assert.Equal(11, LI_MES_ACTIVADO)
        Compra(101, 1000D)
        Compra(102, 500D)
        Dim total As String = Nothing, leido As String = Nothing
        Dim mensajesGrabar As New List(Of String)
        EnMenuLI("MovimientosFacturasCompraToolStripMenuItem",
                 Sub(f)
                     ' The total is read before any change: 1210 + 605 = 1815.
                     total = f.Controls.OfType(Of StatusStrip).SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)).First(Function(i) i.Name = "TotalToolStripStatusLabel2").Text
                     ' This opens the new-invoice form. Re-enabling the list, as in EnMenuLI, lets
                     ' the next menu button act.
                     PulsarMenu(f, "NuevoToolStripButton1")
                     f.Enabled = True
                     Dim dg As DataGridView = Buscar(Of DataGridView)(f, "dg")
                     ' A visible cell of row 0 is made current, so Modificar opens the first
                     ' invoice, 1210 in total.
                     dg.CurrentCell = dg.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                     PulsarMenu(f, "ModificarToolStripButton1")
                 End Sub,
                 Sub(g)
                     ' A new invoice: without the supplier's name it is refused; complete, it stops at the licence check.
                     Poner(g, "txtFecha", "15/11/2026")
                     Poner(g, "txtFecha_contable", "15/11/2026")
                     Poner(g, "txtNumero1", "00001")
                     Poner(g, "txtNumero2", "00000103")
                     Elegir(g, "txtDescripcion_tipo_comprobante", 5)
                     Elegir(g, "txtTipo_documento", mLI_TIPOS.LI_TiposDocumentoENUM.CUIT)
                     Poner(g, "txtNumero_documento", "20123456786")
                     Elegir(g, "txtTipo_condicion_iva", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto)
                     Elegir(g, "txtCodigo_jurisdiccion", 904)
                     Buscar(Of ComboBox)(g, "txtCondicion_venta").SelectedIndex = 0
                     ' The first save lacks the name. The messages up to this point are copied
                     ' before more arrive.
                     Pulsar(g, "cmdGrabar")
                     mensajesGrabar.AddRange(Mensajes)
                     Poner(g, "txtNombre", "GOMEZ, JUAN CARLOS")
                     ' With the name filled in, the save reaches the licence check and still
                     ' stores nothing.
                     Pulsar(g, "cmdGrabar")
                     g.Enabled = True
                     Pulsar(g, "cmdCancelar")
                 End Sub,
                 Sub(h) h.Close(),
                 Sub(g)
                     leido = Buscar(Of Control)(g, "txtImporte_total").Text
                     g.Close()
                 End Sub)
        ' Single means the missing name was the only complaint at the first save.
        Assert.Equal("Indique el nombre o razón social.", mensajesGrabar.Single)
        Assert.Contains("No podrá continuar hasta configurar la llave.", Mensajes)
        ' Two means neither attempt added an invoice.
        Assert.Equal(2L, oLI_COMPRAS_FACTURAS.SELECT_COUNT)
        Assert.Equal("1.815,00", total)
        Assert.Equal("1.210,00", leido)
    End Sub

    ''' <summary>
    ''' A sales invoice A of 11/2026 from point of sale 1 with one 21% item, made through oLI_VENTAS_FACTURAS as
    ''' cmdGrabar of frmLI_Movimientos_ventas_facturacion_grabar makes it once the licence check has passed.
    ''' </summary>
    Public Shared Function Venta(numero As Integer, gravado As Decimal) As Integer
        Dim ds As New DataSetLI_VENTAS_FACTURAS
        ' 2000 gives 420 and 300 gives 63, rounded as in Compra.
        Dim iva As Decimal = Math.Round(gravado * 0.21D, 2)
        Dim r = ds.VENTAS_FACTURAS_ITEMS.NewVENTAS_FACTURAS_ITEMSRow
        r.RENGLON = 1 : r.CODIGO = "10" : r.DESCRIPCION = "CONCEPTO UNICO"
        r.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100 : r.PORCENTAJE_IVA = 21
        r.IMPORTE_GRAVADO = gravado : r.IMPORTE_EXENTO = 0 : r.IMPORTE_NO_GRAVADO = 0
        r.IMPORTE_IVA = iva : r.IMPORTE_TOTAL = gravado + iva : r.REGISTRO_ACTIVIDAD = 1
        r.TIPO_DEBITO_FISCAL_IVA = mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.VentaCosasMuebles
        r.TIPO_TRATAMIENTO_FISCAL_CM = mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM.Normal
        ds.VENTAS_FACTURAS_ITEMS.AddVENTAS_FACTURAS_ITEMSRow(r)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' numero is passed twice, as the first and the last number of the range, which the
            ' form's txtNumero2 and txtNumero2_hasta hold.
            Venta = oLI_VENTAS_FACTURAS.INSERT(tr, 2026, 11, #11/20/2026#, mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, 5, "A", 1, 1, numero, numero,
                                               mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, mLI_TIPOS.LI_TiposCondicionIIBBENUM.Inscripto, mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, "20123456786",
                                               "GOMEZ, JUAN CARLOS", 904, mLI_TIPOS.LI_TiposCondicionVentaENUM.Contado, mLI_TIPOS.LI_TiposConceptoFEENUM.Producto, Nothing, Nothing, Nothing, 0, 0,
                                               gravado, 0, 0, iva, 0, 0, 0, 0, 0, 0, 0, gravado + iva, "", mLI_TIPOS.LI_TiposCargaENUM.ManualUsuario, False, ds, 0)
            tr.Commit()
        End Using
    End Function

    <Fact>
    Public Sub FacturaDeVenta()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' Point of sale 1 is stored before the sales form opens.
            oLI_TABLA_PUNTOS_VENTA.INSERT(tr, 1, 904, "10", "", Nothing, 0, 0)
            tr.Commit()
        End Using
        Venta(1, 2000D)
        Dim total As String = Nothing, leido As String = Nothing
        EnMenuLI("MovimientosFacturasVentaToolStripMenuItem",
                 Sub(f)
                     ' Only sale 1 exists: 2000 + 420 = 2420.
                     total = f.Controls.OfType(Of StatusStrip).SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)).First(Function(i) i.Name = "TotalToolStripStatusLabel2").Text
                     PulsarMenu(f, "NuevoToolStripButton1")
                     f.Enabled = True
                     Dim dg As DataGridView = Buscar(Of DataGridView)(f, "dg")
                     dg.CurrentCell = dg.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                     PulsarMenu(f, "ModificarToolStripButton1")
                 End Sub,
                 Sub(g)
                     ' The next invoice, complete, stops at the licence check.
                     Poner(g, "txtFecha", "21/11/2026")
                     Poner(g, "txtNumero1", "00001")
                     Poner(g, "txtNumero2", "00000002")
                     Poner(g, "txtNumero2_hasta", "00000002")
                     Elegir(g, "txtDescripcion_tipo_comprobante", 5)
                     Poner(g, "txtNombre", "GOMEZ, JUAN CARLOS")
                     Elegir(g, "txtTipo_documento", mLI_TIPOS.LI_TiposDocumentoENUM.CUIT)
                     Poner(g, "txtNumero_documento", "20123456786")
                     Elegir(g, "txtTipo_condicion_iva", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto)
                     Elegir(g, "txtCodigo_jurisdiccion", 904)
                     Buscar(Of ComboBox)(g, "txtCondicion_venta").SelectedIndex = 0
                     ' Saving stops at the licence check, and the entry form is then closed.
                     Pulsar(g, "cmdGrabar")
                     g.Close()
                 End Sub,
                 Sub(h) h.Close(),
                 Sub(g)
                     ' This reads the tax and total of sale 1, opened through Modificar.
                     leido = Buscar(Of Control)(g, "txtImporte_iva").Text & " " & Buscar(Of Control)(g, "txtImporte_total").Text
                     g.Close()
                 End Sub)
        Assert.Contains("No podrá continuar hasta configurar la llave.", Mensajes)
        ' The count is still 1, so the licence check kept the new invoice out.
        Assert.Equal(1L, oLI_VENTAS_FACTURAS.SELECT_COUNT)
        Assert.Equal("2.420,00", total)
        Assert.Equal("420,00 2.420,00", leido)
        ' A credit note A whose first save is rolled back is saved again from the same dataset: its item is
        ' stored with the sign of its header.
        Dim ds As New DataSetLI_VENTAS_FACTURAS
        Dim r = ds.VENTAS_FACTURAS_ITEMS.NewVENTAS_FACTURAS_ITEMSRow
        r.RENGLON = 1 : r.CODIGO = "10" : r.DESCRIPCION = "CONCEPTO UNICO"
        r.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100 : r.PORCENTAJE_IVA = 21
        r.IMPORTE_GRAVADO = 100D : r.IMPORTE_EXENTO = 0 : r.IMPORTE_NO_GRAVADO = 0 : r.IMPORTE_IVA = 21D : r.IMPORTE_TOTAL = 121D
        r.REGISTRO_ACTIVIDAD = 1 : r.TIPO_DEBITO_FISCAL_IVA = mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.VentaCosasMuebles
        r.TIPO_TRATAMIENTO_FISCAL_CM = mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM.Normal
        ds.VENTAS_FACTURAS_ITEMS.AddVENTAS_FACTURAS_ITEMSRow(r)
        Dim nota As Integer
        ' Both passes insert from the same dataset. The first pass rolls back and only the second
        ' commits.
        For Each grabar As Boolean In {False, True}
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Dim tr As SqlTransaction = cn.BeginTransaction
                ' The -1 argument sets the header's sign. All amounts are passed positive.
                nota = oLI_VENTAS_FACTURAS.INSERT(tr, 2026, 11, #11/22/2026#, mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, 9, "A", -1, 1, 3, 3,
                                                  mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, mLI_TIPOS.LI_TiposCondicionIIBBENUM.Inscripto, mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, "20123456786",
                                                  "GOMEZ, JUAN CARLOS", 904, mLI_TIPOS.LI_TiposCondicionVentaENUM.Contado, mLI_TIPOS.LI_TiposConceptoFEENUM.Producto, Nothing, Nothing, Nothing, 0, 0,
                                                  100D, 0, 0, 21D, 0, 0, 0, 0, 0, 0, 0, 121D, "", mLI_TIPOS.LI_TiposCargaENUM.ManualUsuario, False, ds, 0)
                If grabar Then tr.Commit() Else tr.Rollback()
            End Using
        Next
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlCommand("SELECT IMPORTE_TOTAL FROM LI_VENTAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@REGISTRO", nota)
                ' The item total 121 is read back as -121.
                Assert.Equal(-121D, CDec(cm.ExecuteScalar))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LibroIVAComprasEnElVisorConResumen()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        Compra(101, 1000D)
        Compra(102, 500D)
        ' An annulled purchase from a monotributista: none of its amounts goes to the screen's monotributo total.
        SueldosTests.Ejecutar("UPDATE LI_COMPRAS_FACTURAS SET ANULADO = 1, TIPO_CONDICION_IVA = 2 WHERE REGISTRO_CUIT = @C AND REGISTRO = @P0", Compra(103, 300D))
        Dim filas As DataTable = Nothing, monotributo As String = Nothing
        EnMenuLI("ListadosLibroIVAComprasToolStripMenuItem",
                 Sub(f)
                     PulsarMenu(f, "PantallaToolStripButton")
                     ' The monotributo total is read from the screen after Pantalla fills it.
                     monotributo = Buscar(Of Control)(f, "txtMonto_monotributo").Text
                     PulsarMenu(f, "ImpresoraToolStripButton")
                     Dim visor As Form = Application.OpenForms.OfType(Of frmReportesViewerConResumen).Single
                     ' crv1 is read by reflection, public or not, to reach the control that holds
                     ' the report's grid.
                     Dim crv As Control = CType(visor.GetType.GetProperty("crv1", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(visor), Control)
                     filas = CType(Todos(crv).OfType(Of DataGridView).First.DataSource, DataTable)
                     visor.Close()
                     ' Excel with an incomplete period is refused as Pantalla refuses it.
                     Poner(f, "txtPeriodo", "11/20")
                     PulsarMenu(f, "ExcelToolStripButton")
                 End Sub,
                 Sub(d) d.Close())
        ' All three purchases are printed. The annulled one adds zero: 1210 + 605 = 1815 and 210 +
        ' 105 = 315.
        Assert.Equal(3, filas.Rows.Count)
        Assert.Equal(1815D, filas.AsEnumerable.Sum(Function(r) CDec(r("MONTO_TOTAL"))))
        Assert.Equal(315D, filas.AsEnumerable.Sum(Function(r) CDec(r("MONTO_IVA_COMPUTABLE"))))
        Assert.Equal("0,00", monotributo)
        Assert.Contains("Período incorrecto.", Mensajes)
    End Sub

    ''' <summary>
    ''' Depth-first: each child comes before its own descendants and before its next sibling. The
    ''' control passed in is never yielded itself.
    ''' </summary>
    Public Shared Iterator Function Todos(c As Control) As IEnumerable(Of Control)
        For Each h As Control In c.Controls
            Yield h
            For Each n As Control In Todos(h)
                Yield n
            Next
        Next
    End Function

    <Fact>
    Public Sub F2002ArchivoDeRetencionesSufridas()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' Two withholdings of 150.50 and 20.00, both in 11/2026.
            oLI_RETENCIONES_SUFRIDAS_IVA.INSERT(tr, 2026, 11, #11/5/2026#, "30500010912", 499, "123", 150.5D)
            oLI_RETENCIONES_SUFRIDAS_IVA.INSERT(tr, 2026, 11, #11/6/2026#, "30500010912", 499, "124", 20D)
            tr.Commit()
        End Using
        ' A unique temporary name, so separate runs never read each other's file.
        Dim archivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "F2002_" & Guid.NewGuid().ToString("N") & ".txt")
        EnMenuLI("ListadosDDJJIVAF2002ToolStripMenuItem",
                 Sub(f)
                     Poner(f, "txtPeriodo", "11/2026")
                     Dim tv As TreeView = Buscar(Of TreeView)(f, "tv")
                     Dim nodo As TreeNode = tv.Nodes.Find("NodoRetencionesSufridas", True).Single
                     ' The private double-click handler is invoked with a two-click left-button
                     ' event on the node, as a double-click would do.
                     f.GetType.GetMethod("tv_NodeMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {tv, New TreeNodeMouseClickEventArgs(nodo, MouseButtons.Left, 2, 0, 0)})
                 End Sub,
                 Sub(r)
                     ' Exporting opens the save dialog, which the next step answers.
                     PulsarMenu(r, "ExportarToolStripButton1")
                     r.Close()
                 End Sub,
                 Sub(d)
                     ' The file-name box is the combo box whose suggested text ends in ".txt".
                     Dim nombre As Control = Todos(d).OfType(Of ComboBox).First(Function(c) c.Text.EndsWith(".txt"))
                     nombre.Text = archivo
                     Todos(d).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save" OrElse b.Text.Replace("&", "") = "Guardar").PerformClick()
                 End Sub)
        Dim lineas() As String = IO.File.ReadAllLines(archivo)
        ' Amounts are right-aligned with a dot decimal separator: 150,5 becomes 150.50.
        Assert.Equal({"4993050001091205/11/20260000000000000123          150.50",
                      "4993050001091206/11/20260000000000000124           20.00"}, lineas)
        ' The file is deleted only when the assertion passes.
        IO.File.Delete(archivo)
    End Sub

    <Fact>
    Public Sub ImportarMisComprobantesDeAFIP()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        Compra(101, 1000D)
        Dim csv As String = IO.Path.Combine(IO.Path.GetTempPath(), "MisComprobantes_" & Guid.NewGuid().ToString("N") & ".csv")
        ' Semicolon-separated with comma decimals. The second row's issuer is not among the stored
        ' people.
        IO.File.WriteAllLines(csv, {
            "Fecha;Tipo;Punto de Venta;Número Desde;Número Hasta;Cód. Autorización;Tipo Doc. Emisor;Nro. Doc. Emisor;Denominación Emisor;;;Tipo Cambio;Moneda;Neto 0%;IVA 0%;Neto 2,5%;IVA 2,5%;Neto 5%;IVA 5%;Neto 10,5%;IVA 10,5%;Neto 21%;IVA 21%;Neto 27%;Imp. Neto Gravado;Imp. Neto No Gravado;Imp. Op. Exentas;Otros Tributos;IVA;Imp. Total",
            "12/11/2026;1;2;55;55;76000000000001;80;20123456786;GOMEZ, JUAN CARLOS;;;1;$;;;;;;;;;2000,00;420,00;;2000,00;;;0;420,00;2420,00",
            "13/11/2026;1;3;7;7;76000000000002;80;27222222223;PROVEEDOR SIN ALTA;;;1;$;;;;;;;;;100,00;21,00;;100,00;;;0;21,00;121,00"})
        EnMenuLI("HerramientasComprasImportarToolStripMenuItem",
                 Sub(f)
                     PulsarMenu(f, "ImportarMisComprobantesToolStripButton1")
                     f.Enabled = True
                     ' Grabar saves the rows the import loaded.
                     PulsarMenu(f, "GrabarToolStripButton1")
                 End Sub,
                 Sub(d)
                     ' The open dialog's name box is the unnamed, visible combo box that accepts
                     ' typed text.
                     Todos(d).OfType(Of ComboBox).First(Function(c) c.Name = "" AndAlso c.Visible AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = csv
                     Todos(d).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Abrir").PerformClick()
                 End Sub,
                 Sub(p)
                     ' Concept "10" is the one AltaCuit stores.
                     Poner(p, "txtCodigo_concepto", "10")
                     Pulsar(p, "cmdAceptar")
                 End Sub)
        IO.File.Delete(csv)
        Assert.Contains("Proceso concluido.", Mensajes)
        ' The supplier missing from Personas is refused and not saved.
        Assert.Contains(Mensajes, Function(m) m.StartsWith("Se han hallado errores durante el proceso."))
        ' Two means purchase 101 plus the imported invoice 55.
        Assert.Equal(2L, oLI_COMPRAS_FACTURAS.SELECT_COUNT)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Joins each invoice to its items and filters on the point of sale 2 and number 55
            ' taken from the file.
            Using cm As New SqlCommand("SELECT F.IMPORTE_TOTAL, F.IMPORTE_IVA, I.CODIGO FROM LI_COMPRAS_FACTURAS F JOIN LI_COMPRAS_FACTURAS_ITEMS I ON I.REGISTRO_CUIT = F.REGISTRO_CUIT AND I.REGISTRO = F.REGISTRO WHERE F.REGISTRO_CUIT = @REGISTRO_CUIT AND F.NUMERO1 = 2 AND F.NUMERO2 = 55", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Using dr As SqlDataReader = cm.ExecuteReader
                    ' The concept set in the import's parameters applies to this import.
                    Assert.True(dr.Read)
                    Assert.Equal(2420D, dr.GetDecimal(0))
                    Assert.Equal(420D, dr.GetDecimal(1))
                    ' The imported item takes the concept typed into the parameters, not one from
                    ' the file.
                    Assert.Equal("10", dr.GetString(2))
                End Using
            End Using
        End Using
        ' A Factura B, whose IVA is not discriminated, is saved with one item carrying its amount, cents included.
        IO.File.WriteAllLines(csv, {
            "Fecha;Tipo;Punto de Venta;Número Desde;Número Hasta;Cód. Autorización;Tipo Doc. Emisor;Nro. Doc. Emisor;Denominación Emisor;;;Tipo Cambio;Moneda;Neto 0%;IVA 0%;Neto 2,5%;IVA 2,5%;Neto 5%;IVA 5%;Neto 10,5%;IVA 10,5%;Neto 21%;IVA 21%;Neto 27%;Imp. Neto Gravado;Imp. Neto No Gravado;Imp. Op. Exentas;Otros Tributos;IVA;Imp. Total",
            "14/11/2026;6;4;9;9;76000000000003;80;20123456786;GOMEZ, JUAN CARLOS;;;1;$;;;;;;;;;;;;100,50;;;0;0;100,50"})
        ' Same steps as the first import, with the new file at the same path.
        EnMenuLI("HerramientasComprasImportarToolStripMenuItem",
                 Sub(f)
                     PulsarMenu(f, "ImportarMisComprobantesToolStripButton1")
                     f.Enabled = True
                     PulsarMenu(f, "GrabarToolStripButton1")
                 End Sub,
                 Sub(d)
                     Todos(d).OfType(Of ComboBox).First(Function(c) c.Name = "" AndAlso c.Visible AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = csv
                     Todos(d).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Abrir").PerformClick()
                 End Sub,
                 Sub(p)
                     Poner(p, "txtCodigo_concepto", "10")
                     Pulsar(p, "cmdAceptar")
                 End Sub)
        IO.File.Delete(csv)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlCommand("SELECT F.IMPORTE_GRAVADO, I.IMPORTE_GRAVADO, I.IMPORTE_TOTAL FROM LI_COMPRAS_FACTURAS F JOIN LI_COMPRAS_FACTURAS_ITEMS I ON I.REGISTRO_CUIT = F.REGISTRO_CUIT AND I.REGISTRO = F.REGISTRO WHERE F.REGISTRO_CUIT = @REGISTRO_CUIT AND F.NUMERO1 = 4 AND F.NUMERO2 = 9", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Using dr As SqlDataReader = cm.ExecuteReader
                    Assert.True(dr.Read)
                    ' 100,50 is kept with its cents on the header's net, the item's net and the
                    ' item's total.
                    Assert.Equal({100.5D, 100.5D, 100.5D}, {dr.GetDecimal(0), dr.GetDecimal(1), dr.GetDecimal(2)})
                End Using
            End Using
        End Using
    End Sub

End Class
