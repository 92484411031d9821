Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' The VAT module's master files and withholdings (frmLI_Menu ▸ Archivos, Movimientos) as a user runs them, each on two items.
''' </summary>
Partial Public Class IvaTests

    ''' <summary>The grid's rows as the user sees them: the first visible cells' text joined by "|".</summary>
    Public Shared Function Grilla(f As Form, columnas As Integer, Optional nombre As String = "dg") As List(Of String)
        ' New-row placeholders are skipped. Visible cells are ordered by DisplayIndex, which is
        ' the order on screen rather than the column collection's order, and only the first
        ' columnas of them are kept. For example, a row showing 11/2026, 5/11/2026 and 30500010912
        ' with columnas 2 gives "11/2026|5/11/2026". Empty cells leave empty segments, as in "||".
        Return Buscar(Of DataGridView)(f, nombre).Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.Visible).OrderBy(Function(c) c.OwningColumn.DisplayIndex).Take(columnas).Select(Function(c) c.FormattedValue))).ToList
    End Function

    ''' <summary>The text of the form's named status-bar label.</summary>
    Public Shared Function Etiqueta(f As Form, nombre As String) As String
        ' Only StatusStrips that are direct children of the form are searched, and First throws if
        ' none of their items has the given name.
        Return f.Controls.OfType(Of StatusStrip).SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)).First(Function(i) i.Name = nombre).Text
    End Function

    <Fact>
    Public Sub RetencionesSufridasDeIVASeGrabanYSeListanEnElPeriodo()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        ' A withholding is written through the data class in its own transaction, so the list
        ' already holds one row before the user adds the second.
        ContabilidadTests.Transaccion(Sub(tr) oLI_RETENCIONES_SUFRIDAS_IVA.INSERT(tr, 2026, 11, #11/5/2026#, "30500010912", 499, "123", 150.5D))
        Dim filas As List(Of String) = Nothing, total As String = Nothing
        ' The first lambda drives the list form and the second the edit form that New opens. filas
        ' ends up holding the row saved in the second lambda, so the grid is read after that form
        ' has saved and the list has been refreshed.
        EnMenuLI("MovimientosRetencionesSufridasIVAToolStripMenuItem",
                 Sub(f)
                     PulsarMenu(f, "NuevoToolStripButton1")
                     filas = Grilla(f, 6)
                     total = Etiqueta(f, "TotalToolStripStatusLabel2")
                 End Sub,
                 Sub(g)
                     Poner(g, "txtFecha", "06/11/2026")
                     Poner(g, "txtNumero_documento", "20123456786")
                     Poner(g, "txtCodigo_regimen", "499")
                     Poner(g, "txtNumero_certificado", "124")
                     ' Amounts are typed with a decimal comma, matching the "20,00" and "150,50"
                     ' the grid shows.
                     Poner(g, "txtImporte", "20,00")
                     Pulsar(g, "cmdGrabar")
                 End Sub)
        ' Exactly one message box is expected, the save confirmation; any validation message would
        ' add another entry.
        Assert.Equal({"El registro ha sido grabado."}, Mensajes)
        ' Regime 499 is shown zero-padded to eight digits as 00000499, and the rows come out in
        ' date order, 5/11 before 6/11.
        Assert.Equal({"11/2026|5/11/2026|30500010912|00000499|123|150,50", "11/2026|6/11/2026|20123456786|00000499|124|20,00"}, filas)
        ' The total is the sum of both amounts: 150,50 + 20,00 = 170,50.
        Assert.Equal("TOTAL: $ 170,50", total)
    End Sub

    <Fact>
    Public Sub RetencionesPracticadasDeIIBBSeGrabanYSeListanEnElPeriodo()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        ContabilidadTests.Transaccion(Sub(tr) oLI_RETENCIONES_PRACTICADAS_IIBB.INSERT(tr, 2026, 11, #11/5/2026#, "GOMEZ, JUAN CARLOS", "20123456786", "CALLE 2", "1", 1000D, 3D))
        Dim filas As List(Of String) = Nothing, total As String = Nothing
        EnMenuLI("MovimientosRetencionesPracticadasIIBBToolStripMenuItem",
                 Sub(f)
                     PulsarMenu(f, "NuevoToolStripButton1")
                     filas = Grilla(f, 9)
                     total = Etiqueta(f, "TotalToolStripStatusLabel2")
                 End Sub,
                 Sub(g)
                     Poner(g, "txtFecha", "06/11/2026")
                     Poner(g, "txtNumero_documento", "30500010912")
                     Poner(g, "txtNombre", "PROVEEDOR SA")
                     Poner(g, "txtDomicilio", "CALLE 3")
                     Poner(g, "txtNumero_constancia", "2")
                     Poner(g, "txtImporte_neto", "500,00")
                     Poner(g, "txtPorcentaje", "2,50")
                     Pulsar(g, "cmdAceptar")
                 End Sub)
        Assert.Equal({"El registro ha sido grabado."}, Mensajes)
        ' The net amount shows four decimals, and the last column is net times rate: 1000 × 3 % =
        ' 30,00 and 500 × 2,50 % = 12,50.
        Assert.Equal({"11/2026|5/11/2026|GOMEZ, JUAN CARLOS|20123456786|CALLE 2|1|1000,0000|3,00|30,00",
                      "11/2026|6/11/2026|PROVEEDOR SA|30500010912|CALLE 3|2|500,0000|2,50|12,50"}, filas)
        ' The total is 30,00 + 12,50 = 42,50.
        Assert.Equal("TOTAL: $ 42,50", total)
        ' The row is inserted with 10000 and 600 among its values, and the assertions below expect
        ' 600 both on screen and in the table after an unchanged save.
        ContabilidadTests.Transaccion(Sub(tr) oLI_RETENCIONES_PRACTICADAS_IVA.INSERT(tr, 2026, 11, 1, #11/3/2026#, "00010000101", 12100D, 767, 1, 10000D, #11/4/2026#, 1, 0, 600D, 0, #10/1/2026#, 1, "20123456786", ""))
        Dim leido As String = Nothing
        EnMenuLI("MovimientosRetencionesPracticadasIVAToolStripMenuItem",
                 Sub(f)
                     Dim dg As DataGridView = Buscar(Of DataGridView)(f, "dg")
                     ' CurrentCell must be a visible cell, since DataGridView refuses an invisible
                     ' one, so the first visible cell of row 0 is chosen to make Modificar edit
                     ' that row.
                     dg.CurrentCell = dg.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                     PulsarMenu(f, "ModificarToolStripButton1")
                 End Sub,
                 Sub(g)
                     ' A VAT withholding opened and saved unchanged keeps its amount, not its base.
                     leido = Buscar(Of Control)(g, "txtImporte_retencion").Text
                     Pulsar(g, "cmdAceptar")
                 End Sub)
        Assert.Equal("600,00", leido)
        ' The stored amount is read straight from the table for this company's row, so the check
        ' does not depend on how the grid formats it.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlCommand("SELECT IMPORTE_RETENCION FROM LI_RETENCIONES_PRACTICADAS_IVA WHERE REGISTRO_CUIT = @REGISTRO_CUIT", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Assert.Equal(600D, CDec(cm.ExecuteScalar))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PersonasSeAgreganYSeListan()
        IniciarPrograma()
        AltaCuit()
        ' Province 904 is the same code chosen later in the form, so both people share a
        ' jurisdiction.
        ContabilidadTests.Transaccion(Sub(tr) oLI_TABLA_PERSONAS.INSERT(tr, "GOMEZ, JUAN CARLOS", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, mLI_TIPOS.LI_TiposCondicionIIBBENUM.Inscripto, mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, "20123456786", "", "", "", "", "", "", "", 904, ""))
        Dim filas As List(Of String) = Nothing, registros As String = Nothing
        EnMenuLI("ArchivosContribuyentesToolStripMenuItem",
                 Sub(f)
                     PulsarMenu(f, "NuevoToolStripButton")
                     filas = Grilla(f, 7)
                     registros = Etiqueta(f, "RegistrosToolStripStatusLabel")
                 End Sub,
                 Sub(g)
                     Poner(g, "txtNombre", "ALFA SA")
                     ' Elegir selects combo entries by enum or code value, not by their displayed
                     ' text.
                     Elegir(g, "txtCondicion_iva", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto)
                     Elegir(g, "txtTipo_documento", mLI_TIPOS.LI_TiposDocumentoENUM.CUIT)
                     Poner(g, "txtNumero_documento", "30500010912")
                     Elegir(g, "txtTipo_condicion_iibb", mLI_TIPOS.LI_TiposCondicionIIBBENUM.Inscripto)
                     Elegir(g, "txtCodigo_provincia", 904)
                     Poner(g, "txtCalle", "SAN MARTIN")
                     Pulsar(g, "cmdGrabar")
                 End Sub)
        Assert.Equal({"El registro ha sido grabado."}, Mensajes)
        ' The new person gets 2 after the inserted 1 and is listed first. The sixth column is
        ' empty for both rows, and GOMEZ has no street.
        Assert.Equal({"2|ALFA SA|CUIT|30500010912|RESPONSABLE INSCRIPTO||SAN MARTIN", "1|GOMEZ, JUAN CARLOS|CUIT|20123456786|RESPONSABLE INSCRIPTO||"}, filas)
        ' The count label covers both people, the inserted one and the one saved through the form.
        Assert.Equal("REGISTROS: 2", registros)
    End Sub

    <Fact>
    Public Sub ConceptosYJurisdiccionesSeAgreganYSeListan()
        IniciarPrograma()
        AltaCuit()
        Dim filas As List(Of String) = Nothing
        EnMenuLI("ArchivosConceptosToolStripMenuItem",
                 Sub(f)
                     PulsarMenu(f, "NuevoToolStripButton")
                     filas = Grilla(f, 3)
                 End Sub,
                 Sub(g)
                     ' The list ends up also holding concept 10, CONCEPTO UNICO at 21%, which this
                     ' test never adds, so it comes with the company setup.
                     Poner(g, "txtCodigo", "20")
                     Poner(g, "txtDescripcion", "SERVICIOS")
                     Elegir(g, "txtTipo_porcentaje_iva", mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P1050)
                     Elegir(g, "txtRegistro_actividad", 1)
                     Pulsar(g, "cmdGrabar")
                 End Sub)
        Dim jurisdicciones As List(Of String) = Nothing
        ' Jurisdiction 901 is inserted directly and 904 through the form, so the list shows one of
        ' each.
        ContabilidadTests.Transaccion(Sub(tr) oLI_TABLA_JURISDICCIONES_CM.INSERT(tr, 901, mLI_TIPOS.LI_TiposJurisdiccionCMENUM.CoeficienteUnificado))
        EnMenuLI("ArchivosJurisdiccionesToolStripMenuItem",
                 Sub(f)
                     PulsarMenu(f, "NuevoToolStripButton")
                     jurisdicciones = Grilla(f, 3)
                 End Sub,
                 Sub(g)
                     Poner(g, "txtCodigo", "904")
                     Elegir(g, "txtTipo", mLI_TIPOS.LI_TiposJurisdiccionCMENUM.Otros)
                     Pulsar(g, "cmdGrabar")
                 End Sub)
        Assert.Equal({"El registro ha sido grabado."}, Mensajes)
        Assert.Equal({"10|CONCEPTO UNICO|21%", "20|SERVICIOS|10.5%"}, filas)
        ' Descriptions come from the province code: 901 is shown as CAPITAL FEDERAL and 904 as
        ' CÓRDOBA.
        Assert.Equal({"901|CAPITAL FEDERAL|COEFICIENTE UNIFICADO", "904|CÓRDOBA|INICIO ACTIVIDAD U OTROS"}, jurisdicciones)
    End Sub

    <Fact>
    Public Sub ParametrosPuntosDeVentaSeAgreganYSeListan()
        IniciarPrograma()
        AltaCuit()
        ' Point of sale 1 exists before the form opens, so the grid lists it ahead of the new
        ' point 2.
        ContabilidadTests.Transaccion(Sub(tr) oLI_TABLA_PUNTOS_VENTA.INSERT(tr, 1, 904, "10", "", Nothing, 0, 0))
        Dim filas As List(Of String) = Nothing
        ' The lambdas follow the forms as they open: the parameters menu, then the points-of-sale
        ' form that the node opens, then the edit form opened by cmdNuevo.
        EnMenuLI("ArchivosParametrosToolStripMenuItem",
                 Sub(f) AbrirNodo(f, "NodoPuntosVenta"),
                 Sub(p)
                     Pulsar(p, "cmdNuevo")
                     ' The grid already holds point 2, so it is read after the edit form has
                     ' saved.
                     filas = Grilla(p, 9)
                     ' Mono leaves a form disabled after a modal dialog it opened hides.
                     p.Enabled = True
                     ' Closing p lets control return to the parameters form.
                     p.Close()
                 End Sub,
                 Sub(g)
                     Poner(g, "txtNumero", "2")
                     Elegir(g, "txtCodigo_jurisdiccion", 901)
                     Poner(g, "txtPorcentaje_percepcion_iibb", "3,00")
                     Poner(g, "txtPorcentaje_percepcion_iva_2100", "1,50")
                     Pulsar(g, "cmdGrabar")
                 End Sub)
        ' Company, number, jurisdiction, sale concept, CAI, its expiry, ..., IIBB and VAT perception percentages.
        Assert.Equal({"1|1|904|10||||0|0", "1|2|901|||||3|1,5"}, filas)
    End Sub

    <Fact>
    Public Sub ImputacionesContablesDeVentasSeGrabanYVuelven()
        IniciarPrograma()
        AltaCuit()
        EnMenuLI("ArchivosImputacionesContablesToolStripMenuItem",
                 Sub(f)
                     Dim dg As DataGridView = Buscar(Of DataGridView)(f, "dgVentas")
                     ' The cells of rows 0 and 1 are set directly, as a user would type them,
                     ' before the save button is pressed.
                     dg.Rows(0).Cells("dgcCodigo_cuenta_ventas").Value = "4101"
                     dg.Rows(1).Cells("dgcCodigo_cuenta_ventas").Value = "2105"
                     PulsarMenu(f, "GrabarVentasToolStripButton1")
                 End Sub)
        Assert.Equal({"Los cambios han sido grabados."}, Mensajes)
        Dim filas As List(Of String) = Nothing
        ' Opening the form again reloads it from the database. The third row is still empty, so
        ' only the two edited rows were saved; Take(3) ignores the rest.
        EnMenuLI("ArchivosImputacionesContablesToolStripMenuItem", Sub(f) filas = Grilla(f, 2, "dgVentas"))
        Assert.Equal({"CLIENTES|4101", "VENTAS|2105", "DEBITO FISCAL IVA|"}, filas.Take(3))
    End Sub

End Class
