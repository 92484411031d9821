Imports GalteMex

''' <summary>Ledger entries: payroll entries, the entries list's filter, closing and opening, renumbering.</summary>
Partial Public Class ContabilidadTests

    ''' <summary>The values a grid shows in the column bound to one field, row by row.</summary>
    Private Shared Function Columna(dg As DataGridView, campo As String) As List(Of String)
        ' The column is found by the field it is bound to, not by its name. First throws if no
        ' column is bound to that field.
        Dim c As DataGridViewColumn = dg.Columns.Cast(Of DataGridViewColumn).First(Function(x) x.DataPropertyName = campo)
        ' Convert.ToString turns Nothing and DBNull into "". That is why a line with no credit
        ' reads as "" in the manual-entry test.
        Return dg.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(c.Index).Value)).ToList
    End Function

    ''' <summary>
    ''' A salaries entry and a contributions entry are calculated for 06/2026. Only the salaries
    ''' entry is saved, because the contributions-payable account is missing.
    ''' </summary>
    <Fact>
    Public Sub AsientosDeSueldosGrabanElValidoCuandoFaltaLaCuentaDeContribuciones()
        IniciarEmpresa()
        Cuentas({"2", "PASIVO", "2", ""}, {"22", "SUELDOS A PAGAR", "2", "2"}, {"5", "EGRESOS", "4", ""}, {"51", "SUELDOS", "4", "5"}, {"53", "CONTRIBUCIONES", "4", "5"})
        ' One settlement of 06/2026 with a salary and a contribution; no contributions-payable account is set.
        Transaccion(Sub(tr)
                        ' The same liquidacion value ties every receipt line below to the
                        ' settlement inserted here.
                        Dim liquidacion As Short
                        oSJ_LIQUIDACIONES.INSERT(tr, 2026, 6, liquidacion, "MENSUAL", #6/30/2026#, "", "", #6/30/2026#, "", "", False, 1, #6/1/2026#, #6/30/2026#, #7/4/2026#)
                        ' Only the net fixed account is set, to 22. No account is given for
                        ' contributions payable.
                        oSJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS.UPDATE(tr, mSJ_TIPOS.SJ_TiposImputacionContableFijosENUM.Neto, "22")
                        ' Each array holds concept number, concept type, account code and amount.
                        ' Contribution 400 carries 200 to account 53.
                        For Each c In {({100, mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo, "51", 1000}), ({400, mSJ_TIPOS.SJ_TiposConceptoENUM.Contribucion, "53", 200})}
                            oSJ_TABLA_CONCEPTOS.INSERT(tr, c(0), "CONCEPTO " & c(0), "", "", "", "", "", "", "", "", "", c(1), False, False, 0, "", "", False, False, False, "", 0, 0, False, False, False, False, False, False, False, False, False, False, False, False, False, 0, False, False, New Collection, New Collection)
                            oSJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.INSERT(tr, c(0), c(2))
                            oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.INSERT(tr, 2026, 6, liquidacion, 1, c(0), "CONCEPTO " & c(0), c(1), c(3), 0, 0, 0, c(3), False, False, False, 0, False, 0, 0, 0, 0, 0, 0, 0)
                        Next
                    End Sub)
        Dim calculados, grabados As New List(Of String)
        Contabilidad(Sub(f)
                     End Sub,
                     Menu("AsientosAutomáticosDeSueldosYJornalesToolStripMenuItem"),
                     Sub(f)
                         ' Closed by Salir even when Grabar fails: left to the helper, the menu's loop never ends under Mono.
                         Try
                             ' Calculos opens the period form answered by the next step. The grid
                             ' is read once that form has closed.
                             Clic(f, "CalculosToolStripButton1")
                         Finally
                             grabados = Columna(Campo(Of DataGridView)(f, "dg"), "DESCRIPCION")
                             Salir(f)
                         End Try
                     End Sub,
                     Sub(f)
                         Campo(Of Control)(f, "txtPeriodo").Text = "06/2026"
                         Clic(f, "cmdCalculos")
                         ' Both entries are calculated here. cmdGrabar then reports the missing
                         ' contributions account and saves the salaries entry alone.
                         calculados = Columna(Campo(Of DataGridView)(f, "dg1"), "DESCRIPCION")
                         Clic(f, "cmdGrabar")
                     End Sub)
        Assert.Equal({"SUELDOS MES 06/2026", "CONTRIBUCIONES 06/2026"}, calculados)
        Assert.Contains(Mensajes, Function(m) m.Contains("Contribucines a pagar es inexistente"))
        Assert.Contains("Los asientos han sido generados.", Mensajes)
        Assert.Equal({"SUELDOS MES 06/2026"}, grabados)
        ' The salaries entry credits its 1000 to the net account 22, and nothing else of this
        ' company is in the table.
        Assert.Equal(1000D, CDec(Escalar("SELECT SUM(IMPORTE_HABER) FROM CG_ASIENTOS_IMPUTACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT")))
    End Sub

    ''' <summary>
    ''' Typing in the search box narrows the entries list to those whose description contains the
    ''' text.
    ''' </summary>
    <Fact>
    Public Sub BuscarEnAsientosDejaLosQueLoContienen()
        IniciarEmpresa()
        Cuentas({"1", "ACTIVO", "1", ""}, {"11", "CAJA", "1", "1"}, {"12", "DEUDORES", "1", "1"})
        Asiento(1, #3/31/2026#, "VENTA MARZO", {"12", 500D, 0D}, {"11", 0D, 500D})
        Asiento(2, #4/30/2026#, "COBRO ABRIL", {"11", 200D, 0D}, {"12", 0D, 200D})
        Dim todos, filtrados, porcentaje As New List(Of String)
        Contabilidad(Sub(f)
                     End Sub,
                     Menu("MovimientosAsientosToolStripMenuItem"),
                     Sub(f)
                         todos = Columna(Campo(Of DataGridView)(f, "dg"), "DESCRIPCION")
                         ' The grid filters as the text is typed, with no button pressed.
                         Escribir(f, "txtBuscar", "COBRO")
                         filtrados = Columna(Campo(Of DataGridView)(f, "dg"), "DESCRIPCION")
                         ' A percent sign is searched as typed, not taken as a wildcard.
                         Escribir(f, "txtBuscar", "5% DTO")
                         porcentaje = Columna(Campo(Of DataGridView)(f, "dg"), "DESCRIPCION")
                         Salir(f)
                     End Sub)
        Assert.Equal({"VENTA MARZO", "COBRO ABRIL"}, todos)
        Assert.Equal({"COBRO ABRIL"}, filtrados)
        ' Neither description contains "5% DTO", so the grid ends up empty.
        Assert.Empty(porcentaje)
    End Sub

    <Fact>
    Public Sub CierreDelEjercicioYAperturaDelSiguiente()
        IniciarEmpresa()
        Cuentas({"11", "CAJA", "1", ""}, {"31", "RESULTADOS", "5", ""}, {"41", "VENTAS", "3", ""}, {"51", "GASTOS", "4", ""})
        ' The sale of 500 and the expense of 200 leave cash at 300 and a result of 300.
        Asiento(1, #3/31/2026#, "VENTA", {"11", 500D, 0D}, {"41", 0D, 500D})
        Asiento(2, #4/30/2026#, "GASTO", {"51", 200D, 0D}, {"11", 0D, 200D})
        ' The result account in the parameters; 2027 with its accounts; another company's opening entry of 2027.
        Dim propia As Integer = REGISTRO_CUIT
        ' CG_EJERCICIO is set as Cuentas does for 2026, so the inserts below go to 2027.
        CG_EJERCICIO = 2027
        Transaccion(Sub(tr)
                        oCG_TABLA_PARAMETROS.INSERT(tr)
                        oCG_TABLA_PARAMETROS.UPDATE_CODIGO_RESULTADO(tr, "31")
                        oCG_EJERCICIOS.INSERT(tr, 2027, #1/1/2027#, #12/31/2027#, "")
                        oCG_TABLA_CUENTAS.INSERT(tr, "11", "CAJA", mCG_TIPOS.CG_TiposCuentaENUM.Activo, Integer.MinValue, False, 0, False, Integer.MinValue)
                        oCG_TABLA_CUENTAS.INSERT(tr, "31", "RESULTADOS", mCG_TIPOS.CG_TiposCuentaENUM.PatrimonioNeto, Integer.MinValue, False, 0, False, Integer.MinValue)
                        ' The registro INSERT returns is made current, so the opening entry below
                        ' belongs to that company. It has no lines.
                        REGISTRO_CUIT = oTABLA_CUIT.INSERT(tr, "ZETA SA", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, "30711111113", "", "", "", "", #1/2/2020#, "COMERCIO", "MITRE 1", "ROSARIO", "2000", Short.MinValue, mLI_TIPOS.LI_TiposPersonaEnum.Juridica, 0)
                        oCG_ASIENTOS.INSERT(tr, 1, #1/1/2027#, "APERTURA DE ZETA", mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Apertura, #1/1/2027#, New DataSetCG_ASIENTOS)
                        REGISTRO_CUIT = propia
                    End Sub)
        Dim totales, cierres, aperturas As New List(Of String)
        ' Each entry form answered by grabar records its totals and then saves the entry.
        Dim grabar As Action(Of Form) = Sub(f)
                                            totales.Add(Campo(Of Control)(f, "txtTotal_debe").Text & "/" & Campo(Of Control)(f, "txtTotal_haber").Text)
                                            Clic(f, "cmdGrabar")
                                        End Sub
        ' 2026 is closed, then 2027 opened; the helper then starts 2026 again and its menu is closed.
        Contabilidad(Sub(f)
                         Dim lv As ListView = Campo(Of ListView)(f, "lv")
                         lv.Items("2026").Selected = True
                         Clic(f, "IniciarToolStripButton1")
                         ' The selection is cleared first, so only 2027 is selected when Iniciar
                         ' runs again.
                         lv.SelectedItems.Clear()
                         lv.Items("2027").Selected = True
                         Clic(f, "IniciarToolStripButton1")
                     End Sub,
                     Menu("MovimientosAsientosCierreToolStripMenuItem"),
                     Sub(f)
                         ' Refundición and Saldos each open an entry form. The two grabar steps
                         ' answer them in that order.
                         Clic(f, "RefundicionToolStripButton")
                         Clic(f, "SaldosToolStripButton1")
                         cierres = Columna(Campo(Of DataGridView)(f, "dg"), "DESCRIPCION")
                         Salir(f)
                     End Sub,
                     grabar, grabar,
                     Menu("AsientoDeAperturaToolStripMenuItem"),
                     Sub(f)
                         Clic(f, "AperturaToolStripButton")
                         aperturas = Columna(Campo(Of DataGridView)(f, "dg"), "DESCRIPCION")
                         Salir(f)
                     End Sub,
                     grabar)
        ' Refundición debits sales 500 and credits expenses 200 and the result 300, for 500/500.
        ' Closing moves the result and cash, for 300/300, and the opening carries 300/300 into
        ' 2027.
        Assert.Equal({"500,00/500,00", "300,00/300,00", "300,00/300,00"}, totales)
        Assert.Equal({"ASIENTO DE REFUNDICION", "ASIENTO DE CIERRE"}, cierres)
        Assert.Equal({"ASIENTO DE APERTURA"}, aperturas)
        ' Only this company's 2027 lines are summed, so the other company's empty opening adds
        ' nothing.
        Assert.Equal(300D, CDec(Escalar("SELECT SUM(IMPORTE_DEBE) FROM CG_ASIENTOS_IMPUTACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = 2027")))
    End Sub

    ''' <summary>
    ''' The entries are renumbered by date, so the earlier entry gets the lower number.
    ''' </summary>
    <Fact>
    Public Sub RenumerarOrdenaLosAsientosPorFecha()
        IniciarEmpresa()
        Cuentas({"11", "CAJA", "1", ""}, {"12", "DEUDORES", "1", ""})
        ' Entries 7 and 9 are out of date order: 7 is dated April and 9 is dated March.
        Asiento(7, #4/30/2026#, "COBRO", {"11", 200D, 0D}, {"12", 0D, 200D})
        Asiento(9, #3/31/2026#, "VENTA", {"12", 500D, 0D}, {"11", 0D, 500D})
        Dim numeros, descripciones As New List(Of String)
        Contabilidad(Sub(f)
                     End Sub,
                     Sub(f)
                         ' Renumbering opens no form, so no step answers it. The entries list
                         ' opened next is read by the following step.
                         Clic(f, "RenumerarAsienosToolStripMenuItem")
                         Clic(f, "MovimientosAsientosToolStripMenuItem")
                     End Sub,
                     Sub(f)
                         numeros = Columna(Campo(Of DataGridView)(f, "dg"), "NUMERO")
                         descripciones = Columna(Campo(Of DataGridView)(f, "dg"), "DESCRIPCION")
                         Salir(f)
                     End Sub)
        ' "Proceso concluido." must be the only message shown.
        Assert.Equal({"Proceso concluido."}, Mensajes)
        Assert.Equal({"1", "2"}, numeros)
        Assert.Equal({"VENTA", "COBRO"}, descripciones)
    End Sub

End Class
