Imports System.Data.SqlClient
Imports GalteMex

' The tests share GalteMex's connection globals, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh database made by the program's creation code, shared by the tests of this class.
''' </summary>
Public Class BaseDatosFixture
    ''' <summary>
    ''' xUnit builds one BaseDatosFixture per test class, so CrearBaseDatos runs once and every test
    ''' of DatosTests writes into the same database; that is why each test creates a company with
    ''' its own CUIT instead of counting on empty tables.
    ''' </summary>
    Public ReadOnly NOMBRE As String = CrearBaseDatos()
End Class

''' <summary>
''' Writes through the data layer as the program's forms do and reads back what was stored.
''' </summary>
Public Class DatosTests
    Implements IClassFixture(Of BaseDatosFixture)

    Private ReadOnly base As BaseDatosFixture

    Public Sub New(base As BaseDatosFixture)
        Me.base = base
        ' xUnit creates a new DatosTests for each test, so the connection globals are pointed back
        ' at this class's database before every test; another class's fixture calling
        ' CrearBaseDatos in the same process would otherwise leave them on its own database.
        ParametrosConexionBaseDatos(SERVIDOR, INSTANCIA, base.NOMBRE, LOGIN, PASSWORD)
    End Sub

    ''' <summary>
    ''' A new CUIT as frmArchivos_admin_cuits_grabar saves it: the company and its default
    ''' activity, concept, area and partition in one transaction.
    ''' </summary>
    Private Shared Function AltaEmpresa(cuit As String, nombre As String) As Integer
        ' The transaction is committed only after every insert has succeeded; if one throws, the
        ' connection is disposed with the transaction still open and SqlClient rolls the work
        ' back, so no half-created company is left behind.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' The province argument is Short.MinValue, and AltaDeEmpresaConSusRegistrosIniciales
            ' expects SELECT_CODIGO_PROVINCIA to return that same value unchanged.
            Dim registro As Integer = oTABLA_CUIT.INSERT(tr, nombre, mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, cuit, "", "", "", "", #1/2/2020#, "COMERCIO", "SAN MARTIN 100", "ROSARIO", "2000", Short.MinValue, mLI_TIPOS.LI_TiposPersonaEnum.Juridica, 0, Integer.MinValue)
            ' None of the following inserts is passed the new registro, so the global is set
            ' before them. It also stays set after the function returns, which makes this company
            ' the one that Leer's @REGISTRO_CUIT and the later reads of the test refer to.
            REGISTRO_CUIT = registro
            oLI_TABLA_ACTIVIDADES.INSERT(tr, "ACTIVIDAD UNICA", mLI_TIPOS.LI_TiposRegimenIIBBENUM.Local, 0, 0, "")
            oLI_TABLA_CONCEPTOS.INSERT(tr, "10", "CONCEPTO UNICO", mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100, Integer.MinValue, mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.VentaCosasMuebles, mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM.CompraBienesExeptoBienesUso, "", "")
            oSJ_TABLA_AREAS.INSERT(tr, 1, "AREA 1")
            ' Partition 1 belongs to area 1. The first test reads both back, and the legajo test
            ' stores its employee in area 1.
            oSJ_TABLA_AREAS_PARTICIONES.INSERT(tr, 1, 1, "PARTICION 1")
            tr.Commit()
            Return registro
        End Using
    End Function

    Private Shared Function Leer(sql As String, registro As Integer) As DataTable
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO", registro)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    <Fact>
    Public Sub AltaDeEmpresaConSusRegistrosIniciales()
        Dim registro As Integer = AltaEmpresa("30712345678", "EMPRESA PRUEBA SA")

        Assert.Equal(registro, oTABLA_CUIT.SELECT_REGISTRO("30712345678"))
        Assert.Equal("EMPRESA PRUEBA SA", oTABLA_CUIT.SELECT_NOMBRE(registro))
        Assert.Equal(#1/2/2020#, oTABLA_CUIT.SELECT_FECHA_INICIO_ACTIVIDAD(registro))
        Assert.Equal(Short.MinValue, oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(registro))
        Assert.Equal("AREA 1", oSJ_TABLA_AREAS.SELECT_DESCRIPCION(1))
        Assert.Equal("PARTICION 1", oSJ_TABLA_AREAS_PARTICIONES.SELECT_DESCRIPCION(1, 1))
        ' One ledger imputation per purchase, sales and withholding type of LI_TIPOS_IMPUTACION_CONTABLE.
        Dim imputaciones As DataTable = Leer("SELECT CONCEPTO, TIPO FROM LI_TABLA_IMPUTACIONES_CONTABLES WHERE REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY CONCEPTO, TIPO", registro)
        ' The catalogue is read without a filter. The registro is passed only because Leer's
        ' signature takes it.
        Dim tipos As DataTable = Leer("SELECT CONCEPTO, TIPO FROM LI_TIPOS_IMPUTACION_CONTABLE ORDER BY CONCEPTO, TIPO", registro)
        ' The count fixes the catalogue at 27 rows. The next assertion compares the CONCEPTO/TIPO
        ' pairs of both queries, in the same sort order, so the new company needs exactly one
        ' imputation per catalogue row, with none missing and none extra.
        Assert.Equal(27, imputaciones.Rows.Count)
        Assert.Equal(tipos.AsEnumerable.Select(Function(r) r("CONCEPTO") & "/" & r("TIPO")), imputaciones.AsEnumerable.Select(Function(r) r("CONCEPTO") & "/" & r("TIPO")))
    End Sub

    <Fact>
    Public Sub LegajoSeGrabaYSeLee()
        ' The returned registro is not needed here, because AltaEmpresa leaves REGISTRO_CUIT on
        ' the new company.
        AltaEmpresa("30722222228", "EMPLEADORA SRL")
        ' Arbitrary bytes for FOTO. The assertion needs them back exactly, including the 0 and 255
        ' values.
        Dim foto As Byte() = {137, 80, 78, 71, 0, 255, 1}
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            oSJ_TABLA_LEGAJOS.INSERT(tr, 7, "PEREZ JUAN", mSJ_TIPOS.SJ_TiposDocumentoENUN.DNI, "30123456", #5/10/1985#, mSJ_TIPOS.SJ_TiposSexoENUN.Masculino, "ARGENTINA", mSJ_TIPOS.SJ_TiposEstadoCivilENUM.Soltero, "", "CORRIENTES 200", "ROSARIO", "2000", Short.MinValue, "20301234565",
                                     #3/1/2020#, Date.MinValue, mSJ_TIPOS.SJ_TiposCondicionENUM.Mensualizado, 0D, Short.MinValue, Nothing, "", Integer.MinValue, Nothing, "", 1, 1, "VENDEDOR", "", 0, 0, 0, Short.MinValue, "", "", "",
                                     1, 1, 0, 49, 8, "ROSARIO", "", True, False, False, 0D, 0D, 1, 3, False, "", 1, 0, 0, "", "", "", "", False, "", 0, False, 0, foto)
            ' The reads below use their own connections after the commit, so they show that the
            ' row was really stored and not just visible inside the transaction.
            tr.Commit()
        End Using

        Assert.True(oSJ_TABLA_LEGAJOS.EXISTE(7))
        ' The photo the legajo form reads back from the row.
        Assert.Equal(foto, CType(Leer("SELECT FOTO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @REGISTRO", 7).Rows(0)("FOTO"), Byte()))
        Assert.Equal("PEREZ JUAN", oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(7))
        Assert.Equal("20301234565", oSJ_TABLA_LEGAJOS.SELECT_CUIL(7))
        Assert.Equal(#3/1/2020#, oSJ_TABLA_LEGAJOS.SELECT_INGRESO(7))
        ' The 1S literal makes the expected value a Short, so both arguments of Assert.Equal infer
        ' the same type.
        Assert.Equal(1S, oSJ_TABLA_LEGAJOS.SELECT_CODIGO_AREA(7))
        ' This is the only test in the class that adds legajos, so area 1 holds exactly one.
        Assert.Equal(1, oSJ_TABLA_LEGAJOS.SELECT_COUNT_CODIGO_AREA(1))
    End Sub

    ''' <summary>
    ''' A purchase credit note (sign -1) with two items and a tax line: header, items and taxes are
    ''' stored with the sign of the voucher.
    ''' </summary>
    <Fact>
    Public Sub NotaDeCreditoDeCompraSeGuardaConSusItemsEImpuestos()
        AltaEmpresa("30733333338", "COMPRADORA SA")
        Dim ds As New DataSetLI_COMPRAS_FACTURAS
        For Each renglon As Short In {1S, 2S}
            Dim item As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow = ds.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow
            item.RENGLON = renglon
            item.CODIGO = "10"
            item.DESCRIPCION = "MERCADERIA " & renglon
            item.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100
            item.PORCENTAJE_IVA = 21
            item.IMPORTE_GRAVADO = 100D * renglon
            item.IMPORTE_EXENTO = 0D
            item.IMPORTE_NO_GRAVADO = 0D
            item.IMPORTE_IVA = 21D * renglon
            item.IMPORTE_IVA_COMPUTABLE = 21D * renglon
            item.IMPORTE_TOTAL = 121D * renglon
            item.TIPO_CREDITO_FISCAL_IVA = mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM.CompraBienesExeptoBienesUso
            ds.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(item)
        Next
        ' A single 9 perception. Together with the items it yields the header total: 300 + 63 + 9
        ' = 372.
        Dim impuesto As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOSRow = ds.COMPRAS_FACTURAS_IMPUESTOS.NewCOMPRAS_FACTURAS_IMPUESTOSRow
        impuesto.RENGLON = 1
        impuesto.TIPO = mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB
        impuesto.DESCRIPCION = "PERCEPCION IIBB"
        impuesto.TIPO_JURISDICCION_IIBB = 901
        impuesto.JURISDICCION_MUNICIPAL = ""
        impuesto.IMPORTE = 9D
        ds.COMPRAS_FACTURAS_IMPUESTOS.AddCOMPRAS_FACTURAS_IMPUESTOSRow(impuesto)

        Dim registro As Integer
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' The -1 sign argument makes this a credit note. Header, item and tax amounts are all
            ' passed positive, and the assertions expect them stored negated: 372 becomes -372,
            ' item 2's 242 becomes -242 and the tax's 9 becomes -9.
            registro = oLI_COMPRAS_FACTURAS.INSERT(tr, 2024, 5, #5/20/2024#, #5/20/2024#, 3, -1, "C", 2, 1234, mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, "30700000009", "PROVEEDOR SA", Short.MinValue, "", mLI_TIPOS.LI_TiposCondicionVentaENUM.Contado,
                                                   300D, 0D, 0D, 63D, 63D, 0D, 9D, 0D, 0D, 0D, 0D, 0D, 372D, "DEVOLUCION", Short.MinValue, "", "", 0D, mLI_TIPOS.LI_TiposCargaENUM.ManualUsuario, False, ds)
            tr.Commit()
        End Using

        ' The first purchase voucher in the database gets registro 1. This test is the only one in
        ' the class that records a purchase voucher.
        Assert.Equal(1, registro)
        Assert.Equal(-372D, oLI_COMPRAS_FACTURAS.IMPORTE_TOTAL(registro))
        Assert.Equal("PROVEEDOR SA", oLI_COMPRAS_FACTURAS.SELECT_COMPRAS_FACTURAS_NOMBRE(registro))
        Assert.Equal("30700000009", oLI_COMPRAS_FACTURAS.CUIT(registro))
        Dim items As DataTable = Leer("SELECT * FROM LI_COMPRAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO ORDER BY RENGLON", registro)
        Assert.Equal(2, items.Rows.Count)
        Assert.Equal("MERCADERIA 2", items.Rows(1)("DESCRIPCION").ToString)
        Assert.Equal(-200D, CDec(items.Rows(1)("IMPORTE_GRAVADO")))
        Assert.Equal(-242D, CDec(items.Rows(1)("IMPORTE_TOTAL")))
        ' The percentage is compared as a Single; 21 is exactly representable, so the equality is
        ' exact.
        Assert.Equal(21.0F, CSng(items.Rows(1)("PORCENTAJE_IVA")))
        Dim impuestos As DataTable = Leer("SELECT * FROM LI_COMPRAS_FACTURAS_IMPUESTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", registro)
        Assert.Equal(1, impuestos.Rows.Count)
        Assert.Equal(-9D, CDec(impuestos.Rows(0)("IMPORTE")))
        ' Only amounts take the voucher's sign; the jurisdiction code is stored as it was given.
        Assert.Equal(901S, CShort(impuestos.Rows(0)("TIPO_JURISDICCION_IIBB")))
    End Sub

    ''' <summary>
    ''' The subscriber the new database is seeded with is read from TABLA_ABONADOS, and a subscriber
    ''' with no users is deleted from it (rolled back).
    ''' </summary>
    <Fact>
    Public Sub AbonadoSeLeeYSeBorra()
        ' Subscriber 0 comes from the seed that oTABLA_ABONADOS.INICIALIZA writes when the
        ' database is created.
        Assert.Equal("ABONADO", oTABLA_ABONADOS.SELECT_NOMBRE(0))
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' Subscriber 9 is inserted on the test's own transaction, so DELETE and the count
            ' below see it while other connections do not.
            Using cmd As New SqlCommand("INSERT INTO TABLA_ABONADOS (REGISTRO, NOMBRE, ACTIVO) VALUES (9, 'ESTUDIO SUR', 1)", cn, tr)
                cmd.ExecuteNonQuery()
            End Using
            oTABLA_ABONADOS.DELETE(tr, 9)
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM TABLA_ABONADOS WHERE REGISTRO = 9", cn, tr)
                Assert.Equal(0, CInt(cmd.ExecuteScalar))
            End Using
            ' The rollback leaves TABLA_ABONADOS exactly as seeded, so the shared database is
            ' unaffected no matter in what order the tests run.
            tr.Rollback()
        End Using
    End Sub

    ''' <summary>
    ''' A journal entry on a sub-account: the account and the group above it count as imputed
    ''' until the entry is deleted; an update replaces the lines.
    ''' </summary>
    <Fact>
    Public Sub AsientoImputaLaCuentaYSuGrupoHastaQueSeBorra()
        AltaEmpresa("30744444448", "CONTABLE SA")
        ' Sets the global exercise to 1, the same exercise the entry is inserted into below.
        CG_EJERCICIO = 1
        Dim grupo, caja, ventas, registro As Integer
        Dim ds As New DataSetCG_ASIENTOS
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' ACTIVO has no parent and is created with False; CAJA hangs under it and VENTAS
            ' stands alone, both created with True. The entry imputes only CAJA and VENTAS.
            grupo = oCG_TABLA_CUENTAS.INSERT(tr, "1", "ACTIVO", mCG_TIPOS.CG_TiposCuentaENUM.Activo, Integer.MinValue, False, mCG_TIPOS.CG_TiposValorCuentaENUM.Monetario, False, Integer.MinValue)
            caja = oCG_TABLA_CUENTAS.INSERT(tr, "1.1", "CAJA", mCG_TIPOS.CG_TiposCuentaENUM.Activo, grupo, True, mCG_TIPOS.CG_TiposValorCuentaENUM.Monetario, False, Integer.MinValue)
            ventas = oCG_TABLA_CUENTAS.INSERT(tr, "4.1", "VENTAS", mCG_TIPOS.CG_TiposCuentaENUM.Ingreso, Integer.MinValue, True, mCG_TIPOS.CG_TiposValorCuentaENUM.Monetario, False, Integer.MinValue)
            For Each cuenta As Integer In {caja, ventas}
                Dim linea As DataSetCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONESRow = ds.CG_ASIENTOS_IMPUTACIONES.NewCG_ASIENTOS_IMPUTACIONESRow
                linea.RENGLON = ds.CG_ASIENTOS_IMPUTACIONES.Count + 1
                linea.REGISTRO_CUENTA = cuenta
                ' The entry is balanced: CAJA is debited 500 and VENTAS is credited 500.
                linea.IMPORTE_DEBE = If(cuenta = caja, 500D, 0D)
                linea.IMPORTE_HABER = If(cuenta = caja, 0D, 500D)
                linea.DESCRIPCION = ""
                ds.CG_ASIENTOS_IMPUTACIONES.AddCG_ASIENTOS_IMPUTACIONESRow(linea)
            Next
            registro = oCG_ASIENTOS.INSERT(tr, 1, #3/31/2024#, "VENTA CONTADO", mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Manual, #3/31/2024#, ds)
            tr.Commit()
        End Using

        ' No line names the group, so its being imputed comes through CAJA, its child.
        Assert.True(oCG_ASIENTOS_IMPUTACIONES.CUENTA_IMPUTADA(grupo))
        Assert.True(oCG_ASIENTOS_IMPUTACIONES.CUENTA_IMPUTADA(ventas))
        Assert.Equal(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Manual, oCG_ASIENTOS.SELECT_TIPO_AUTOMATICO(registro))
        Dim asiento As DataTable = Leer(oCG_ASIENTOS.SQL(10) & " WHERE CG_ASIENTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", registro)
        Assert.Equal("VENTA CONTADO", asiento.Rows(0)("DESCRIPCION").ToString)
        Assert.False(IsDBNull(asiento.Rows(0)("DESCRIPCION_TIPO_AUTOMATICO")))

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' Row 1 is the VENTAS line. AcceptChanges removes the deleted row from the table
            ' instead of leaving it in the Deleted state, so UPDATE receives only the CAJA line.
            ds.CG_ASIENTOS_IMPUTACIONES(1).Delete()
            ds.AcceptChanges()
            oCG_ASIENTOS.UPDATE(tr, registro, 1, #3/31/2024#, "VENTA CONTADO", mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Manual, #3/31/2024#, ds)
            tr.Commit()
        End Using
        Assert.False(oCG_ASIENTOS_IMPUTACIONES.CUENTA_IMPUTADA(ventas))
        ' The group stays imputed because the remaining line still posts to CAJA.
        Assert.True(oCG_ASIENTOS_IMPUTACIONES.CUENTA_IMPUTADA(grupo))

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            oCG_ASIENTOS.DELETE(tr, registro)
            tr.Commit()
        End Using
        Assert.False(oCG_ASIENTOS_IMPUTACIONES.CUENTA_IMPUTADA(grupo))
        ' No other test in this class creates journal entries, so deleting this one leaves the
        ' count at zero.
        Assert.Equal(0, oCG_ASIENTOS.SELECT_COUNT)
    End Sub

End Class
