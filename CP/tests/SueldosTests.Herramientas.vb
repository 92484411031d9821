Imports GalteMex

''' <summary>
''' Payroll tools run from frmSJ_Menu's Herramientas over the shared data (DatosComunes): employee number change,
''' a whole liquidation moved to another period, and the concept tools. Each puts the shared data back as it found it.
''' </summary>
Partial Public Class SueldosTests

    ''' <summary>Herramientas > Modificación de número de legajo: legajo 2 becomes 7 (and then 2 again) with all it has.</summary>
    <Fact>
    Public Sub CambioDeNumeroDeLegajo()
        ' The expected strings below need receipts for legajos 1 and 2 in both receipt tables, so
        ' the liquidation must exist before any change.
        Liquidado(Nothing)
        ' Returns the step for the number-change form. txtLegajo_LostFocus is invoked by hand
        ' because setting the text moves no focus; it runs after the old number is typed and
        ' before the new one, as a user leaving the field would.
        Dim cambiar = Function(de As String, a As String) As Action(Of Form)
                          Return Sub(f)
                                     Escribir(f, "txtLegajo", de)
                                     Invocar(f, "txtLegajo_LostFocus")
                                     Escribir(f, "txtNuevoLegajo", a)
                                     Pulsar(f, "cmdGrabar")
                                 End Sub
                      End Function
        ' For each of the five tables, the company's distinct legajos in order, joined by commas;
        ' the tables are then joined by spaces. After 2 becomes 7 this gives "1,7 7 1,7 1,7 1,7":
        ' the family table only has a row for legajo 2.
        Dim tablas As Func(Of String) = Function() String.Join(" ", {"SJ_TABLA_LEGAJOS", "SJ_TABLA_LEGAJOS_FAMILIARES", "SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE", "SJ_LIQUIDACIONES_RECIBOS", "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS"}.
                                             Select(Function(t) String.Join(",", Consultar("SELECT DISTINCT LEGAJO FROM " & t & " WHERE REGISTRO_CUIT = @C ORDER BY LEGAJO").Select(Function(r) r(0)))))
        ' The changed state is read into a string and the change is undone before any assert runs,
        ' so a failed assert still leaves legajo 2 in place.
        EnMenu("ModificaciónDeNúmeroDeLegajoToolStripMenuItem", cambiar("2", "7"))
        Dim cambiado As String = tablas()
        EnMenu("ModificaciónDeNúmeroDeLegajoToolStripMenuItem", cambiar("7", "2"))
        Assert.Equal("1,7 7 1,7 1,7 1,7", cambiado)
        Assert.Equal("1,2 2 1,2 1,2 1,2", tablas())
        ' After the round trip, legajo 2's figures must still be 812000 and 45000.
        Assert.Equal({812000D, 45000D}, Montos(2))
    End Sub

    ''' <summary>
    ''' Herramientas > Mover liquidación: 11/2026-01 with its receipts goes to 12/2026-01 (and then back), refused when
    ''' the target exists.
    ''' </summary>
    <Fact>
    Public Sub MoverLiquidacion()
        Liquidado(Nothing)
        Dim mover = Function(origen As String, destino As String) As Action(Of Form)
                        Return Sub(f)
                                   ' The masks take month/year and then the liquidation number:
                                   ' "11/2026-01" is liquidation 1 of November 2026.
                                   Buscar(Of MaskedTextBox)(f, "txtPeriodo_origen").Text = origen
                                   Buscar(Of MaskedTextBox)(f, "txtPeriodo_destino").Text = destino
                                   Pulsar(f, "cmdIniciar")
                               End Sub
                    End Function
        ' Each receipt as year/month/liquidation/legajo, ordered by period and legajo, for example
        ' "2026/11/1/1".
        Dim recibos As Func(Of String) = Function() String.Join(" ", Consultar("SELECT ANIO, MES, LIQUIDACION, LEGAJO FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @C ORDER BY ANIO, MES, LEGAJO").Select(Function(r) String.Join("/", r.ItemArray)))
        EnMenu("HerramientasMoverLiquidaciónToolStripMenuItem", mover("11/2026-01", "12/2026-01"))
        Dim movidos As String = recibos()
        ' Two concepts on each of two receipts give the 4 concept rows expected in month 12.
        Dim conceptos As Integer = Consultar("SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @C AND MES = 12").Length
        ' Both steps run in one menu session. Moving 12/2026-01 onto itself targets an existing
        ' liquidation, so it must be refused with the message asserted below. The second move then
        ' puts everything back in 11/2026.
        EnMenu("HerramientasMoverLiquidaciónToolStripMenuItem", Sub(f)
                                                                      mover("12/2026-01", "12/2026-01")(f)
                                                                      mover("12/2026-01", "11/2026-01")(f)
                                                                  End Sub)
        Assert.Equal("2026/12/1/1 2026/12/1/2", movidos)
        Assert.Equal(4, conceptos)
        Assert.Contains("La liquidación indicada como destino ya existe. Debe indicar una liquidación nueva.", Mensajes)
        Assert.Equal("2026/11/1/1 2026/11/1/2", recibos())
        Assert.Equal({812000D, 20000D}, Montos(1))
    End Sub

    ''' <summary>
    ''' Herramientas > Conceptos: a text replaced in every formula (and put back), formulas of the FS syntax migrated (refused to a user
    ''' without the formula tools' right), and concept 2 recoded as 20 across masters and receipts (and back). The formulas are put
    ''' back as they were.
    ''' </summary>
    <Fact>
    Public Sub HerramientasDeConceptos()
        Liquidado(Nothing)
        ' This column order fixes the parameters of the restore in Finally: @P0 to @P6 are these
        ' seven fields, and @P7 is the code.
        Dim campos As String = "FORMULA_MONTO, FORMULA_VALIDO, FORMULA_IMPORTE, FORMULA_PORCENTAJE, FORMULA_PRECIO, FORMULA_CANTIDAD, FORMULA_INCLUIR"
        ' A snapshot of every concept's formulas, restored in Finally whatever the tools or
        ' asserts do.
        Dim antes() As DataRow = Consultar("SELECT CODIGO, " & campos & " FROM SJ_TABLA_CONCEPTOS")
        ' One formula column for all concepts in code order, joined by spaces. With two concepts
        ' this reads, for example, "BASICO() Importe()".
        Dim formulas As Func(Of String, String) = Function(campo) String.Join(" ", Consultar("SELECT " & campo & " FROM SJ_TABLA_CONCEPTOS ORDER BY CODIGO").Select(Function(r) r(0)))
        Dim reemplazar = Function(buscar As String, reemplazo As String) As Action(Of Form)
                             Return Sub(f)
                                        Escribir(f, "txtBuscar", buscar)
                                        Escribir(f, "txtReemplazo", reemplazo)
                                        Pulsar(f, "cmdGrabar")
                                    End Sub
                         End Function
        Dim recodificar = Function(de As String, a As String) As Action(Of Form)
                              Return Sub(f)
                                         Escribir(f, "txtCodigo1", de)
                                         Invocar(f, "txtCodigo_LostFocus")
                                         Escribir(f, "txtCodigo2", a)
                                         Pulsar(f, "cmdUpdateMaestrosYLiquidaciones")
                                     End Sub
                          End Function
        Try
            EnMenu("HerramientasConceptosBuscarReemplazarFórmulasToolStripMenuItem", reemplazar("()", "( )"))
            Assert.Equal("BASICO( ) Importe( )", formulas("FORMULA_MONTO"))
            EnMenu("HerramientasConceptosBuscarReemplazarFórmulasToolStripMenuItem", reemplazar("( )", "()"))
            Assert.Equal("BASICO() Importe()", formulas("FORMULA_MONTO"))
            ' Concept 2 gets an import formula in the other syntax so the migration has something
            ' to rewrite. Concept 1's value of 0 must stay as it is.
            Ejecutar("UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = @P0 WHERE CODIGO = @P1", "campos(""importe"") * 2", 2)
            ' A user in no group is refused the migration, as the search and replace of formulas.
            GalteMex.USUARIO = "OPERADOR"
            ' USUARIO is put back in Finally even if the menu throws, so later steps and tests run
            ' as the usual user.
            Try
                AbrirSueldos(Sub(menu)
                                 Elegir(menu, "HerramientasMigrarFómulasDeFSToolStripMenuItem")
                                 menu.DialogResult = DialogResult.Cancel
                             End Sub)
            Finally
                GalteMex.USUARIO = Datos.Ingreso
            End Try
            Assert.Equal({"No tiene permisos para realizar esta operación."}, Mensajes)
            ' The formula is unchanged, which shows the refused user's attempt did not run the
            ' migration.
            Assert.Equal("0 campos(""importe"") * 2", formulas("FORMULA_IMPORTE"))
            ' The migration rewrites campos("importe") to IMPORTE and also upper-cases Importe()
            ' in FORMULA_MONTO, as the next two asserts show.
            EnMenu("HerramientasMigrarFómulasDeFSToolStripMenuItem", Sub(f) Pulsar(f, "cmdIniciar"))
            Assert.Equal("0 IMPORTE * 2", formulas("FORMULA_IMPORTE"))
            Assert.Equal("BASICO() IMPORTE()", formulas("FORMULA_MONTO"))
            EnMenu("HerramientasCambiarCódigoDeConeptoToolStripMenuItem", recodificar("2", "20"))
            ' Distinct codes of the three tables, as above. The expected "1,20 20 1,20" shows the
            ' fixed-amount table only holds concept 2, now 20.
            Dim codigos As String = String.Join(" ", {"SJ_TABLA_CONCEPTOS", "SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE", "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS"}.
                                                Select(Function(t) String.Join(",", Consultar("SELECT DISTINCT CODIGO FROM " & t & " ORDER BY CODIGO").Select(Function(r) r(0)))))
            ' The code is restored before the asserts, for the same reason as the legajo change.
            EnMenu("HerramientasCambiarCódigoDeConeptoToolStripMenuItem", recodificar("20", "2"))
            Assert.Equal("1,20 20 1,20", codigos)
            Assert.Equal("1 2", String.Join(" ", Consultar("SELECT CODIGO FROM SJ_TABLA_CONCEPTOS ORDER BY CODIGO").Select(Function(r) r(0))))
            Assert.Equal({812000D, 20000D}, Montos(1))
        Finally
            For Each r In antes
                ' The statement becomes "FORMULA_MONTO = @P0, ..., FORMULA_INCLUIR = @P6 WHERE
                ' CODIGO = @P7". Trim removes the space after each comma in the field list. The
                ' values drop the row's first item, the code, and append it last so that it binds
                ' to @P7.
                Ejecutar("UPDATE SJ_TABLA_CONCEPTOS SET " & String.Join(", ", campos.Split(","c).Select(Function(c, n) c.Trim & " = @P" & n)) & " WHERE CODIGO = @P7", r.ItemArray.Skip(1).Concat({r(0)}).ToArray)
            Next
        End Try
    End Sub

End Class
