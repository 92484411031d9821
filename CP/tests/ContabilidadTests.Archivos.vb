Imports GalteMex

''' <summary>Ledger files: templates and their records, the price-index table, parameters.</summary>
Partial Public Class ContabilidadTests

    ''' <summary>
    ''' A template with a cash debit field and a sales credit field gives one record. That record,
    ''' given 500 per field, is saved as entry 1.
    ''' </summary>
    <Fact>
    Public Sub PlantillaConDosCamposDaUnRegistroQueSeGrabaComoAsiento()
        IniciarEmpresa()
        Cuentas({"1", "ACTIVO", "1", ""}, {"11", "CAJA", "1", "1"}, {"4", "INGRESOS", "3", ""}, {"41", "VENTAS", "3", "4"})
        ' Each template field is entered with a zero amount. The real amounts are typed later in
        ' the record through the importe steps.
        Dim conCampo As Func(Of String, String, Byte, Action(Of Form)) =
            Function(nombre, cuenta, tipo) Sub(f)
                                               Escribir(f, "txtNombre", nombre)
                                               Escribir(f, "txtCodigo_cuenta", cuenta)
                                               Campo(Of ComboBox)(f, "txtTipo_imputacion").SelectedValue = tipo
                                               Escribir(f, "txtImporte", "0")
                                               Clic(f, "cmdAceptar")
                                           End Sub
        Dim importe As Func(Of String, Action(Of Form)) = Function(valor) Sub(f)
                                                                               Escribir(f, "txtImporte", valor)
                                                                               Clic(f, "cmdAceptar")
                                                                           End Sub
        ' Both lists start empty, so a step that never runs fails its assertion on an empty list
        ' rather than on Nothing.
        Dim plantillas, registros As New List(Of String)
        Dim totales As String = ""
        Contabilidad(Sub(f)
                     End Sub,
                     Menu("PlantillasToolStripMenuItem1"),
                     Sub(f)
                         ' Nuevo returns only after the next three steps (the template and its two
                         ' fields), so the grid read next already lists the saved template.
                         Clic(f, "NuevoToolStripButton")
                         plantillas = Columna(Campo(Of DataGridView)(f, "dg"), "NOMBRE")
                         ' The menu is taken before the list closes, because the records list is
                         ' opened from it.
                         Dim menu As Form = f.MdiParent
                         f.Close()
                         Clic(menu, "RegistrosPlantillaToolStripButton1")
                     End Sub,
                     Sub(f)
                         Escribir(f, "txtNombre", "VENTA CONTADO")
                         ' Each cmdNuevo opens one field dialog. The two conCampo steps answer
                         ' them in order: cash on the debit side, then sales on the credit side.
                         Clic(f, "cmdNuevo")
                         Clic(f, "cmdNuevo")
                         Clic(f, "cmdGrabar")
                     End Sub,
                     conCampo("COBRO", "11", CByte(mCG_TIPOS.CG_TiposImputacionENUM.Debito)),
                     conCampo("VENTA", "41", CByte(mCG_TIPOS.CG_TiposImputacionENUM.Credito)),
                     Sub(f)
                         ' Nuevo is answered by the steps up to the two amounts. GrabarAsiento
                         ' below is answered by the last step.
                         Clic(f, "NuevoToolStripButton")
                         Dim dg As DataGridView = Campo(Of DataGridView)(f, "dg")
                         ' The first visible cell is used because a hidden cell cannot be made
                         ' current. Setting it selects the record that GrabarAsiento acts on.
                         dg.CurrentCell = dg.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                         Clic(f, "GrabarAsientoToolStripButton1")
                         ' Read after saving, NUMERO_ASIENTO holds the number of the entry the
                         ' record produced.
                         registros = Columna(dg, "NUMERO_ASIENTO")
                         Salir(f)
                     End Sub,
                     Sub(f) Clic(f, "cmdAceptar"),
                     Sub(f) Clic(f, "cmdAceptar"),
                     Sub(f)
                         Campo(Of Control)(f, "txtFecha").Text = "31/03/2026"
                         Escribir(f, "txtDescripcion", "VENTA DEL DIA")
                         Dim dg As DataGridView = Campo(Of DataGridView)(f, "dg")
                         ' There is one Modificar per field row. Each is answered by an importe
                         ' step: 500 for cash, then 500 for sales.
                         For Each r As DataGridViewRow In dg.Rows
                             dg.CurrentCell = r.Cells("dgcImporte_cargado")
                             Clic(f, "ModificarToolStripButton")
                         Next
                         Clic(f, "cmdGrabar")
                     End Sub,
                     importe("500"), importe("500"),
                     Sub(f)
                         ' The totals are read as the form shows them, with two decimals, before
                         ' Grabar saves the entry.
                         totales = Campo(Of Control)(f, "txtTotal_debe").Text & "/" & Campo(Of Control)(f, "txtTotal_haber").Text
                         Clic(f, "cmdGrabar")
                     End Sub)
        Assert.Equal({"VENTA CONTADO"}, plantillas)
        Assert.Equal("500,00/500,00", totales)
        Assert.Contains("1 asientos han sido generados.", Mensajes)
        Assert.Equal({"1"}, registros)
        Assert.Equal(500D, CDec(Escalar("SELECT SUM(IMPORTE_DEBE) FROM CG_ASIENTOS_IMPUTACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT")))
    End Sub

    ''' <summary>
    ''' A two-month index book is written, imported through the open-file dialog, given its
    ''' coefficients and saved as the price-index table.
    ''' </summary>
    <Fact>
    Public Sub TablaDeIndicesSeImportaDeUnLibroYSeGrabaConSusCoeficientes()
        IniciarEmpresa()
        ' The book goes to the program's current path, and that full name is what Abrir later
        ' types into the dialog.
        Dim archivo As String = IO.Path.Combine(oConfiguracionPATHs.PATH_ACTUAL, "IPC.xlsx")
        Using libro As New ClosedXML.Excel.XLWorkbook
            Dim hoja = libro.AddWorksheet("INDICES")
            hoja.Cell(1, 1).Value = "FECHA" : hoja.Cell(1, 2).Value = "IPC"
            ' The dates are first days of month, and the import shows them as the periods 11/2026
            ' and 12/2026.
            hoja.Cell(2, 1).Value = #11/1/2026# : hoja.Cell(2, 2).Value = 100
            hoja.Cell(3, 1).Value = #12/1/2026# : hoja.Cell(3, 2).Value = 125
            libro.SaveAs(archivo)
        End Using
        Dim periodos, coeficientes As New List(Of String)
        Contabilidad(Sub(f)
                     End Sub,
                     Menu("ArchivosActualizarTalbaDeIndicesToolStripMenuItem"),
                     Sub(f)
                         ' The file dialog this opens is answered by Abrir, the step after this
                         ' one. The last step presses Aceptar on the form that opens after it.
                         Clic(f, "ImprtarTablaIndicesToolStripButton1")
                         Clic(f, "CalcularCoeficientesToolStripButton1")
                         periodos = Columna(Campo(Of DataGridView)(f, "dg"), "PERIODO")
                         coeficientes = Columna(Campo(Of DataGridView)(f, "dg"), "COEF_IPC")
                         Clic(f, "GrabarToolStripButton1")
                         Salir(f)
                     End Sub,
                     Abrir(archivo),
                     Sub(f) Clic(f, "cmdAceptar"))
        Assert.Equal({"11/2026", "12/2026"}, periodos)
        ' The expected coefficients match the closing index over each month's own, less one:
        ' 125/100 − 1 = 0,25 and 125/125 − 1 = 0.
        Assert.Equal({"0,25", "0"}, coeficientes)
        Assert.Contains("Los registros han sido grabados.", Mensajes)
        ' The sum is 100 + 125 = 225. The query has no company filter, so it adds every row in the
        ' table.
        Assert.Equal(225D, CDec(Escalar("SELECT SUM(IPC) FROM CG_TABLA_INDICES_PRECIO")))
    End Sub

    ''' <summary>
    ''' An unknown RECPAM code is refused with a message. With both codes existing, the parameters
    ''' are saved and their descriptions are shown when the form opens again.
    ''' </summary>
    <Fact>
    Public Sub ParametrosGrabanLasCuentasDeRecpamYResultadoQueExisten()
        IniciarEmpresa()
        Cuentas({"3", "PATRIMONIO NETO", "5", ""}, {"31", "RESULTADO DEL EJERCICIO", "5", "3"}, {"4", "INGRESOS", "3", ""}, {"45", "RECPAM", "3", "4"})
        Dim leidas As String = ""
        Contabilidad(Sub(f)
                     End Sub,
                     Sub(f)
                         ' The first opening is answered by the next step and the second by the
                         ' one after, which reads what the first saved. Salir then closes the
                         ' menu.
                         Clic(f, "ParámetrosToolStripMenuItem")
                         Clic(f, "ParámetrosToolStripMenuItem")
                         Clic(f, "SalirToolStripButton1")
                     End Sub,
                     Sub(f)
                         ' No account has code 99, so the first Grabar gives "Código
                         ' inexistente.". The second, with 45, goes through.
                         Escribir(f, "txtCodigo_cuenta_recpam", "99")
                         Escribir(f, "txtCodigo_cuenta_resultado", "31")
                         Clic(f, "cmdGrabar")
                         Escribir(f, "txtCodigo_cuenta_recpam", "45")
                         Clic(f, "cmdGrabar")
                     End Sub,
                     Sub(f)
                         ' The descriptions read here come from the codes saved during the
                         ' previous opening.
                         leidas = Campo(Of Control)(f, "txtDescripcion_cuenta_recpam").Text & "/" & Campo(Of Control)(f, "txtDescripcion_cuenta_resultado").Text
                         Clic(f, "cmdCancelar")
                     End Sub)
        ' Mensajes must hold exactly these two messages, in this order.
        Assert.Equal({"Código inexistente.", "Se guardo el registro."}, Mensajes)
        Assert.Equal("RECPAM/RESULTADO DEL EJERCICIO", leidas)
        Assert.Equal("31", oCG_TABLA_PARAMETROS.SELECT_CODIGO_RESULTADO)
    End Sub

End Class
