Imports GalteMex

''' <summary>
''' Payroll jobs run from frmSJ_Menu over the shared data (DatosComunes): income-tax tables, imputations, parameters,
''' days worked, payment lists and the listings (staff, master files, receipts, totals, monthly, by range, by
''' employee, union returns, page numbering), each read back from its screen, its .xlsx or its file.
''' </summary>
Partial Public Class SueldosTests

    ''' <summary>
    ''' Opens the menu item of frmSJ_Menu and runs the action on the form it opens, which then closes with the menu;
    ''' the steps answer, in order, the forms the action opens.
    ''' </summary>
    Friend Shared Sub EnMenu(item As String, accion As Action(Of Form), ParamArray pasos() As Action(Of Form))
        Dim menu As Form = Nothing
        Dim antes As Action(Of Form)() = {
            Sub(m)
                menu = m
                Elegir(m, item)
            End Sub,
            Sub(f)
                Try
                    accion(f)
                Finally
                    f.Enabled = True
                    f.Close()
                    menu.DialogResult = DialogResult.Cancel
                End Try
            End Sub}
        JuntoAlEjecutable(Sub() AbrirSueldos(antes.Concat(pasos).ToArray))
    End Sub

    ''' <summary>Clicks the button of a job that ends opening the file it saved (Process.Start: no desktop opener here).</summary>
    Friend Shared Sub Exportar(f As Form, boton As String)
        Try
            Elegir(f, boton)
        Catch ex As ComponentModel.Win32Exception
        End Try
    End Sub

    ''' <summary>
    ''' A save dialog accepted with the name the program proposed, given the extension where the program's filter
    ''' names none ("|XLSX": Mono's dialog then appends "XLSX" with no dot, and the book is refused), as a user types it.
    ''' </summary>
    Friend Shared Sub Guardar(d As Form)
        Dim nombre As ComboBox = NombreDelDialogo(d)
        If IO.Path.GetExtension(nombre.Text) = "" Then nombre.Text &= ".XLSX"
        Aceptar(d)
    End Sub

    ''' <summary>A file dialog accepted with the file typed in.</summary>
    Friend Shared Function Abrir(archivo As String) As Action(Of Form)
        Return Sub(d)
                   NombreDelDialogo(d).Text = archivo
                   Aceptar(d)
               End Sub
    End Function

    Private Shared Function NombreDelDialogo(d As Form) As ComboBox
        Dim dialogo As Object = GetType(CommonDialog).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm").GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d)
        Return CType(GetType(FileDialog).GetField("fileNameComboBox", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dialogo), ComboBox)
    End Function

    ''' <summary>The rows of the first sheet of the book a job saved under the name, cells joined by "|"; the book goes.</summary>
    Friend Shared Function Libro(nombre As String) As String()
        Dim ruta As String = Archivo(nombre)
        Try
            Using xl As New ClosedXML.Excel.XLWorkbook(ruta)
                Return xl.Worksheet(1).RowsUsed.Select(Function(r) String.Join("|", r.CellsUsed.Select(Function(c) c.Value.ToString))).ToArray
            End Using
        Finally
            IO.File.Delete(ruta)
        End Try
    End Function

    ''' <summary>The lines of the text file a job saved under the name; the file goes.</summary>
    Friend Shared Function Texto(nombre As String) As String()
        Dim ruta As String = Archivo(nombre)
        Try
            Return IO.File.ReadAllLines(ruta)
        Finally
            IO.File.Delete(ruta)
        End Try
    End Function

    ''' <summary>The rows of a grid as shown, the visible cells joined by "|".</summary>
    Friend Shared Function Grilla(f As Form, nombre As String) As String()
        Return Grilla(Buscar(Of DataGridView)(f, nombre))
    End Function

    Friend Shared Function Grilla(dg As DataGridView) As String()
        Return dg.Rows.Cast(Of DataGridViewRow).
            Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.Visible).Select(Function(c) c.FormattedValue))).ToArray
    End Function

    ''' <summary>A step that keeps what a screen listing shows (its first group picked in its list: its grids' rows) and closes it.</summary>
    Friend Shared Function Leer(destino As List(Of String)) As Action(Of Form)
        Return Sub(p)
                   Dim lv As ListView = Todos(p).OfType(Of ListView).FirstOrDefault
                   If lv IsNot Nothing AndAlso lv.Items.Count > 0 Then lv.Items(0).Selected = True
                   destino.AddRange(Todos(p).OfType(Of DataGridView).SelectMany(Function(g) Grilla(g)))
                   p.Close()
               End Sub
    End Function

    ''' <summary>Makes the grid row current and clicks the button, as a user picking a row to edit (the form re-enabled around the dialog: Mono).</summary>
    Friend Shared Sub EnFila(f As Form, grilla As String, fila As Integer, boton As String)
        f.Enabled = True
        If f.MdiParent IsNot Nothing Then f.MdiParent.Enabled = True
        Dim dg As DataGridView = Buscar(Of DataGridView)(f, grilla)
        dg.CurrentCell = dg.Rows(fila).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        If TypeOf f.Controls.Find(boton, True).FirstOrDefault Is Button Then Pulsar(f, boton) Else Elegir(f, boton)
        f.Enabled = True
        If f.MdiParent IsNot Nothing Then f.MdiParent.Enabled = True
    End Sub

    ''' <summary>Archivos > Ganancias > Tramos de imposición: a year initialised, two brackets of January edited, copied to the next year.</summary>
    <Fact>
    Public Sub TramosDeImposicion()
        Dim tramos() As String = Nothing
        EnMenu("ArchivosGananciasTramosDeImposiciónToolStripMenuItem",
               Sub(f)
                   Escribir(f, "txtEjercicio", "2040")
                   Pulsar(f, "cmdInicializarEjercicio")
                   Invocar(f, "txtEjercicio_LostFocus")
                   EnFila(f, "dg", 0, "cmdModificarTramo")
                   EnFila(f, "dg", 1, "cmdModificarTramo")
                   Escribir(f, "txtEjercicio", "2041")
                   Pulsar(f, "cmdImportarAnterior")
                   Invocar(f, "txtEjercicio_LostFocus")
                   tramos = Grilla(f, "dg")
               End Sub,
               Sub(d) Tramo(d, "100000", "0", "5", "0"),
               Sub(d) Tramo(d, "200000", "5000", "9", "100000"))
        Assert.Contains("Proceso concluído.", Mensajes)
        Assert.Equal({"1|100.000,00|0,00|5,00|0,00|", "2|200.000,00|5.000,00|9,00|100.000,00|", "3|0,00|0,00|0,00|0,00|"}, tramos.Take(3))
        Assert.Equal(7, tramos.Length)
    End Sub

    Private Shared Sub Tramo(d As Form, hasta As String, monto As String, porcentaje As String, excedente As String)
        Escribir(d, "txtHasta", hasta)
        Escribir(d, "txtMonto", monto)
        Escribir(d, "txtPorcentaje", porcentaje)
        Escribir(d, "txtExcedente", excedente)
        Pulsar(d, "cmdGrabar")
    End Sub

    ''' <summary>
    ''' Archivos > Ganancias > Deducciones generales topes (two months of a year edited, copied to the next year) and
    ''' Deducciones anuales topes (two years).
    ''' </summary>
    <Fact>
    Public Sub TopesDeDeducciones()
        Dim mensuales() As String = Nothing, anuales() As String = Nothing
        EnMenu("ArchivosGananciasDeduccionesPersonalesTopesToolStripMenuItem",
               Sub(f)
                   Escribir(f, "txtEjercicio", "2040")
                   Invocar(f, "txtEjercicio_LostFocus")
                   EnFila(f, "dg", 0, "cmdModificarRenglon")
                   EnFila(f, "dg", 1, "cmdModificarRenglon")
                   Escribir(f, "txtEjercicio", "2041")
                   Pulsar(f, "cmdCopiarEjercicioAnterior")
                   mensuales = Grilla(f, "dg")
               End Sub,
               Sub(d) Topes(d, "1000", "2000", "3000", "4000", "5000", "6000"),
               Sub(d) Topes(d, "1100", "2100", "3100", "4100", "5100", "6100"))
        EnMenu("ArchivosGananciasDeduccionesAnualesTopesToolStripMenuItem",
               Sub(f)
                   Elegir(f, "NuevoToolStripButton1")
                   Elegir(f, "NuevoToolStripButton1")
                   anuales = Grilla(f, "dg")
               End Sub,
               Sub(d) TopeAnual(d, "2040", "70000"),
               Sub(d) TopeAnual(d, "2041", "80000"))
        Assert.Equal({"01 - Enero|1.000,00|2.000,00|3.000,00|4.000,00|5.000,00|6.000,00", "02 - Febrero|1.100,00|2.100,00|3.100,00|4.100,00|5.100,00|6.100,00", "03 - Marzo||||||"}, mensuales.Take(3))
        Assert.Equal({"2041|80.000,00", "2040|70.000,00"}, anuales.Select(Function(a) String.Join("|", a.Split("|"c).Take(2))))
    End Sub

    Private Shared Sub Topes(d As Form, ParamArray importes() As String)
        For Each campo In {"Cuotas_medicas", "Donaciones", "Seguro_vida", "Gastos_sepelio", "Intereses_hipotecarios", "Personal_domestico"}.Zip(importes, Function(c, i) (c, i))
            Escribir(d, "txt" & campo.c, campo.i)
        Next
        Pulsar(d, "cmdGrabar")
    End Sub

    Private Shared Sub TopeAnual(d As Form, ejercicio As String, importe As String)
        Escribir(d, "txtEjercicio", ejercicio)
        Escribir(d, "txtGastos_medicos", importe)
        Pulsar(d, "cmdGrabar")
    End Sub

    ''' <summary>Herramientas > Ganancias > Importar TABLA_RG_5076_2022_11.xlsx: the sheet HOJA1's two rows replace the table's 2022 rows.</summary>
    <Fact>
    Public Sub ImportarTablaRG5076()
        Dim libro As String = IO.Path.Combine(Datos.Carpeta, "TABLA_RG_5076_2022_11.xlsx")
        Using xl As New ClosedXML.Excel.XLWorkbook
            Dim hoja = xl.AddWorksheet("HOJA1")
            hoja.Cell(1, 1).Value = "SUELDO"
            hoja.Cell(1, 2).Value = "DE"
            hoja.Cell(2, 1).Value = 700000
            hoja.Cell(2, 2).Value = 150000.5
            hoja.Cell(3, 1).Value = 812000
            hoja.Cell(3, 2).Value = 90000
            xl.SaveAs(libro)
        End Using
        AbrirSueldos(Sub(menu)
                         Elegir(menu, "HerramientasGananciasImportarTABLA_RG_5076_2022_11ToolStripMenuItem6")
                         menu.DialogResult = DialogResult.Cancel
                     End Sub,
                     Abrir(libro))
        Assert.Equal({"Proceso concluído."}, Mensajes)
        Assert.Equal({"700000,0000|150000,5000", "812000,0000|90000,0000"}, Consultar("SELECT SUELDO_BRUTO, DEDUCCION_ESPECIAL FROM SJ_TABLA_RG_5076_2022_11 WHERE ANIO = 2022 ORDER BY SUELDO_BRUTO").Select(Function(r) String.Join("|", r.ItemArray)))
    End Sub

    ''' <summary>Archivos > Imputaciones contables: an account for each concept and the two fixed accounts.</summary>
    <Fact>
    Public Sub ImputacionesContables()
        Dim pantalla() As String = Nothing
        EnMenu("ArchivosImputacionesContablesToolStripMenuItem6",
               Sub(f)
                   Dim dg As DataGridView = Buscar(Of DataGridView)(f, "dgVentas")
                   dg.Rows(0).Cells("dgcCodigo_cuenta_ventas").Value = "5101"
                   dg.Rows(1).Cells("dgcCodigo_cuenta_ventas").Value = "5102"
                   Escribir(f, "txtCodigo_cuenta_neto", "2101")
                   Escribir(f, "txtCodigo_cuenta_contribuciones", "2102")
                   Elegir(f, "GrabarVentasToolStripButton1")
               End Sub)
        Assert.Equal({"Los cambios han sido grabados."}, Mensajes)
        Assert.Equal({"1|5101", "2|5102"}, Consultar("SELECT CODIGO_CONCEPTO, CODIGO_CUENTA FROM SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS WHERE REGISTRO_CUIT = @C ORDER BY CODIGO_CONCEPTO").Select(Function(r) String.Join("|", r.ItemArray)))
        Assert.Equal({"1|2101", "2|2102"}, Consultar("SELECT TIPO, CODIGO FROM SJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS WHERE REGISTRO_CUIT = @C ORDER BY TIPO").Select(Function(r) String.Join("|", r.ItemArray)))
    End Sub

    ''' <summary>Archivos > Parámetros: the ART values and the receipt captions (the captions put back afterwards).</summary>
    <Fact>
    Public Sub ParametrosDelModulo()
        Dim leyendas As String() = {oTABLA_CUIT.SELECT_SJ_LEYENDA_RECIBO1(REGISTRO_CUIT), oTABLA_CUIT.SELECT_SJ_LEYENDA_RECIBO2(REGISTRO_CUIT)}
        Try
            EnMenu("ArchivosParametrosToolStripMenuItem",
                   Sub(f)
                       Nodo(f, "NodoART")
                       Nodo(f, "NodoLeyendasRebio")
                   End Sub,
                   Sub(d)
                       Escribir(d, "txtFFE", "1,5")
                       Escribir(d, "txtFijo", "300")
                       Escribir(d, "txtPorcentaje", "2,75")
                       Pulsar(d, "cmdGrabar")
                   End Sub,
                   Sub(d)
                       Escribir(d, "txtLeyenda1", "RECIBO DE SUELDO")
                       Escribir(d, "txtLeyenda2", "ART. 140 LCT")
                       Pulsar(d, "cmdGrabar")
                   End Sub)
            Assert.Equal({1.5D, 300D, 2.75D}, {oTABLA_CUIT.SELECT_ART_FFE(REGISTRO_CUIT), oTABLA_CUIT.SELECT_ART_FIJO(REGISTRO_CUIT), oTABLA_CUIT.SELECT_ART_PORCENTAJE(REGISTRO_CUIT)})
            Assert.Equal({"RECIBO DE SUELDO", "ART. 140 LCT"}, {oTABLA_CUIT.SELECT_SJ_LEYENDA_RECIBO1(REGISTRO_CUIT), oTABLA_CUIT.SELECT_SJ_LEYENDA_RECIBO2(REGISTRO_CUIT)})
        Finally
            oTABLA_CUIT.UPDATE_SJ_LEYENDAS_RECIBO1(REGISTRO_CUIT, leyendas(0))
            oTABLA_CUIT.UPDATE_SJ_LEYENDAS_RECIBO2(REGISTRO_CUIT, leyendas(1))
        End Try
    End Sub

    ''' <summary>Double-clicks the tree node of the parameters form.</summary>
    Private Shared Sub Nodo(f As Form, nombre As String)
        Dim tv As TreeView = Buscar(Of TreeView)(f, "tv")
        Dim args As New TreeNodeMouseClickEventArgs(tv.Nodes.Find(nombre, True)(0), MouseButtons.Left, 2, 0, 0)
        GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tv, {args})
    End Sub

    ''' <summary>Movimientos > Días del mes trabajados: the days of both employees in the active month.</summary>
    <Fact>
    Public Sub DiasTrabajados()
        Dim dias() As String = Nothing
        EnMenu("DiasDelMesTrabajadosToolStripMenuItem2",
               Sub(f)
                   Elegir(f, "NuevoToolStripButton")
                   Elegir(f, "NuevoToolStripButton")
                   dias = Grilla(f, "dg")
               End Sub,
               Sub(d) Trabajados(d, "1", "22"),
               Sub(d) Trabajados(d, "2", "18"))
        Assert.Equal({"2|GOMEZ ANA|18,00|", "1|PEREZ JUAN|22,00|"}, dias)
        Assert.Equal({"1|22", "2|18"}, Consultar("SELECT LEGAJO, CANTIDAD FROM SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS WHERE REGISTRO_CUIT = @C AND ANIO = 2026 AND MES = 11 ORDER BY LEGAJO").Select(Function(r) r(0) & "|" & CInt(r(1))))
    End Sub

    Private Shared Sub Trabajados(d As Form, legajo As String, cantidad As String)
        Escribir(d, "txtLegajo", legajo)
        Invocar(d, "txtLegajo_LostFocus")
        Escribir(d, "txtCantidad", cantidad)
        Pulsar(d, "cmdGrabar")
    End Sub

    ''' <summary>Ticks every entry of the listing, then shows it on screen and saves its .xlsx.</summary>
    Friend Shared Sub Listar(f As Form)
        Dim botones = Todos(f).OfType(Of ToolStrip).SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)).Select(Function(i) i.Name).ToList
        If botones.Contains("SeleccionarTodoToolStripButton") Then Elegir(f, "SeleccionarTodoToolStripButton")
        Elegir(f, "PantallaToolStripButton")
        If botones.Contains("ExcelToolStripButton") Then Exportar(f, "ExcelToolStripButton")
    End Sub

    ''' <summary>The fields of a "|"-joined row, by position, joined again.</summary>
    Friend Shared Function Campos(fila As String, ParamArray posiciones() As Integer) As String
        Dim celdas() As String = fila.Split("|"c)
        Return String.Join("|", posiciones.Select(Function(p) celdas(p)))
    End Function

    ''' <summary>Listados > Totales generales (each tab's Deseleccionar todo / Seleccionar todo), Padrón de liquidación and Liquidación de haberes of the active liquidation, on screen and in their .xlsx.</summary>
    <Fact>
    Public Sub TotalesYPadronDeLaLiquidacion()
        Liquidado(Nothing)
        Dim totales As New List(Of String), padron As New List(Of String), haberes As New List(Of String), marcas As New List(Of String)
        EnMenu("ListadosTotalesGeneralesToolStripMenuItem6",
               Sub(f)
                   ' Each tab's Deseleccionar todo, then Seleccionar todo: checked items after each, of all.
                   For Each lv In {"lvPlanillas", "lvAreas", "lvCategorias", "lvSituacion"}.Select(Function(n) Buscar(Of ListView)(f, n))
                       Elegir(f, "DeseleccionarTodoToolStripButton")
                       Dim ninguno As Integer = lv.CheckedItems.Count
                       Elegir(f, "SeleccionarTodoToolStripButton")
                       marcas.Add(ninguno & "/" & lv.CheckedItems.Count & "/" & lv.Items.Count)
                   Next
                   Buscar(Of TabControl)(f, "tc").SelectedIndex = 0
                   Listar(f)
               End Sub, Leer(totales), AddressOf Guardar)
        EnMenu("ListadosMovimientosPadronLiquidacionToolStripMenuItem6", AddressOf Listar, Leer(padron), AddressOf Guardar)
        EnMenu("LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem6", AddressOf Listar, Leer(haberes), AddressOf Guardar)
        Assert.Equal({"1|SUELDO BASICO| |1.624.000,00||||||", "2|ADICIONAL FIJO| |65.000,00||||||"}, totales.Take(2))
        Assert.Equal({"2|GOMEZ ANA|27276543216|ADMINISTRATIVO A|TEMPORARIO|AREA 1|1/3/2020||", "1|PEREZ JUAN|20201234566|ADMINISTRATIVO A|TEMPORARIO|AREA 1|1/3/2020||"}, padron)
        Assert.Equal({"2|GOMEZ ANA|27276543216|857.000,00|0,00|0,00|0,00|0,00|857.000,00", "1|PEREZ JUAN|20201234566|832.000,00|0,00|0,00|0,00|0,00|832.000,00"}, haberes)
        Assert.Equal({"10000001|1|SUELDO BASICO|0|1624000|0|0|0|0|0|0", "10000002|2|ADICIONAL FIJO|0|65000|0|0|0|0|0|0"}, Libro("TOTALES GENERALES AGRUPADO POR PLANILLA 2026-11-1").Skip(8))
        For Each nombre In {"NOMINA DE LIQUIDACION ALFABETICO PERIODO 2026-11-01", "PERIODO - PADRON DE LIQUIDACION PERIODO 2026-11-01"}
            Assert.Equal({"2|GOMEZ ANA|812000|857000", "1|PEREZ JUAN|812000|832000"}, Libro(nombre).Skip(6).Select(Function(r) Campos(r, 4, 5, 31, 32)))
        Next
        Assert.Equal(4, marcas.Count)
        Assert.All(marcas, Sub(m) Assert.Matches("^0/([1-9][0-9]*)/\1$", m))
        ' GOMEZ ANA's receipt on planilla 2 of the same area and partition: PEREZ JUAN's planilla holds his figures only,
        ' in the totals' .xlsx and in Liquidación de haberes, on screen and in its .xlsx.
        haberes.Clear()
        Try
            Ejecutar("UPDATE SJ_LIQUIDACIONES_RECIBOS SET NUMERO_PLANILLA = 2 WHERE REGISTRO_CUIT = @C AND ANIO = 2026 AND MES = 11 AND LIQUIDACION = 1 AND LEGAJO = 2")
            EnMenu("ListadosTotalesGeneralesToolStripMenuItem6",
                   Sub(f)
                       Buscar(Of TabControl)(f, "tc").SelectedIndex = 0
                       Exportar(f, "ExcelToolStripButton")
                   End Sub, AddressOf Guardar)
            Assert.Equal({"10000001|1|SUELDO BASICO|0|812000|0|0|0|0|0|0", "10000002|2|ADICIONAL FIJO|0|20000|0|0|0|0|0|0"}, Libro("TOTALES GENERALES AGRUPADO POR PLANILLA 2026-11-1").Skip(8))
            EnMenu("LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem6", AddressOf Listar, Leer(haberes), AddressOf Guardar)
        Finally
            SinRecibos()
        End Try
        Assert.Equal({"1|PEREZ JUAN|20201234566|832.000,00|0,00|0,00|0,00|0,00|832.000,00"}, haberes)
        Assert.Equal({"1|PEREZ JUAN|812000|832000"}, Libro("PERIODO - PADRON DE LIQUIDACION PERIODO 2026-11-01").Skip(6).Select(Function(r) Campos(r, 4, 5, 31, 32)))
    End Sub

    ''' <summary>Listados > Listados por mes: by concept (concept 1; the planilla tab's Seleccionar todo / Deseleccionar todo), salary book and general totals of the active month, on screen and in their .xlsx.</summary>
    <Fact>
    Public Sub ListadosPorMes()
        Liquidado(Nothing)
        Dim concepto As New List(Of String), sueldos As New List(Of String), totales As New List(Of String), marcas As String = ""
        EnMenu("ListadosMovimientosMensualesConceptosToolStripMenuItem",
               Sub(f)
                   Escribir(f, "txtCodigo", "1")
                   Invocar(f, "txtCodigo_LostFocus")
                   ' On the planilla tab: all ticked, Deseleccionar todo, Seleccionar todo (checked items after each, of all).
                   Dim lv As ListView = Buscar(Of ListView)(f, "lvPlanillas")
                   Elegir(f, "SeleccionarTodoToolStripButton")
                   Elegir(f, "DeseleccionarTodoToolStripButton")
                   marcas = lv.CheckedItems.Count & "/"
                   Elegir(f, "SeleccionarTodoToolStripButton")
                   marcas &= lv.CheckedItems.Count & "/" & lv.Items.Count
                   Buscar(Of TabControl)(f, "tc").SelectedIndex = 0
                   Listar(f)
               End Sub, Leer(concepto), AddressOf Guardar)
        EnMenu("ListadosMovimientosMensualesLibroSueldosToolStripMenuItem", AddressOf Listar, Leer(sueldos))
        EnMenu("ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8", AddressOf Listar, Leer(totales), AddressOf Guardar)
        Assert.Matches("^0/([1-9][0-9]*)/\1$", marcas)
        Assert.Equal({"2|GOMEZ ANA|27276543216|ADMINISTRATIVO A|1|0,00|0,00|0,00|0,00|812.000,00", "1|PEREZ JUAN|20201234566|ADMINISTRATIVO A|1|0,00|0,00|0,00|0,00|812.000,00"}, concepto)
        Assert.Equal({"1|SUELDO BASICO| |812.000,00|||||", "2|ADICIONAL FIJO| |45.000,00|||||", "2|GOMEZ ANA|27276543216|1/3/2020||TEMPORARIO|ADMINISTRATIVO A|AREA 1|1|NOVIEMBRE|857.000,00|",
                      "1|PEREZ JUAN|20201234566|1/3/2020||TEMPORARIO|ADMINISTRATIVO A|AREA 1|1|NOVIEMBRE|832.000,00|"}, sueldos)
        Assert.Equal({"1|SUELDO BASICO| |1.624.000,00||||||", "2|ADICIONAL FIJO| |65.000,00||||||"}, totales.Take(2))
        Assert.Equal({"2|GOMEZ ANA|27276543216|ADMINISTRATIVO A|0|0|0|0|812000", "1|PEREZ JUAN|20201234566|ADMINISTRATIVO A|0|0|0|0|812000"}, Libro("LISTADO POR CONCEPTO 1 NO AGRUPADO PERIODO 2026-11").Skip(6))
        Assert.Equal({"1|SUELDO BASICO|0|1624000|0|0|0|0|0|0", "2|ADICIONAL FIJO|0|65000|0|0|0|0|0|0"}, Libro("TOTALES GENERALES AGRUPADO POR PLANILLA 2026-11.XLSX").Skip(8))
        ' By concept grouped by area to .xlsx, the area named longer than a sheet's name takes (31 characters): the book
        ' holds the area's sheet with both employees.
        Try
            Ejecutar("UPDATE SJ_TABLA_AREAS SET DESCRIPCION = @P0 WHERE REGISTRO_CUIT = @C AND CODIGO = 1", "ADMINISTRACION Y FINANZAS CASA CENTRAL")
            EnMenu("ListadosMovimientosMensualesConceptosToolStripMenuItem",
                   Sub(f)
                       Escribir(f, "txtCodigo", "1")
                       Invocar(f, "txtCodigo_LostFocus")
                       Buscar(Of TabControl)(f, "tc").SelectedIndex = 2
                       Exportar(f, "ExcelToolStripButton")
                   End Sub, AddressOf Guardar)
            Assert.Equal({"2|GOMEZ ANA|27276543216|ADMINISTRATIVO A|0|0|0|0|812000", "1|PEREZ JUAN|20201234566|ADMINISTRATIVO A|0|0|0|0|812000"}, Libro("LISTADO POR CONCEPTO 1 AGRUPADO POR AREA").Skip(7))
        Finally
            Ejecutar("UPDATE SJ_TABLA_AREAS SET DESCRIPCION = @P0 WHERE REGISTRO_CUIT = @C AND CODIGO = 1", "AREA 1")
        End Try
        ' Salary book by liquidation on screen, with concept 2 a deduction (type 2) on the receipts: GOMEZ ANA's 45000
        ' shows negative, and her taxed total is net of it.
        Dim descuento() As String = Nothing, total As String = Nothing
        Try
            Ejecutar("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO = 2 WHERE REGISTRO_CUIT = @C AND CODIGO = 2")
            EnMenu("ListadosMovimientosMensualesLibroSueldosToolStripMenuItem",
                   Sub(f)
                       Buscar(Of TabControl)(f, "tc").SelectedIndex = 4
                       Elegir(f, "PantallaToolStripButton")
                   End Sub,
                   Sub(p)
                       Buscar(Of ListView)(p, "lv").Items(0).Selected = True
                       descuento = Grilla(p, "dg2")
                       total = Buscar(Of Control)(p, "txtTotal_remunerativo").Text
                       p.Close()
                   End Sub)
        Finally
            SinRecibos()
        End Try
        Assert.Equal({"1|SUELDO BASICO| ||812.000,00|||||", "2|ADICIONAL FIJO| ||-45.000,00|||||"}, descuento)
        Assert.Equal("767.000,00", total)
    End Sub

    ''' <summary>Listados > Listados por períodos (11/2026 to 11/2026): by concept, salary book and general totals by area, on screen and in their .xlsx.</summary>
    <Fact>
    Public Sub ListadosPorPeriodos()
        Liquidado(Nothing)
        Dim concepto As New List(Of String), sueldos As New List(Of String), totales As New List(Of String)
        EnMenu("ListadoPorConceptoMensualToolStripMenuItem",
               Sub(f)
                   Escribir(f, "txtCodigo", "1")
                   Invocar(f, "txtCodigo_LostFocus")
                   Listar(f)
               End Sub, Leer(concepto), AddressOf Guardar)
        EnMenu("LibroDeSueldosMensualToolStripMenuItem", AddressOf Listar, Leer(sueldos))
        EnMenu("MensualesTotalesGeneralesToolStripMenuItem", AddressOf Listar, Leer(totales), AddressOf Guardar)
        Assert.Equal({"2|GOMEZ ANA|27276543216|0,00|0,00|812.000,00", "1|PEREZ JUAN|20201234566|0,00|0,00|812.000,00"}, concepto)
        Assert.Equal({"1|SUELDO BASICO| ||812.000,00||||", "2|ADICIONAL FIJO| ||45.000,00||||", "2|GOMEZ ANA|27276543216|1/3/2020|", "1|PEREZ JUAN|20201234566|1/3/2020|"}, sueldos)
        Assert.Equal({"1|SUELDO BASICO| |1.624.000,00|||||", "2|ADICIONAL FIJO| |65.000,00|||||"}, totales.Take(2))
        Assert.Equal({"2|GOMEZ ANA|27276543216|0|0|812000", "1|PEREZ JUAN|20201234566|0|0|812000"}, Libro("LISTADO POR CONCEPTO ALFABETICO PERIODO DESDE 2026-11 - HASTA 2026-11").Skip(6))
        ' The .xlsx of the totals by area (its tab's caption and its name's period were mended).
        Assert.Equal({"10000001|1|SUELDO BASICO|0|1624000|0|0|0|0|0|0", "10000002|2|ADICIONAL FIJO|0|65000|0|0|0|0|0|0"}, Libro("TOTALES GENERALES AGRUPADO POR AREA DESDE 2026-11 - HASTA 2026-11").Skip(7))
        ' By category on screen, with another company's receipts of the same period, legajos and category: the
        ' category picked (its grid first) sums this company's figures only.
        Dim categoria As New List(Of String)
        Try
            Ejecutar("INSERT INTO SJ_LIQUIDACIONES_RECIBOS (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO_CATEGORIA) SELECT @P0, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO_CATEGORIA FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @C", Datos.Cuit + 1)
            Ejecutar("INSERT INTO SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, TIPO, CANTIDAD, MONTO) SELECT @P0, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, TIPO, CANTIDAD, MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @C", Datos.Cuit + 1)
            EnMenu("MensualesTotalesGeneralesToolStripMenuItem",
                   Sub(f)
                       Buscar(Of TabControl)(f, "tc").SelectedIndex = 1
                       Elegir(f, "SeleccionarTodoToolStripButton")
                       Elegir(f, "PantallaToolStripButton")
                   End Sub, Leer(categoria))
        Finally
            Ejecutar("DELETE FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @P0", Datos.Cuit + 1)
            Ejecutar("DELETE FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @P0", Datos.Cuit + 1)
        End Try
        Assert.Equal({"1|SUELDO BASICO| |1.624.000,00|||||", "2|ADICIONAL FIJO| |65.000,00|||||"}, categoria.Take(2))
    End Sub

    ''' <summary>Listados > Listados por legajo (legajo 1, 11/2026 to 11/2026): liquidations, concept 2 and the accumulated liquidation.</summary>
    <Fact>
    Public Sub ListadosPorLegajo()
        Liquidado(Nothing)
        Dim recibos As New List(Of String), concepto As New List(Of String), acumulada() As String = Nothing
        Dim legajo As Action(Of Form, String, String) =
            Sub(f, desde, hasta)
                Escribir(f, "txtLegajo", "1")
                Invocar(f, "txtLegajo_LostFocus")
                Buscar(Of MaskedTextBox)(f, desde).Text = "11/2026"
                Buscar(Of MaskedTextBox)(f, hasta).Text = "11/2026"
            End Sub
        EnMenu("ListadosMovimientosLiquidacionesLegajoToolStripMenuItem",
               Sub(f)
                   legajo(f, "txtPeriodo_desde", "txtPeriodo_hasta")
                   Elegir(f, "PantallaToolStripButton")
                   Exportar(f, "ExportarExcelToolStripButton")
               End Sub, Leer(recibos), AddressOf Guardar)
        EnMenu("ListadosMovimientosLegajosListadoConceptosToolStripMenuItem",
               Sub(f)
                   legajo(f, "txtDesde", "txtHasta")
                   Escribir(f, "txtCodigo", "2")
                   Invocar(f, "txtCodigo_LostFocus")
                   Elegir(f, "PantallaToolStripButton")
                   Exportar(f, "ExportarExcelToolStripButton")
               End Sub, Leer(concepto), AddressOf Guardar)
        EnMenu("RecibosSumarizadosPorLegajoToolStripMenuItem",
               Sub(f)
                   Escribir(f, "txtLegajo", "1")
                   Invocar(f, "txtLegajo1_LostFocus")
                   Elegir(f, "MostrarToolStripButton")
                   acumulada = Todos(f).OfType(Of DataGridView).SelectMany(Function(g) Grilla(g)).ToArray
               End Sub)
        Assert.Equal({"1|SUELDO BASICO|||812.000,00||||||||0,00|0,00|0,00|0,00|", "2|ADICIONAL FIJO|||20.000,00||||||||20.000,00|0,00|0,00|0,00|",
                      "11/2026|1|NOVIEMBRE|1/3/2020||TEMPORARIO|ADMINISTRATIVO A|AREA 1|832.000,00|832.000,00|832.000,00|0,00|0,00|0,00|0,00|0,00|0,00"}, recibos)
        Assert.Equal({"2026/11|1|NOVIEMBRE|TEMPORARIO|ADMINISTRATIVO A|20.000,00|0,00|0,00|0,00|20.000,00"}, concepto)
        Assert.Equal({"1|SUELDO BASICO||812.000,00||||||||", "2|ADICIONAL FIJO||20.000,00||||||||"}, acumulada)
        Assert.Equal("11/2026|1|NOVIEMBRE|1/3/2020 12:00:00 a. m.|TEMPORARIO|1|ADMINISTRATIVO A|1|AREA 1|832000|832000|832000|0|0|0|0|0|0", Libro("SJ_LIQUIDACIONES - LEGAJO 1 - PEREZ JUAN").Last)
        Assert.Equal("1|NOVIEMBRE|1|ADMINISTRATIVO A|TEMPORARIO|20000|0|0|0|20000", Libro("LISTADO POR CONCEPTO LEGAJO 1 CODIGO 2 - DESDE 2026-11 - HASTA 2026-11").Last)
    End Sub

    ''' <summary>A step that keeps what a report viewer shows (its text lines, then its tables' rows) and closes it.</summary>
    Friend Shared Function Visor(destino As List(Of String)) As Action(Of Form)
        Return Sub(v)
                   destino.AddRange(Todos(v).OfType(Of TextBox).SelectMany(Function(c) c.Lines))
                   destino.AddRange(Todos(v).OfType(Of DataGridView).SelectMany(Function(g) Grilla(g)))
                   v.Close()
               End Sub
    End Function

    ''' <summary>Listados > Recibos: the active liquidation's receipts listed, and all of them printed again.</summary>
    <Fact>
    Public Sub ReimpresionDeRecibos()
        Liquidado(Nothing)
        Dim recibos() As String = Nothing, impreso As New List(Of String)
        EnMenu("ListadosMovimientosRecibosToolStripMenuItem6",
               Sub(f)
                   recibos = Grilla(f, "dg")
                   Elegir(f, "ImprimirTodoToolStripButton")
               End Sub, Visor(impreso))
        Assert.Equal({"11/2026|1|2|GOMEZ ANA|27276543216|ADMINISTRATIVO A|TEMPORARIO|AREA 1|1/3/2020||1|857.000,00|0,00|0,00|0,00|0,00|0,00|0,00|857.000,00|30/11/2026",
                      "11/2026|1|1|PEREZ JUAN|20201234566|ADMINISTRATIVO A|TEMPORARIO|AREA 1|1/3/2020||2|832.000,00|0,00|0,00|0,00|0,00|0,00|0,00|832.000,00|30/11/2026"}, recibos)
        ' Two copies of each receipt (the company's receipt format), with the company's captions.
        Assert.Equal({"1|2026|11|1|1|1", "1|2026|11|1|1|2", "1|2026|11|1|2|1", "1|2026|11|1|2|2"}, impreso.Where(Function(l) l.StartsWith("1|2026")))
        Assert.Contains("NOMBRE_EMPRESA = EMPRESA SJ", impreso)
        Assert.Contains("LEYENDA1 = RECIBO DE HABERES", impreso)
    End Sub

    ''' <summary>Listados > Numeración de hojas: pages 5 to 6 with the company's heading.</summary>
    <Fact>
    Public Sub NumeracionDeHojas()
        Dim hojas As New List(Of String)
        EnMenu("ListadosNumeracionToolStripMenuItem",
               Sub(f)
                   Escribir(f, "txtNumero_pagina_desde", "5")
                   Escribir(f, "txtNumero_pagina_hasta", "6")
                   Elegir(f, "ImpresoraToolStripButton")
                   ' The viewer opens without waiting (Show).
                   Visor(hojas)(Application.OpenForms.Cast(Of Form).Single(Function(v) v.Name = "frmReportesViewer"))
               End Sub)
        Assert.Equal({"crSJ_Listados_numeracion_hojas.rpt", "NOMBRE_EMPRESA = EMPRESA SJ", "DOMICILIO = ", "CUIT = 30111111118", "ACTIVIDAD = ", "5", "6"}, hojas)
    End Sub

    ''' <summary>Runs a statement on the shared database (@C: the company; @P0, @P1...: the values given), for data the program's forms keep elsewhere.</summary>
    Friend Shared Sub Ejecutar(sql As String, ParamArray valores() As Object)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER), cmd As New SqlClient.SqlCommand(sql, cn)
            cmd.Parameters.AddWithValue("@C", REGISTRO_CUIT)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@P" & i, valores(i))
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Listados > DDJJ - UOCRA, FACECYS and CECE of the active month, for both employees made affiliates (the union
    ''' data of the employees' file, through the data layer; taken away afterwards).
    ''' </summary>
    <Fact>
    Public Sub DeclaracionesSindicales()
        Liquidado(Nothing)
        Try
            Ejecutar("UPDATE SJ_TABLA_LEGAJOS SET UOCRA = @P0, UOCRA_AFILIADO = @P1, UOCRA_CONVENIO = @P2, UOCRA_CATEGORIA = @P3, UOCRA_ADMIN_PUBLICA = @P4, CP = @P5 WHERE REGISTRO_CUIT = @C", True, "S", 76, 2, False, "2000")
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction
                For Each numero As Integer In {1, 2}
                    oSJ_TABLA_LEGAJOS_FAECYS.INSERT(tr, numero, 3, False, False, True, 7)
                    oSJ_TABLA_LEGAJOS_CECE.INSERT(tr, numero, 8, 4, True, False, True, False)
                Next
                tr.Commit()
            End Using
            Dim uocra() As String = Nothing
            EnMenu("ListadosMovimientosDDJJ_UOCRAToolStripMenuItem2",
                   Sub(f)
                       Elegir(f, "CalculosToolStripButton2")
                       uocra = Grilla(f, "dg")
                       Elegir(f, "ExportarToolStripButton1")
                   End Sub, AddressOf Aceptar)
            EnMenu("ListadosMovimientosDDJJFaecysToolStripMenuItem2", Sub(f) Exportar(f, "GenerarToolStripButton1"), AddressOf Guardar)
            EnMenu("ListadosDDJJ_CECEToolStripMenuItem2", Sub(f) Elegir(f, "GenerarToolStripButton1"), AddressOf Aceptar)
            Assert.Equal({"1|2|GOMEZ ANA|S|857.000,00|0,00|01/03/2020||2000|76|2", "2|1|PEREZ JUAN|S|832.000,00|0,00|01/03/2020||2000|76|2"}, uocra)
            Assert.Equal({"27276543216S" & "000000000085700000" & "000000000000000000" & "01032020" & "2000" & "76" & "02" & "N",
                          "20201234566S" & "000000000083200000" & "000000000000000000" & "01032020" & "2000" & "76" & "02" & "N"}, Texto("UOCRA_202611"))
            Assert.Equal({"7|20201234566|PEREZ|JUAN|1/3/2020 12:00:00 a. m.|3|832000|NO|NO|SI", "7|27276543216|GOMEZ|ANA|1/3/2020 12:00:00 a. m.|3|857000|NO|NO|SI"}, Libro("FAECYS_2026_11").Skip(1))
            Assert.Equal({"PEREZ;JUAN;20201234566;0;832000.00;0.00;8;4;S;N;S;N;", "GOMEZ;ANA;27276543216;0;857000.00;0.00;8;4;S;N;S;N;"}, Texto("CECE_2026_11"))
        Finally
            Ejecutar("UPDATE SJ_TABLA_LEGAJOS SET UOCRA = @P0 WHERE REGISTRO_CUIT = @C", False)
            Ejecutar("DELETE FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = @C")
            Ejecutar("DELETE FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = @C")
        End Try
    End Sub

    ''' <summary>
    ''' Movimientos > Lista de pago (Nueva Banca): a cash list of the active liquidation with both employees' net pay,
    ''' and its .xlsx. The lists go afterwards (a paid receipt can't be deleted).
    ''' </summary>
    <Fact>
    Public Sub ListaDePagoEnEfectivo()
        Liquidado(Nothing)
        Dim detalle() As String = Nothing, listas() As String = Nothing
        Try
            EnMenu("MovimientosListasPagoTooNuevaBancalStripMenuItem",
                   Sub(f)
                       Elegir(f, "NuevoToolStripButton1")
                       Elegir(f, "NuevoToolStripButton2")
                       ' The dialog is hidden, not disposed, and shown again: its second opening is answered from the form's queue.
                       Dim dialogo As Form = Instancia("frmMovimientos_listas_pago_agregar_legajo")
                       f.BeginInvoke(Sub() AlaLista(dialogo, "2"))
                       Elegir(f, "NuevoToolStripButton2")
                       detalle = Grilla(f, "dg")
                       f.Enabled = True
                       Exportar(f, "ExcelToolStripButton1")
                       listas = Buscar(Of ListView)(f, "lv").Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray
                   End Sub,
                   Sub(d)
                       Escribir(d, "txtNumero_convenio", "4321")
                       Escribir(d, "txtDetalle", "SUELDOS NOVIEMBRE")
                       Buscar(Of ComboBox)(d, "txtForma_pago").SelectedIndex = 1
                       Buscar(Of MaskedTextBox)(d, "txtFecha_pago").Text = "04/12/2026"
                       Pulsar(d, "cmdAcetar")
                   End Sub,
                   Sub(d) AlaLista(d, "1"),
                   AddressOf Guardar)
            Assert.Equal({"0|2|GOMEZ ANA|27654321|27276543216||857.000,00|AGREGADO INDIVIDUALMENTE", "0|1|PEREZ JUAN|20123456|20201234566||832.000,00|AGREGADO INDIVIDUALMENTE"}, detalle)
            Assert.Equal({"|1||SUELDOS NOVIEMBRE|1 - EFECTIVO|04/12/2026||2|1.689.000,00|4321|"}, listas)
            Assert.Equal({"LISTA : 2026-11-01-1 - SUELDOS NOVIEMBRE", "RENGLON|LEGAJO|NOMBRE|Nº DOCUMENTO|CUIL|CUENTA|IMPORTE|GRUPO",
                          "0|2|GOMEZ ANA|27654321|27276543216|857000|AGREGADO INDIVIDUALMENTE", "0|1|PEREZ JUAN|20123456|20201234566|832000|AGREGADO INDIVIDUALMENTE"}, Libro("LISTA DE ACREDITACION MACRUSUELDO PERIODO 2026-11-01-1").Skip(3))
        Finally
            Ejecutar("DELETE FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE WHERE REGISTRO_CUIT = @C")
            Ejecutar("DELETE FROM SJ_LIQUIDACIONES_LISTAS_PAGO WHERE REGISTRO_CUIT = @C")
        End Try
    End Sub

    Private Shared Sub AlaLista(d As Form, legajo As String)
        Escribir(d, "txtLegajo1", legajo)
        Invocar(d, "txtLegajo1_LostFocus")
        Pulsar(d, "cmdGrabar")
    End Sub

    ''' <summary>Listados > Personal > Personal and Familiares: the employees and the family member on screen and in the .xlsx.</summary>
    <Fact>
    Public Sub ListadosDePersonalYFamiliares()
        Dim pantalla As New List(Of String)
        EnMenu("ListadosPersonalPadronToolStripMenuItem",
               Sub(f)
                   Elegir(f, "PantallaToolStripButton")
                   Exportar(f, "ExcelToolStripButton")
               End Sub,
               Sub(p)
                   pantalla.AddRange(Grilla(p, "dg"))
                   p.Close()
               End Sub,
               AddressOf Guardar)
        Dim padron() As String = Libro("PADRON")
        EnMenu("FamiliaresToolStripMenuItem",
               Sub(f)
                   Elegir(f, "PantallaToolStripButton")
                   Exportar(f, "ExcelToolStripButton")
               End Sub,
               Sub(p)
                   pantalla.AddRange(Grilla(p, "dg"))
                   p.Close()
               End Sub,
               AddressOf Aceptar)
        Dim familiares() As String = Libro("FAMILIARES")
        Assert.Equal({"2|GOMEZ ANA|15/8/1990|27276543216|1/3/2020||CASADO||1|ADMINISTRATIVO A||TEMPORARIO|AREA 1|EMPLEADOS DE COMERCIO",
                      "1|PEREZ JUAN|15/8/1990|20201234566|1/3/2020||CASADO||1|ADMINISTRATIVO A||TEMPORARIO|AREA 1|EMPLEADOS DE COMERCIO",
                      "PEREZ MARIA|50111222|10/5/2015|||NO PRESENTA|2026|2|GOMEZ ANA"}, pantalla)
        Assert.Equal({"PADRON", "LEGAJO|NOMBRE|CUIL|SITUACION|CATEGORIA|AREA|INGRESO|EGRESO",
                      "2|GOMEZ ANA|27276543216|TEMPORARIO|ADMINISTRATIVO A|AREA 1|1/3/2020 12:00:00 a. m.",
                      "1|PEREZ JUAN|20201234566|TEMPORARIO|ADMINISTRATIVO A|AREA 1|1/3/2020 12:00:00 a. m."}, padron.Skip(2))
        Assert.StartsWith("1|2|PEREZ MARIA|1|50111222|10/5/2015", familiares.Last)
        Assert.EndsWith("|NO PRESENTA|2|GOMEZ ANA", familiares.Last)
    End Sub

    ''' <summary>Listados > Archivos: areas, agreements and concepts on screen and in their .xlsx.</summary>
    <Fact>
    Public Sub ListadosDeArchivos()
        Dim pantalla As New List(Of String)
        For Each item In {"ListadosAreasToolStripMenuItem1", "ConveniuosToolStripMenuItem"}
            EnMenu(item,
                   Sub(f)
                       pantalla.AddRange(Grilla(f, "dg"))
                       Exportar(f, "ExportarExcelToolStripButton")
                   End Sub,
                   AddressOf Aceptar)
        Next
        Dim areas() As String = Libro("AREAS"), convenios() As String = Libro("CONVENIOS")
        EnMenu("ListadosArchivosConceptosToolStripMenuItem",
               Sub(f)
                   Elegir(f, "PantallaToolStripButton")
                   Exportar(f, "ExportarExcelToolStripButton")
               End Sub,
               Sub(p)
                   pantalla.AddRange(Grilla(p, "dg"))
                   p.Close()
               End Sub,
               AddressOf Guardar)
        Dim conceptos() As String = Libro("CONCEPTOS")
        Assert.Equal({"1|AREA 1", "2|ADMINISTRACION", "130|EMPLEADOS DE COMERCIO", "1|SUELDO BASICO|REMUNERATIVO||", "2|ADICIONAL FIJO|REMUNERATIVO||"}, pantalla)
        Assert.Equal({"AREAS", "CODIGO|DESCRIPCION", "1|AREA 1", "2|ADMINISTRACION"}, areas.Skip(2))
        Assert.Equal({"CONVENIOS", "CODIGO|DESCRIPCION", "130|EMPLEADOS DE COMERCIO"}, convenios.Skip(2))
        Assert.StartsWith("1|SUELDO BASICO|BASICO()|", conceptos(4))
        Assert.StartsWith("2|ADICIONAL FIJO|Importe()|", conceptos(5))
    End Sub

End Class
