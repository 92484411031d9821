Imports GalteMex

''' <summary>
''' Payroll master files over the class's shared data: situations of service, user functions in a formula, a
''' copied concept and an employee's leave and re-entry. Each test leaves the shared data as it found it.
''' </summary>
Partial Public Class SueldosTests

    ''' <summary>The grid row (dg) whose column holds the code, made the current one.</summary>
    Friend Shared Sub Fila(f As Form, columna As String, codigo As Long)
        Dim dg As DataGridView = Buscar(Of DataGridView)(f, "dg")
        dg.CurrentCell = dg.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells(columna).Value) = codigo).Cells(columna)
    End Sub

    ''' <summary>Archivos > Situaciones de revista: a new situation, and Borrar deletes it.</summary>
    <Fact>
    Public Sub SituacionDeRevistaNuevaYBorrada()
        EnMenu("ArchivosSituacionesRevistaToolStripMenuItem7",
               Sub(situaciones)
                   Elegir(situaciones, "NuevoToolStripButton")
                   Elegir(situaciones, "BorrarToolStripButton")
               End Sub,
               Sub(d)
                   Escribir(d, "txtDescripcion", "LICENCIA DE PRUEBA")
                   Grabar(d)
               End Sub)
        Assert.Contains("El registro se ha borrado.", Mensajes)
        Assert.Empty(Consultar("SELECT CODIGO FROM SJ_TABLA_SITUACIONES_REVISTA WHERE DESCRIPCION = 'LICENCIA DE PRUEBA'"))
    End Sub

    ''' <summary>
    ''' Archivos > Fórmulas: a function saved there (PORCENTAJE_PRESENTISMO, 10) compiles in a new concept's
    ''' formula, and the liquidation gives CON(1) * 10 / 100 for each legajo.
    ''' </summary>
    <Fact>
    Public Sub FuncionDelUsuarioEnLaFormulaDeUnConcepto()
        Try
            SinRecibos()
            JuntoAlEjecutable(Sub() AbrirSueldos(
                Sub(menu) Elegir(menu, "FórmulasToolStripMenuItem"),
                Sub(formulas)
                    Elegir(formulas, "NuevoToolStripButton")
                    Siguiente(formulas, "ConceptosToolStripMenuItem")
                End Sub,
                Sub(d)
                    Escribir(d, "txtNombre", "PORCENTAJE_PRESENTISMO")
                    Escribir(d, "txtFormula", "10")
                    Grabar(d)
                End Sub,
                Sub(conceptos)
                    Elegir(conceptos, "NuevoToolStripButton")
                    Siguiente(conceptos, "MovimientosLiquidacionToolStripMenuItem")
                End Sub,
                Sub(d) Concepto(d, "3", "PRESENTISMO", "CON(1) * PORCENTAJE_PRESENTISMO / 100", mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Adicionales),
                Sub(recibos)
                    LiquidacionGlobal(recibos)
                    Siguiente(recibos, Nothing)
                End Sub,
                Sub(d) Liquidar(d)))
            Assert.Equal({812000D, 20000D, 81200D}, Montos(1))
            Assert.Equal({812000D, 45000D, 81200D}, Montos(2))
        Finally
            ContabilidadTests.Transaccion(Sub(tr) oSJ_TABLA_CONCEPTOS.DELETE(tr, 3))
            oSJ_TABLA_FORMULAS.DELETE("PORCENTAJE_PRESENTISMO")
            SinRecibos()
        End Try
    End Sub

    ''' <summary>
    ''' Archivos > Conceptos > Copiar: concept 1 saved again as concept 3 keeps its type, formula and agreement, ticked
    ''' in the grid's column of agreement 130 as concept 1 is. A code of 3,5 is first refused with the form's message.
    ''' </summary>
    <Fact>
    Public Sub ConceptoCopiado()
        Dim convenio As New List(Of Object)
        Try
            EnMenu("ConceptosToolStripMenuItem",
                   Sub(conceptos)
                       Fila(conceptos, "dgcCodigo", 1)
                       Elegir(conceptos, "CopiarToolStripButton1")
                       Dim dg As DataGridView = Buscar(Of DataGridView)(conceptos, "dg")
                       Dim columna As DataGridViewColumn = dg.Columns.Cast(Of DataGridViewColumn).Single(Function(c) c.HeaderText = "130_EMPLEADOS DE COMERCIO")
                       convenio.AddRange(dg.Rows.Cast(Of DataGridViewRow).OrderBy(Function(r) CLng(r.Cells("dgcCodigo").Value)).Select(Function(r) r.Cells(columna.Index).FormattedValue))
                   End Sub,
                   Sub(d)
                       Escribir(d, "txtCodigo", "3,5")
                       Pulsar(d, "cmdGrabar")
                       Assert.Contains("Código incorrecto.", Mensajes)
                       Escribir(d, "txtCodigo", "3")
                       Escribir(d, "txtDescripcion", "SUELDO BASICO COPIA")
                       Grabar(d)
                   End Sub)
            Assert.Equal({"1 1 BASICO() 130", "3 1 BASICO() 130"}, Consultar("SELECT C.CODIGO, C.TIPO, C.FORMULA_MONTO, V.CODIGO_CONVENIO FROM SJ_TABLA_CONCEPTOS C INNER JOIN SJ_TABLA_CONCEPTOS_CONVENIOS V ON V.CODIGO = C.CODIGO WHERE C.CODIGO <> 2 ORDER BY C.CODIGO").Select(Function(r) String.Join(" ", r.ItemArray)))
            Assert.Equal(New Object() {True, True, True}, convenio)
        Finally
            ContabilidadTests.Transaccion(Sub(tr) oSJ_TABLA_CONCEPTOS.DELETE(tr, 3))
        End Try
    End Sub

    ''' <summary>
    ''' Personal > Legajos: legajo 2 given a leave date (Modificar) and its leave (Baja), then Reingreso: with the
    ''' leave date cleared it is active again, with its situation of service on the date given.
    ''' </summary>
    <Fact>
    Public Sub LegajoDadoDeBajaReingresa()
        Try
            EnMenu("PersonalLegajosToolStripMenuItem",
                   Sub(legajos)
                       For Each item In {"ModificarToolStripButton", "BajaToolStripMenuItem", "ReingresoToolStripMenuItem"}
                           Fila(legajos, "dgcLegajo", 2)
                           Elegir(legajos, item)
                       Next
                   End Sub,
                   Sub(d)
                       ' A branch code above a Short and a category code above an Integer, each box left: they stay as typed.
                       Dim sucursal As String = Buscar(Of TextBox)(d, "txtCr_sucursal").Text
                       Escribir(d, "txtCr_sucursal", "40000")
                       Invocar(d, "txtCr_sucursal_LostFocus")
                       Assert.Equal("40000", Buscar(Of TextBox)(d, "txtCr_sucursal").Text)
                       Escribir(d, "txtCr_sucursal", sucursal)
                       Escribir(d, "txtCodigo_categoria", "9999999999")
                       Invocar(d, "txtCategoria1_LostFocus")
                       Assert.Equal("", Buscar(Of Control)(d, "txtDescripcion_categoria").Text)
                       Escribir(d, "txtCodigo_categoria", "1")
                       Invocar(d, "txtCategoria1_LostFocus")
                       Buscar(Of MaskedTextBox)(d, "txtEgreso").Text = "31/10/2026"
                       Grabar(d)
                   End Sub,
                   Sub(d)
                       Buscar(Of MaskedTextBox)(d, "txtEgreso").Text = ""
                       Grabar(d)
                   End Sub,
                   Sub(situacion)
                       Buscar(Of Control)(situacion, "txtFecha").Text = "01/12/2026"
                       Grabar(situacion)
                   End Sub)
            Assert.Contains("El reigsro ha sido dado de baja.", Mensajes)
            Dim legajo As DataRow = Consultar("SELECT ACTIVO, FECHA_EGRESO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @C AND LEGAJO = 2").Single
            Assert.True(CBool(legajo("ACTIVO")))
            Assert.True(IsDBNull(legajo("FECHA_EGRESO")))
            Assert.Equal({"01/03/2020 1", "01/12/2026 1"}, Consultar("SELECT FECHA, CODIGO FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS WHERE REGISTRO_CUIT = @C AND LEGAJO = 2 ORDER BY FECHA").Select(Function(r) CDate(r(0)).ToString("dd/MM/yyyy") & " " & r(1)))
        Finally
            Ejecutar("DELETE FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS WHERE REGISTRO_CUIT = @C AND LEGAJO = 2 AND FECHA > @P0", #3/1/2020#)
            Ejecutar("UPDATE SJ_TABLA_LEGAJOS SET FECHA_EGRESO = NULL, ACTIVO = 1 WHERE REGISTRO_CUIT = @C AND LEGAJO = 2")
        End Try
    End Sub

    ''' <summary>
    ''' Archivos > Parámetros > F931 - Valores predeterminados, then Personal > Legajos > Nuevo: the new employee's
    ''' condition and contracting codes start as the company's defaults (taken away afterwards).
    ''' </summary>
    <Fact>
    Public Sub LegajoNuevoConLosValoresPredeterminadosF931()
        Dim codigos() As String = Nothing
        Try
            EnMenu("ArchivosParametrosToolStripMenuItem", Sub(f) Nodo(f, "NodoValoresPredeterminados931"),
                   Sub(d)
                       For Each codigo In {"condicion|1", "siniestrado|0", "actvidad|49", "modalidad_contrtacion|8"}
                           Escribir(d, "txtCodigo_" & codigo.Split("|"c)(0), codigo.Split("|"c)(1))
                       Next
                       Pulsar(d, "cmdGrabar")
                   End Sub)
            EnMenu("PersonalLegajosToolStripMenuItem", Sub(legajos) Elegir(legajos, "NuevoToolStripButton"),
                   Sub(d)
                       codigos = {"Codigo_condicion", "codigo_contratacion"}.Select(Function(c) Buscar(Of TextBox)(d, "txtSICOSS_" & c).Text).ToArray
                       Pulsar(d, "cmdCancelar")
                   End Sub)
            Assert.Equal({"1", "8"}, codigos)
        Finally
            Ejecutar("UPDATE TABLA_CUITS SET SJ_SICOSS_DEFAULT_CODIGO_CONDICION = NULL, SJ_SICOSS_DEFAULT_CODIGO_SINIESTRADO = NULL, SJ_SICOSS_DEFAULT_CODIGO_ACTIVIDAD = NULL, SJ_SICOSS_DEFAULT_CODIGO_CONTRATACION = NULL WHERE REGISTRO = @C")
        End Try
    End Sub

End Class
