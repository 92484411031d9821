Imports GalteMex
Imports Xunit

''' <summary>
''' Movimientos > Liquidación: each concept's formulas, as SJ_TABLA_CONCEPTOS holds them, are
''' compiled at run time by module_compilador (VBCodeProvider, under Mono through stubs/vbnc)
''' against GalteMex and DorbeVik, and evaluated for each legajo in the order cmdLiquidar uses.
''' </summary>
Public Class LiquidacionFormulasTests
    Implements IClassFixture(Of BaseLiquidacion)

    Private Shared Function Compilar() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GenerarCodigoDinamico()
        Return oCompiladorLiquidacion.CompilarCodigoDinamico()
    End Function

    <Fact>
    Public Sub Liquida_los_conceptos_de_dos_legajos()
        Assert.True(Compilar(), oCompiladorLiquidacion.sbErroresCompilacion.ToString)
        oCompiladorLiquidacion.IniciaParametrosGenerales()
        oCompiladorLiquidacion.IniciarColeccionConceptosLiquidacion()

        Dim montos As New Dictionary(Of Long, Decimal())
        For Each legajo As Long In {1, 2}
            oCompiladorLiquidacion.LoadLegajo(legajo)
            oCompiladorLiquidacion.FALLA_CALCULO = False
            Dim m As New List(Of Decimal)
            For Each codigo In {1, 2, 3, 4}
                m.Add(M_CONCEPTOS.ColeccionConceptosLiquidacion(codigo).ValorMonto)
            Next
            Assert.False(oCompiladorLiquidacion.FALLA_CALCULO, M_MODULE1.FALLA_MENSAJE)
            montos(legajo) = m.ToArray
            oCompiladorLiquidacion.ResetColeccionConceptos()
        Next
        ' SACRE of legajo 2: July's saved remunerative SAC concept, 234567.89, is the best month
        ' of the semester; over 180 days it gives half, to the cent.
        BaseLiquidacion.Ejecutar("INSERT INTO SJ_TABLA_CONCEPTOS (CODIGO, DESCRIPCION, TIPO, SAC) VALUES (9, 'SUELDO', 1, 1)")
        BaseLiquidacion.Ejecutar("INSERT INTO SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, TIPO, MONTO) VALUES (@C, 2026, 7, 0, 2, 9, 1, 234567.89)", "@C", REGISTRO_CUIT)
        Try
            oCompiladorLiquidacion.LoadLegajo(2)
            Assert.Equal(117283.945D, M_LEGAJOS.SACRE())
            oCompiladorLiquidacion.ResetColeccionConceptos()
        Finally
            BaseLiquidacion.Ejecutar("DELETE FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE CODIGO = 9")
            BaseLiquidacion.Ejecutar("DELETE FROM SJ_TABLA_CONCEPTOS WHERE CODIGO = 9")
        End Try
        oCompiladorLiquidacion.TerminaCompilador()

        ' Básico 500000: presentismo 10 % (over 100000), jubilación 11 % of 550000, neto.
        Assert.Equal({500000D, 50000D, 60500D, 489500D}, montos(1))
        ' Básico 80000: no presentismo, jubilación 8800, neto 71200.
        Assert.Equal({80000D, 0D, 8800D, 71200D}, montos(2))
    End Sub

    <Fact>
    Public Sub Una_formula_con_error_vuelve_con_el_error_del_compilador()
        BaseLiquidacion.Ejecutar("UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = @F WHERE CODIGO = 2", "@F", "BASICO() * PORC_PRESENTISMO / 100")
        Try
            Assert.False(Compilar())
            Assert.Contains("PORC_PRESENTISMO", oCompiladorLiquidacion.sbErroresCompilacion.ToString)
            Assert.Matches("en la línea de código [1-9][0-9]*", oCompiladorLiquidacion.sbErroresCompilacion.ToString)
        Finally
            oCompiladorLiquidacion.TerminaCompilador()
            BaseLiquidacion.Ejecutar("UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = @F WHERE CODIGO = 2", "@F", BaseLiquidacion.PRESENTISMO)
        End Try
    End Sub

End Class
