Imports GalteMex

''' <summary>
''' Income-tax concepts over the class's shared data: a formula function of the deductions, and the withholdings the
''' annual F.1357 looks for. Each test leaves the shared data as it found it.
''' </summary>
Partial Public Class SueldosTests

    ''' <summary>
    ''' Archivos > Ganancias > Deducciones personales: 11/2026 saved with its minimum (150000); a new concept whose
    ''' formula is DMNI() gives that amount to each legajo in the liquidation.
    ''' </summary>
    <Fact>
    Public Sub DeduccionDeGananciasEnLaFormulaDeUnConcepto()
        Try
            SinRecibos()
            EnMenu("ArchivosGananciasDeduccionesPersonalesToolStripMenuItem", Sub(f) EnFila(f, "dg", 10, "cmdModificarRenglon"),
                   Sub(d)
                       For Each caja In {"txtConyuge", "txtHijo", "txtHijo_incapacitado", "txtFamiliar", "txtEspecial"}
                           Escribir(d, caja, "0")
                       Next
                       Escribir(d, "txtMinimo", "150000")
                       Pulsar(d, "cmdGrabar")
                   End Sub)
            EnMenu("ConceptosToolStripMenuItem", Sub(f) Elegir(f, "NuevoToolStripButton"),
                   Sub(d) Concepto(d, "3", "MINIMO NO IMPONIBLE", "DMNI()", mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Adicionales))
            Liquidado(Nothing)
            Assert.Equal({812000D, 20000D, 150000D}, Montos(1))
            Assert.Equal({812000D, 45000D, 150000D}, Montos(2))
        Finally
            ContabilidadTests.Transaccion(Sub(tr) oSJ_TABLA_CONCEPTOS.DELETE(tr, 3))
            Ejecutar("DELETE FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @P0", "2026/11")
            SinRecibos()
        End Try
    End Sub

    ''' <summary>
    ''' Movimientos > Liquidación de ganancias anuales - F 1357 > Nuevo, "2 - Personal con retenciones en el Ejercicio":
    ''' a concept of the previous year's withholding (type 91) liquidated in 11/2026 puts both employees on the list for 2025.
    ''' </summary>
    <Fact>
    Public Sub F1357AnualOfreceAlPersonalConRetenciones()
        Dim ofrecidos() As String = Nothing
        Try
            SinRecibos()
            EnMenu("ConceptosToolStripMenuItem", Sub(f) Elegir(f, "NuevoToolStripButton"),
                   Sub(d)
                       Elegir(d, "txtTipo_ganancias", CByte(mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionGananciasEjercicioAnterior))
                       Concepto(d, "3", "RETENCION GANANCIAS", "1000", mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Adicionales)
                   End Sub)
            Liquidado("MovimientosF1357AToolStripMenuItem10",
                Sub(f)
                    Escribir(f, "txtAnio", "2025")
                    Elegir(f, "NuevoToolStripButton1")
                    f.Enabled = True
                    Siguiente(f, Nothing)
                End Sub,
                Sub(pendientes) Elegir(pendientes, "LegajosRetenidosToolStripButton3"),
                Sub(legajos)
                    ofrecidos = Buscar(Of ListView)(legajos, "lv").Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(2).Text).ToArray
                    Pulsar(legajos, "cmdCancelar")
                End Sub)
        Finally
            ContabilidadTests.Transaccion(Sub(tr) oSJ_TABLA_CONCEPTOS.DELETE(tr, 3))
            SinRecibos()
        End Try
        Assert.Equal({"2 GOMEZ ANA", "1 PEREZ JUAN"}, ofrecidos)
    End Sub

End Class
