Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Sueldos y Jornales, opened as frmIniciar's button does behind the licence gate, one test a job over the
''' data made once for the class (DatosComunes; each test starts with the program's globals pointed at it):
''' master files made through the module's forms, the global liquidation of the active period, the variable
''' items of a period, and the SICOSS (F931) and digital salary book files.
''' </summary>
Public Class SueldosTests
    Implements IClassFixture(Of DatosComunes)

    ''' <summary>A client company made as frmArchivos_admin_cuits_grabar makes it (with its area 1 and partition 1).</summary>
    Friend Shared Sub NuevaEmpresa()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            REGISTRO_CUIT = oTABLA_CUIT.INSERT(tr, "EMPRESA SJ", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, "30111111118", "", "", "", "", #1/1/2000#, "", "", "", "", 1, mLI_TIPOS.LI_TiposPersonaEnum.Juridica, 0)
            oSJ_TABLA_AREAS.INSERT(tr, 1, "AREA 1")
            oSJ_TABLA_AREAS_PARTICIONES.INSERT(tr, 1, 1, "PARTICION 1")
            tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' The formula compiler and the function manual look for the libraries and TABLAS beside the executable (Application.StartupPath), which
    ''' under the test runner is the runner's folder: the jobs run with copies put there, removed afterwards.
    ''' </summary>
    Friend Shared Sub JuntoAlEjecutable(trabajo As Action)
        Dim bin As String = IO.Path.GetDirectoryName(GetType(SueldosTests).Assembly.Location)
        If IO.Path.GetFullPath(bin) = IO.Path.GetFullPath(Application.StartupPath) Then trabajo() : Return
        Dim copias As New List(Of String)
        Dim carpeta As String = Nothing
        Try
            If Not IO.Directory.Exists(IO.Path.Combine(Application.StartupPath, "TABLAS")) Then
                IO.Directory.CreateDirectory(IO.Path.Combine(Application.StartupPath, "TABLAS"))
                carpeta = IO.Path.Combine(Application.StartupPath, "TABLAS")
            End If
            For Each dll In {"Melrilia CP Datos.dll", "Melrilia SJ Codigo estatico para liquidacion.dll", "Melrilia SJ Codigo estatico para reporte.dll", "TABLAS/MANUAL_FUNCIONES.txt"}
                Dim destino As String = IO.Path.Combine(Application.StartupPath, dll)
                If IO.File.Exists(destino) Then Continue For
                IO.File.Copy(IO.Path.Combine(bin, dll), destino)
                copias.Add(destino)
            Next
            trabajo()
        Finally
            copias.ForEach(AddressOf IO.File.Delete)
            If carpeta IsNot Nothing Then IO.Directory.Delete(carpeta)
        End Try
    End Sub

    ''' <summary>What IniciarSueldosToolStripButton1_Click does once the key and module checks pass.</summary>
    Friend Shared Sub AbrirSueldos(ParamArray pasos() As Action(Of Form))
        oConfiguracionLocalCUIT.Init(oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        SJ_ANIO_ACTIVADO = oConfiguracionLocalCUIT.SJ_ANIO
        SJ_MES_ACTIVADO = oConfiguracionLocalCUIT.SJ_MES
        SJ_LIQUIDACION_ACTIVADO = oConfiguracionLocalCUIT.SJ_LIQUIDACION
        Responder(Sub()
                      Dim menu As Form = Instancia("frmSJ_Menu")
                      menu.ShowDialog()
                      menu.Dispose()
                  End Sub, pasos)
    End Sub

    ''' <summary>Clicks a menu or toolbar item of the form; a modal owner is re-enabled first (Mono).</summary>
    ''' <summary>The form's default instance (My.Forms of CP), as the program's own code reaches it.</summary>
    Friend Shared Function Instancia(nombre As String) As Form
        Dim mi = GetType(frmSJ_Menu).Assembly.GetType("CP.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        Dim formas As Object = mi.GetValue(Nothing)
        Return CType(formas.GetType.GetProperty(nombre).GetValue(formas), Form)
    End Function

    Friend Shared Sub Elegir(f As Form, nombre As String)
        f.Enabled = True
        Dim item As ToolStripItem = Todos(f).OfType(Of ToolStrip).SelectMany(Function(t) Items(t.Items)).First(Function(i) i.Name = nombre)
        item.PerformClick()
    End Sub

    Private Shared Iterator Function Items(c As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        For Each i As ToolStripItem In c
            Yield i
            If TypeOf i Is ToolStripDropDownItem Then
                For Each n As ToolStripItem In Items(CType(i, ToolStripDropDownItem).DropDownItems)
                    Yield n
                Next
            End If
        Next
    End Function

    Friend Shared Iterator Function Todos(c As Control) As IEnumerable(Of Control)
        For Each h As Control In c.Controls
            Yield h
            For Each n As Control In Todos(h)
                Yield n
            Next
        Next
    End Function

    Friend Shared Sub Elegir(f As Form, combo As String, valor As Object)
        Buscar(Of ComboBox)(f, combo).SelectedValue = valor
    End Sub

    ''' <summary>Clicks the dialog's save button; a dialog that refused stays open, and is closed so the job goes on.</summary>
    Friend Shared Sub Grabar(d As Form, Optional boton As String = "cmdGrabar")
        Pulsar(d, boton)
        If d.Visible Then d.Close()
    End Sub

    ''' <summary>Closes an MDI child and opens the next menu item of its parent.</summary>
    Friend Shared Sub Siguiente(f As Form, item As String)
        Dim menu As Form = f.MdiParent
        f.Close()
        If item Is Nothing Then menu.DialogResult = DialogResult.Cancel Else Elegir(menu, item)
    End Sub

    ''' <summary>Picks the first entry of every combo the test left empty, as a user taking the defaults.</summary>
    Friend Shared Sub Completar(d As Form)
        For Each c As ComboBox In Todos(d).OfType(Of ComboBox)()
            If c.SelectedIndex < 0 AndAlso c.Items.Count > 0 Then c.SelectedIndex = 0
        Next
    End Sub

    ''' <summary>Runs one of the form's own handlers (LostFocus and the like).</summary>
    Friend Shared Sub Invocar(f As Form, metodo As String)
        f.GetType.GetMethod(metodo, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(f, {f, EventArgs.Empty})
    End Sub

    ''' <summary>The amounts of the legajo's receipt of the shared period, by concept.</summary>
    Friend Shared Function Montos(legajo As Long) As Decimal()
        Return Consultar("SELECT MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @C AND LEGAJO = @L AND ANIO = 2026 AND MES = 11 AND LIQUIDACION = 1 ORDER BY CODIGO", legajo).Select(Function(r) CDec(r(0))).ToArray
    End Function

    Friend Shared Function Consultar(sql As String, Optional legajo As Long = 0) As DataRow()
        Using da As New SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@C", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@L", legajo)
            Dim dt As New DataTable
            da.Fill(dt)
            Return dt.Select()
        End Using
    End Function

    Friend Shared Sub Concepto(d As Form, codigo As String, descripcion As String, monto As String, sicoss As mSJ_TIPOS.SJ_TiposConceptoSicossENUM)
        Completar(d)
        Elegir(d, "txtTipo_sicoss", CShort(sicoss))
        For Each remuneracion In {"1", "2", "3", "4", "5", "6", "7", "8", "9"}
            Buscar(Of CheckBox)(d, "chkSICOSS_Tiporem" & remuneracion).Checked = True
        Next
        Escribir(d, "txtCodigo", codigo)
        Escribir(d, "txtFormula_monto", monto)
        Escribir(d, "txtFormula_importe", "0")
        Buscar(Of MaskedTextBox)(d, "txtVigencia_desde").Text = "01/2000"
        Buscar(Of MaskedTextBox)(d, "txtVigencia_hasta").Text = "12/2099"
        Dim convenios As CheckedListBox = Buscar(Of CheckedListBox)(d, "lbxConvenios")
        convenios.SetItemChecked(0, True)
        Buscar(Of CheckedListBox)(d, "txtTipos_liquidacion").SetItemChecked(0, True)
        Pulsar(d, "cmdGrabar")
        ' An empty description is refused with the form's message, and the dialog stays open.
        Assert.True(d.Visible)
        Escribir(d, "txtDescripcion", descripcion)
        Grabar(d)
    End Sub

    Friend Shared Sub Legajo(d As Form, legajo As String, nombre As String, dni As String, cuil As String)
        Completar(d)
        Escribir(d, "txtLegajo", legajo)
        Escribir(d, "txtNombre", nombre)
        Escribir(d, "txtNumero_documento", dni)
        Buscar(Of MaskedTextBox)(d, "txtCuil").Text = cuil
        Buscar(Of MaskedTextBox)(d, "txtNacimiento").Text = "15/08/1990"
        Buscar(Of MaskedTextBox)(d, "txtIngreso").Text = "01/03/2020"
        Escribir(d, "txtAntiguedad_reconocida", "0")
        Escribir(d, "txtCodigo_categoria", "1")
        Buscar(Of MaskedTextBox)(d, "txtFecha_categoria").Text = "01/03/2020"
        Escribir(d, "txtSICOSS_Codigo_os", "126205")
        Buscar(Of ComboBox)(d, "txtSICOSS_Forma_pago").SelectedIndex = 1
        Escribir(d, "txtSICOSS_porc_td", "0")
        For Each codigo In {"Codigo_zona", "Codigo_situacion", "Codigo_condicion", "Codigo_actividad", "Codigo_siniestrado", "codigo_contratacion"}
            Escribir(d, "txtSICOSS_" & codigo, "1")
        Next
        Escribir(d, "txtSICOSS_porc_aporte_adicional_ss", "0")
        Completar(d)
        Grabar(d)
    End Sub

    Friend Shared Sub LiquidacionGlobal(recibos As Form)
        Elegir(recibos, "LiquidacionGlobalToolStripDropDownButton1")
    End Sub

    ''' <summary>
    ''' The data the payroll tests share, made once for the class: the company (data layer); area 2, agreement 130,
    ''' category 1 (básico 812000), type MENSUAL, concepts 1 (BASICO()) and 2 (Importe()), legajos 1 and 2, a family
    ''' member and concept 2's fixed items (legajo 1 by hand, legajo 2 through the Excel import), through the master
    ''' files' own forms; the period 11/2026 liquidation 1, active (data layer, as the period dialog stops at the licence).
    ''' </summary>
    Public Class DatosComunes
        Public ReadOnly Carpeta, Base, Ingreso As String
        Public ReadOnly Cuit As Integer
        ''' <summary>What the master-file forms said, the exported sheet (kept) and the grid columns it came from.</summary>
        Public ReadOnly Dichos As List(Of String)
        Public Exportado As String
        Public Columnas As (Columna As Integer, Encabezado As String, Propiedad As String)()

        Public Sub New()
            IniciarPrograma()
            NuevaEmpresa()
            Carpeta = oConfiguracionPATHs.PATH_ACTUAL
            Base = NOMBRE_BASE_DATOS
            Ingreso = GalteMex.USUARIO
            Cuit = REGISTRO_CUIT
            BorrarArchivos()
            JuntoAlEjecutable(Sub() AbrirSueldos(
                Sub(menu) Elegir(menu, "AreasToolStripMenuItem"),
                Sub(areas)
                    Elegir(areas, "NuevoAreaToolStripButton")
                    Siguiente(areas, "ConveniosToolStripMenuItem1")
                End Sub,
                Sub(d)
                    Escribir(d, "txtCodigo", "2")
                    Escribir(d, "txtDescripcion", "ADMINISTRACION")
                    Grabar(d)
                End Sub,
                Sub(convenios)
                    Elegir(convenios, "NuevoToolStripButton")
                    Siguiente(convenios, "ToolStripMenuItem5")
                End Sub,
                Sub(d)
                    Escribir(d, "txtCodigo", "130")
                    Escribir(d, "txtDescripcion", "EMPLEADOS DE COMERCIO")
                    Buscar(Of ComboBox)(d, "txtSICOSS_Unidad_tiempo").SelectedIndex = 1
                    Grabar(d)
                End Sub,
                Sub(categorias)
                    Elegir(categorias, "NuevoToolStripButton")
                    Siguiente(categorias, "TiposLiquidacionToolStripMenuItem6")
                End Sub,
                Sub(d)
                    Escribir(d, "txtCodigo", "1")
                    Escribir(d, "txtDescripcion", "ADMINISTRATIVO A")
                    Escribir(d, "txtBasico", "812000")
                    Elegir(d, "txtCodigo_convenio", 130)
                    Grabar(d)
                End Sub,
                Sub(tipos)
                    Elegir(tipos, "NuevoToolStripButton")
                    Siguiente(tipos, "ConceptosToolStripMenuItem")
                End Sub,
                Sub(d)
                    Completar(d)
                    Escribir(d, "txtDescripcion", "MENSUAL")
                    Grabar(d)
                End Sub,
                Sub(conceptos)
                    Elegir(conceptos, "NuevoToolStripButton")
                    Elegir(conceptos, "NuevoToolStripButton")
                    Siguiente(conceptos, "PersonalLegajosToolStripMenuItem")
                End Sub,
                Sub(d) Concepto(d, "1", "SUELDO BASICO", "BASICO()", mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Sueldos),
                Sub(d) Concepto(d, "2", "ADICIONAL FIJO", "Importe()", mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Adicionales),
                Sub(legajos)
                    Elegir(legajos, "NuevoToolStripButton")
                    Elegir(legajos, "NuevoToolStripButton")
                    Elegir(legajos, "FamiliaresToolStripMenuItem")
                    Siguiente(legajos, "ConceptosFijosPorConceptoToolStripMenuItem")
                End Sub,
                Sub(d) Legajo(d, "1", "PEREZ JUAN", "20123456", "20-20123456-6"),
                Sub(d) Legajo(d, "2", "GOMEZ ANA", "27654321", "27-27654321-6"),
                Sub(familiares)
                    Elegir(familiares, "NuevoToolStripButton")
                    familiares.Enabled = True
                    familiares.Close()
                End Sub,
                Sub(d)
                    Completar(d)
                    Escribir(d, "txtNombre", "PEREZ MARIA")
                    Escribir(d, "txtNumero_documento", "50111222")
                    Buscar(Of MaskedTextBox)(d, "txtNacimiento").Text = "10/05/2015"
                    Escribir(d, "txtAnio_lectivo", "2026")
                    Grabar(d)
                End Sub,
                Sub(fijos)
                    Escribir(fijos, "txtCodigo", "2")
                    Invocar(fijos, "txtCodigo_LostFocus")
                    Buscar(Of TabControl)(fijos, "tb").SelectedIndex = 1
                    Elegir(fijos, "NuevoToolStripButton")
                    ExportarEImportar(fijos)
                    Siguiente(fijos, Nothing)
                End Sub,
                Sub(d)
                    Escribir(d, "txtLegajo", "1")
                    Invocar(d, "txtLegajo_LostFocus")
                    Escribir(d, "txtImporte", "20000")
                    Grabar(d)
                End Sub,
                Sub(guardar) Aceptar(guardar),
                Sub(abrir) Aceptar(abrir),
                Sub(d) Grabar(d)))
            Dichos = Mensajes.ToList
            NuevoPeriodo()
        End Sub

        ''' <summary>
        ''' Personal > Conceptos fijos por concepto > Microsoft Excel: the sheet is kept with the grid's columns; a copy,
        ''' cut down to its table and given legajo 2's amount, goes back in through the form's import.
        ''' </summary>
        Private Sub ExportarEImportar(fijos As Form)
            Try
                Elegir(fijos, "ExportarExcelToolStripButton2")
            Catch ex As ComponentModel.Win32Exception
                ' The job ends opening the saved book (Process.Start), which needs a desktop opener.
            End Try
            Dim libro As String = Archivo("IMPORTE 2 - ADICIONAL FIJO")
            Exportado = IO.Path.Combine(Carpeta, "EXPORTADO.xlsx")
            IO.File.Copy(libro, Exportado)
            Columnas = Buscar(Of DataGridView)(fijos, "dgImporte").Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).
                Select(Function(c) (c.Index + 1, c.HeaderText, c.DataPropertyName.ToUpper)).ToArray
            Using xl As New ClosedXML.Excel.XLWorkbook(libro)
                Dim hoja = xl.Worksheet(1)
                hoja.Row(11).Delete()
                hoja.Rows(1, 8).Delete()
                hoja.Cell(2, Columna("LEGAJO")).Value = 2
                hoja.Cell(2, Columna("IMPORTE")).Value = 45000
                xl.Save()
            End Using
            CType(fijos.GetType.GetProperty("OpenDlg", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(fijos), FileDialog).FileName = libro
            Elegir(fijos, "ImportarExcelToolStripButton1")
        End Sub

        ''' <summary>The sheet column of the grid column headed (or bound to) the name.</summary>
        Public Function Columna(nombre As String) As Integer
            Return Columnas.First(Function(c) c.Encabezado = nombre OrElse c.Propiedad = nombre).Columna
        End Function

        ''' <summary>Points the program's globals back at the shared data (another test may have started its own).</summary>
        Public Sub Activar()
            oDatosLicencia.TIPO_CONTOL_LICENCIA = ""
            oConfiguracionPATHs.PATH_ACTUAL = Carpeta
            PATH_MIS_DOCUMENTOS = Carpeta
            Melrilia_Logger.oLogger.PathLog = Carpeta
            Melrilia_Logger.Module1.NOMBRE_ARCHVIVO_DIALOGOS_CP_LOG = Carpeta + "\CP.LOG"
            oConfiguracionLocal.Init()
            ParametrosConexionBaseDatos(SERVIDOR, mPrograma.INSTANCIA, Base, LOGIN_SQL, PASSWORD_SQL)
            GalteMex.USUARIO = Ingreso
            REGISTRO_CUIT = Cuit
        End Sub
    End Class

    Friend ReadOnly Datos As DatosComunes

    Public Sub New(datos As DatosComunes)
        Me.Datos = datos
        datos.Activar()
    End Sub

    ''' <summary>Archivos > Areas > Nuevo: area 2 beside the company's area 1.</summary>
    <Fact>
    Public Sub AreaNueva()
        Assert.Equal({"1 AREA 1", "2 ADMINISTRACION"}, Consultar("SELECT CODIGO, DESCRIPCION FROM SJ_TABLA_AREAS WHERE REGISTRO_CUIT = @C ORDER BY CODIGO").Select(Function(r) r(0) & " " & r(1)))
    End Sub

    ''' <summary>Archivos > Convenios: an agreement, its category (básico) and a liquidation type.</summary>
    <Fact>
    Public Sub ConvenioCategoriaYTipoDeLiquidacionNuevos()
        Assert.Equal("EMPLEADOS DE COMERCIO", Consultar("SELECT DESCRIPCION FROM SJ_TABLA_CONVENIOS WHERE CODIGO = 130").Single()(0))
        Dim categoria As DataRow = Consultar("SELECT * FROM SJ_TABLA_CATEGORIAS WHERE CODIGO = 1").Single
        Assert.Equal("ADMINISTRATIVO A", categoria("DESCRIPCION"))
        Assert.Equal(812000D, CDec(categoria("BASICO")))
        Assert.Equal(130, CInt(categoria("CODIGO_CONVENIO")))
        Assert.Contains("MENSUAL", Consultar("SELECT DESCRIPCION FROM SJ_TABLA_TIPOS_LIQUIDACION").Select(Function(r) CStr(r(0))))
    End Sub

    ''' <summary>Archivos > Convenios > Conceptos: each concept is first refused for its empty description.</summary>
    <Fact>
    Public Sub ConceptosNuevosPidenLaDescripcion()
        Assert.Equal(2, Datos.Dichos.Where(Function(m) m = "Falta la descripción.").Count)
        Assert.Equal({"1 SUELDO BASICO BASICO()", "2 ADICIONAL FIJO Importe()"}, Consultar("SELECT CODIGO, DESCRIPCION, FORMULA_MONTO FROM SJ_TABLA_CONCEPTOS ORDER BY CODIGO").Select(Function(r) String.Join(" ", r.ItemArray)))
    End Sub

    ''' <summary>Personal > Legajos: two employees, and a family member from the Familiares item.</summary>
    <Fact>
    Public Sub LegajosYFamiliarNuevos()
        Assert.Equal({"1 PEREZ JUAN 20201234566", "2 GOMEZ ANA 27276543216"}, Consultar("SELECT LEGAJO, NOMBRE, CUIL FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @C ORDER BY LEGAJO").Select(Function(r) String.Join(" ", r.ItemArray)))
        Assert.Equal("PEREZ MARIA 50111222", String.Join(" ", Consultar("SELECT NOMBRE, NUMERO_DOCUMENTO FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @C").Single.ItemArray))
    End Sub

    ''' <summary>
    ''' Personal > Conceptos fijos por concepto: legajo 1's amount by hand; the Microsoft Excel sheet holds the grid's
    ''' headers and values, and legajo 2's amount came back in from it.
    ''' </summary>
    <Fact>
    Public Sub ConceptosFijosPorConceptoConExcel()
        Using xl As New ClosedXML.Excel.XLWorkbook(Datos.Exportado)
            Dim hoja = xl.Worksheet(1)
            For Each c In Datos.Columnas
                Assert.Equal(c.Encabezado, hoja.Cell(9, c.Columna).GetString)
            Next
            Assert.Equal(1.0, hoja.Cell(10, Datos.Columna("LEGAJO")).GetDouble)
            Assert.Equal(20000.0, hoja.Cell(10, Datos.Columna("IMPORTE")).GetDouble)
            Assert.True(hoja.Cell(11, 1).IsEmpty)
        End Using
        Assert.Equal({20000D, 45000D}, Consultar("SELECT IMPORTE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE REGISTRO_CUIT = @C AND CODIGO = 2 ORDER BY LEGAJO").Select(Function(r) CDec(r(0))))
        ' Personal > Conceptos fijos of legajo 1: its amount saved again as it is (Modificar), then copied from the same
        ' legajo picked in the search; the amount stays.
        Try
            EnMenu("ConceptosFijosToolStripMenuItem",
                Sub(fijos)
                    Escribir(fijos, "txtLegajo", "1")
                    Invocar(fijos, "txtLegajo_LostFocus")
                    Dim dg As DataGridView = Buscar(Of DataGridView)(fijos, "dgImporte")
                    dg.CurrentCell = dg.Rows(0).Cells("dgcImporteImporte")
                    Elegir(fijos, "ModificarVigenciaToolStripButton")
                    Elegir(fijos, "CopiarDeseOtroLegajoToolStripButton1")
                End Sub,
                Sub(d) Grabar(d),
                Sub(busqueda)
                    Dim dg As DataGridView = Buscar(Of DataGridView)(busqueda, "dg")
                    dg.CurrentCell = dg.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells(0).Value) = 1).Cells(0)
                    Pulsar(busqueda, "cmdAceptar")
                End Sub)
            Assert.Contains("El registro ha sido grabado.", Mensajes)
            Assert.Equal({20000D}, Consultar("SELECT IMPORTE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE REGISTRO_CUIT = @C AND LEGAJO = 1").Select(Function(r) CDec(r(0))))
        Finally
            If Not oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.EXISTE(1, 2) Then
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim tr As SqlTransaction = cn.BeginTransaction
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.INSERT(tr, 1, 2, 20000D, "")
                    tr.Commit()
                End Using
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Personal > Legajos > Actualizar > Conceptos mensuales of legajo 1, concept 2: an importe, a precio and a monto of
    ''' 01/2027 with cents and nine whole digits are stored as typed. They go afterwards.
    ''' </summary>
    <Fact>
    Public Sub ConceptosMensualesConCentavos()
        Dim mensual As Func(Of String, Action(Of Form)) =
            Function(caja) Sub(d)
                               Escribir(d, "txtDesde", "01/2027")
                               Escribir(d, "txtHasta", "01/2027")
                               Escribir(d, caja, "123456789,12")
                               Pulsar(d, "cmdGrabar")
                           End Sub
        Try
            EnMenu("PersonalLegajosToolStripMenuItem",
                   Sub(legajos)
                       Fila(legajos, "dgcLegajo", 1)
                       Elegir(legajos, "ActualizacionesConceptosMensualesToolStripMenuItem")
                   End Sub,
                   Sub(mensuales)
                       Escribir(mensuales, "txtCodigo", "2")
                       Invocar(mensuales, "txtCodigo_LostFocus")
                       For Each solapa In {1, 3, 5}
                           Buscar(Of TabControl)(mensuales, "tc").SelectedIndex = solapa
                           Elegir(mensuales, "NuevoToolStripButton")
                       Next
                       mensuales.Enabled = True
                       mensuales.Close()
                   End Sub,
                   mensual("txtImporte"), mensual("txtPrecio"), mensual("txtMonto"))
            Assert.Equal({123456789.12D, 123456789.12D, 123456789.12D},
                         {"IMPORTE", "PRECIO", "MONTO"}.Select(Function(c) CDec(Consultar("SELECT " & c & " FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_" & c & " WHERE REGISTRO_CUIT = @C AND LEGAJO = 1").Single()(0))))
        Finally
            For Each c In {"IMPORTE", "PRECIO", "MONTO"}
                Ejecutar("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_" & c & " WHERE REGISTRO_CUIT = @C")
            Next
        End Try
    End Sub

    ''' <summary>Movimientos > Periodos > Nuevo: the saved period stops at the licence check.</summary>
    <Fact>
    Public Sub PeriodoNuevoSeDetieneEnLaLlave()
        Dim menu As Form = Nothing
        AbrirSueldos(
            Sub(m)
                menu = m
                Elegir(menu, "MovimientosPeriodosToolStripMenuItem")
            End Sub,
            Sub(periodos)
                Elegir(periodos, "NuevoToolStripButton1")
                periodos.Enabled = True
                periodos.Close()
                menu.DialogResult = DialogResult.Cancel
            End Sub,
            Sub(d)
                Completar(d)
                Buscar(Of MaskedTextBox)(d, "txtPeriodo").Text = "11/2026"
                Escribir(d, "txtDescripcion", "NOVIEMBRE")
                Buscar(Of MaskedTextBox)(d, "txtFecha_liquidacion").Text = "30/11/2026"
                Buscar(Of MaskedTextBox)(d, "txtFecha_pago").Text = "04/12/2026"
                Buscar(Of MaskedTextBox)(d, "txtFecha_retencion").Text = "04/12/2026"
                Grabar(d)
            End Sub,
            Sub(llave) llave.Close())
        Assert.Contains("No podrá continuar hasta configurar la llave.", Mensajes)
        Assert.Contains("frmConfiguracionHARDKey", Formularios)
    End Sub

    ''' <summary>
    ''' Movimientos > Liquidación > Liquidación global of the active period for the employees still without a
    ''' receipt; then the menu item and the steps given.
    ''' </summary>
    Friend Shared Sub Liquidado(item As String, ParamArray pasos() As Action(Of Form))
        Dim antes As Action(Of Form)() = {
            Sub(menu) Elegir(menu, "MovimientosLiquidacionToolStripMenuItem"),
            Sub(recibos)
                LiquidacionGlobal(recibos)
                Siguiente(recibos, item)
            End Sub,
            Sub(d) Liquidar(d)}
        JuntoAlEjecutable(Sub() AbrirSueldos(antes.Concat(pasos).ToArray))
    End Sub

    ''' <summary>The receipts of the shared period deleted (data layer), so the next liquidation makes them again.</summary>
    Friend Shared Sub SinRecibos()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            For Each legajo As Long In {1, 2}
                If oSJ_LIQUIDACIONES_RECIBOS.EXISTE(2026, 11, 1, legajo) Then oSJ_LIQUIDACIONES_RECIBOS.DELETE(tr, 2026, 11, 1, legajo)
            Next
            tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Without a liquidation date (data layer) the run stops before any receipt, saying so. With it, básico of the
    ''' category, and each legajo's fixed item. Then legajo 2's receipt made again by hand (Liquidación >
    ''' Nuevo) with concept 2 as a family allowance: Modificar importe in the add dialog before any code does nothing,
    ''' and the receipt takes legajo 2's family member (PEREZ MARIA), not the one of another company's legajo 2.
    ''' Receipts, type and member go afterwards.
    ''' </summary>
    <Fact>
    Public Sub LiquidacionGlobalDelPeriodoActivo()
        SinRecibos()
        Ejecutar("UPDATE SJ_LIQUIDACIONES SET FECHA_LIQUIDACION = NULL WHERE REGISTRO_CUIT = @C AND ANIO = 2026 AND MES = 11")
        Try
            Liquidado(Nothing)
        Finally
            Ejecutar("UPDATE SJ_LIQUIDACIONES SET FECHA_LIQUIDACION = @P0 WHERE REGISTRO_CUIT = @C AND ANIO = 2026 AND MES = 11", #11/30/2026#)
        End Try
        Assert.Equal({"Falta la fecha de liquidación."}, Mensajes)
        Assert.Empty(Montos(1))
        Liquidado(Nothing)
        Assert.Equal({812000D, 20000D}, Montos(1))
        Assert.Equal({812000D, 45000D}, Montos(2))
        Dim tipo As Object = Consultar("SELECT TIPO FROM SJ_TABLA_CONCEPTOS WHERE CODIGO = 2").Single()(0)
        Try
            Ejecutar("UPDATE SJ_TABLA_CONCEPTOS SET TIPO = @P0 WHERE CODIGO = 2", CByte(mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar))
            REGISTRO_CUIT = Datos.Cuit + 1
            oSJ_TABLA_LEGAJOS_FAMILIARES.INSERT(2, "HIJO DE OTRA EMPRESA", "", mSJ_TIPOS.SJ_TiposDocumentoENUN.DNI, "50333444", #1/1/2015#, mSJ_TIPOS.SJ_TiposSexoENUN.Masculino, "ARGENTINA", mSJ_TIPOS.TiposSJParentescoENUM.Hijo, mSJ_TIPOS.TiposSJNivelEscolarENUM.Primaria, 2026, mSJ_TIPOS.SJ_TiposConstanciaEscolar.Inscripcion, mSJ_TIPOS.SJ_TiposSaludENUM.Normal, False, False, 0, True)
            REGISTRO_CUIT = Datos.Cuit
            ContabilidadTests.Transaccion(Sub(tr) oSJ_LIQUIDACIONES_RECIBOS.DELETE(tr, 2026, 11, 1, 2))
            EnMenu("MovimientosLiquidacionToolStripMenuItem", Sub(recibos) Elegir(recibos, "NuevoToolStripButton"),
                   Sub(nuevo)
                       Escribir(nuevo, "txtLegajo", "2")
                       Invocar(nuevo, "txtLegajo_LostFocus")
                       ' Focus leaves the box (its TAB), so that it does not clear the calculation later.
                       Buscar(Of Control)(nuevo, "cmdBuscarLegajo").Focus()
                       Elegir(nuevo, "LiquidarToolStripButton1")
                       Elegir(nuevo, "NuevoToolStripButton")
                       Elegir(nuevo, "GrabarToolStripButton2")
                   End Sub,
                   Sub(agregar)
                       Pulsar(agregar, "cmdModificarImporte")
                       Pulsar(agregar, "cmdCancelar")
                   End Sub)
            Assert.Equal({812000D, 45000D}, Montos(2))
            Assert.Equal({"PEREZ MARIA"}, Consultar("SELECT NOMBRE FROM SJ_LIQUIDACIONES_RECIBOS_FAMILIARES WHERE REGISTRO_CUIT = @C AND LEGAJO = 2").Select(Function(r) CStr(r(0))))
        Finally
            REGISTRO_CUIT = Datos.Cuit
            Ejecutar("UPDATE SJ_TABLA_CONCEPTOS SET TIPO = @P0 WHERE CODIGO = 2", tipo)
            Ejecutar("DELETE FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @P0", Datos.Cuit + 1)
            SinRecibos()
        End Try
    End Sub

    ''' <summary>
    ''' Movimientos > Conceptos variables: legajo 1's amount of the period takes the fixed item's place once its
    ''' receipt is deleted (Liquidación > Borrar) and calculated again. The variable item and that receipt go afterwards.
    ''' </summary>
    <Fact>
    Public Sub ConceptoVariableReemplazaAlFijoAlReliquidar()
        Try
            Liquidado("ConceptosVariablesdeLiquidacionToolStripMenuItem",
                Sub(variables)
                    Escribir(variables, "txtCodigo", "2")
                    Invocar(variables, "txtCodigo_LostFocus")
                    Buscar(Of TabControl)(variables, "tc").SelectedIndex = 1
                    Elegir(variables, "NuevoToolStripButton")
                    Siguiente(variables, "MovimientosLiquidacionToolStripMenuItem")
                End Sub,
                Sub(d)
                    Escribir(d, "txtLegajo", "1")
                    Invocar(d, "txtLegajo_LostFocus")
                    Escribir(d, "txtImporte", "35000")
                    Grabar(d)
                End Sub,
                Sub(recibos)
                    Dim dg As DataGridView = Buscar(Of DataGridView)(recibos, "dg")
                    dg.CurrentCell = dg.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("dgcLegajo").Value) = 1).Cells("dgcLegajo")
                    Elegir(recibos, "BorrarToolStripButton")
                    LiquidacionGlobal(recibos)
                    Siguiente(recibos, Nothing)
                End Sub,
                Sub(d) Liquidar(d))
            Assert.Equal({812000D, 35000D}, Montos(1))
            Assert.Equal({812000D, 45000D}, Montos(2))
        Finally
            If oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.EXISTE(2026, 11, 1, 1, 2) Then oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.DELETE(2026, 11, 1, 1, 2)
            SinRecibos()
        End Try
    End Sub

    ''' <summary>
    ''' Movimientos > Conceptos variables > Importar desde un recibo (amounts, every type): the period's receipt lines
    ''' become amount items of the company, one a legajo and concept. Then Desde planilla Excel and Importar desde un recibo
    ''' of validity items.
    ''' </summary>
    <Fact>
    Public Sub ConceptosVariablesImportadosDesdeRecibos()
        SinRecibos()
        Dim todosLosTipos As Action(Of Form) =
            Sub(tipos)
                For Each i As ListViewItem In Buscar(Of ListView)(tipos, "ListView1").Items
                    i.Checked = True
                Next
                Pulsar(tipos, "cmdAceptar")
            End Sub
        ' Concept 2 on the validity tab, then the given import.
        Dim validos As Func(Of String, Action(Of Form)) =
            Function(opcion) Sub(variables)
                                 Escribir(variables, "txtCodigo", "2")
                                 Invocar(variables, "txtCodigo_LostFocus")
                                 Buscar(Of TabControl)(variables, "tc").SelectedIndex = 7
                                 Elegir(variables, opcion)
                             End Sub
        Try
            Liquidado("ConceptosVariablesdeLiquidacionToolStripMenuItem",
                Sub(variables)
                    Escribir(variables, "txtCodigo", "2")
                    Invocar(variables, "txtCodigo_LostFocus")
                    Buscar(Of TabControl)(variables, "tc").SelectedIndex = 1
                    Try
                        Elegir(variables, "DesdeUnReciboToolStripMenuItem")
                    Finally
                        Siguiente(variables, Nothing)
                    End Try
                End Sub, todosLosTipos)
            Assert.Equal({"1 1", "1 2", "2 1", "2 2"}, Consultar("SELECT LEGAJO, CODIGO FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE REGISTRO_CUIT = @C AND ANIO = 2026 AND MES = 11 AND LIQUIDACION = 1 ORDER BY LEGAJO, CODIGO").Select(Function(r) r(0) & " " & r(1)).ToArray)
            ' Desde planilla Excel on the validity tab, legajo 1 marked valid and legajo 2 not: only legajo 1 is saved.
            Dim libro As String = IO.Path.Combine(Datos.Carpeta, "VALIDOS.xlsx")
            Using xl As New ClosedXML.Excel.XLWorkbook
                Dim hoja = xl.AddWorksheet("HOJA1")
                hoja.Cell(1, 1).Value = "LEGAJO"
                hoja.Cell(1, 2).Value = "VALIDO"
                hoja.Cell(2, 1).Value = 1
                hoja.Cell(2, 2).Value = True
                hoja.Cell(3, 1).Value = 2
                hoja.Cell(3, 2).Value = False
                xl.SaveAs(libro)
            End Using
            EnMenu("ConceptosVariablesdeLiquidacionToolStripMenuItem", validos("DesdePlanillaExcelToolStripMenuItem"), Abrir(libro), Sub(vista) Grabar(vista))
            Assert.Equal({"1"}, Consultar("SELECT LEGAJO FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO WHERE REGISTRO_CUIT = @C AND ANIO = 2026 AND MES = 11 AND LIQUIDACION = 1 AND CODIGO = 2 ORDER BY LEGAJO").Select(Function(r) CStr(r(0))))
            ' Importar desde un recibo on the validity tab: each receipt line of the period is saved as a valid item.
            EnMenu("ConceptosVariablesdeLiquidacionToolStripMenuItem", validos("DesdeUnReciboToolStripMenuItem"), todosLosTipos)
            Assert.Equal({"1 1", "1 2", "2 1", "2 2"}, Consultar("SELECT LEGAJO, CODIGO FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO WHERE REGISTRO_CUIT = @C AND ANIO = 2026 AND MES = 11 AND LIQUIDACION = 1 ORDER BY LEGAJO, CODIGO").Select(Function(r) r(0) & " " & r(1)).ToArray)
        Finally
            Ejecutar("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO WHERE REGISTRO_CUIT = @C AND ANIO = 2026 AND MES = 11 AND LIQUIDACION = 1")
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using cm As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE ANIO = 2026 AND MES = 11 AND LIQUIDACION = 1", cn)
                    cm.ExecuteNonQuery()
                End Using
            End Using
            SinRecibos()
        End Try
    End Sub

    ''' <summary>Listados > DDJJ - F931 v.42: one line per employee (CUIL, name), with the receipt's sueldo and adicionales.</summary>
    <Fact>
    Public Sub SicossF931DelPeriodo()
        BorrarArchivos()
        Liquidado("ListadosF931v42ToolStripMenuItem2",
            Sub(f931)
                Elegir(f931, "GenerarToolStripButton1")
                Siguiente(f931, Nothing)
            End Sub,
            Sub(guardar) Aceptar(guardar))
        Dim sicoss() As String = IO.File.ReadAllLines(Archivo("SICOSS_2026_11"))
        Assert.Equal(2, sicoss.Length)
        Assert.StartsWith("20201234566PEREZ JUAN", sicoss(0))
        Assert.Contains("   812000,00", sicoss(0))
        Assert.Contains("    20000,00", sicoss(0))
        Assert.StartsWith("27276543216GOMEZ ANA", sicoss(1))
        Assert.Contains("   812000,00", sicoss(1))
        Assert.Contains("    45000,00", sicoss(1))
    End Sub

    ''' <summary>Listados > Régimen de Libro de Sueldos Digital v.41: a record 02 and 04 per employee, a record 03 per receipt concept; a negative amount keeps its sign in the fixed width.</summary>
    <Fact>
    Public Sub LibroSueldosDigitalDelPeriodo()
        BorrarArchivos()
        Dim importes() As String = Nothing
        Liquidado("ListadosRegimenLibroSueldosDigitalV41ToolStripMenuItem2",
            Sub(libro)
                Dim formatear = Function(importe As Decimal) CStr(libro.GetType.GetMethod("FormateaNumerico", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(libro, {importe, 15}))
                importes = {formatear(1234.5D), formatear(-1234.5D)}
                Elegir(libro, "GenerarToolStripButton1")
                Elegir(libro, "GrabarToolStripButton1")
                Siguiente(libro, Nothing)
            End Sub,
            Sub(grupo)
                Buscar(Of ListView)(grupo, "lv").Items(0).Selected = True
                Pulsar(grupo, "cmdAceptar")
            End Sub,
            Sub(tipo)
                Buscar(Of RadioButton)(tipo, "opSJ").Checked = True
                Pulsar(tipo, "cmdAceptar")
            End Sub,
            Sub(guardar) Aceptar(guardar))
        Dim lsd() As String = IO.File.ReadAllLines(Archivo("LIBRO_SUELDOS_DIGITAL_2026_11_01"))
        Assert.Equal(2, lsd.Count(Function(l) l.StartsWith("02")))
        Assert.Equal(2, lsd.Count(Function(l) l.StartsWith("04")))
        Assert.Equal({"03202012345661         00000D000000081200000C", "03202012345662         00000D000000002000000C", "03272765432161         00000D000000081200000C", "03272765432162         00000D000000004500000C"},
                     lsd.Where(Function(l) l.StartsWith("03")).Select(Function(l) l.TrimEnd()))
        Assert.Equal({"000000000123450", "-00000000123450"}, importes)
    End Sub

    Friend Shared Sub Liquidar(d As Form)
        Pulsar(d, "cmdLiquidar")
        d.Close()
    End Sub

    ''' <summary>Accepts a file dialog with the name the program proposed.</summary>
    Friend Shared Sub Aceptar(dialogo As Form)
        CType(dialogo.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>The file a job saved in the user's documents under the name it proposed.</summary>
    Friend Shared Function Archivo(nombre As String) As String
        Return IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), nombre & "*").Single
    End Function

    Friend Shared Sub BorrarArchivos()
        For Each nombre In {"SICOSS_2026_11", "LIBRO_SUELDOS_DIGITAL_2026_11_01", "IMPORTE 2 - ADICIONAL FIJO"}
            For Each f In IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), nombre & "*")
                IO.File.Delete(f)
            Next
        Next
    End Sub

    ''' <summary>
    ''' From a concept's amount formula, the function search (frmSJ_Buscar_funcion over the TABLAS function
    ''' manual) lists a category's functions and writes the chosen one into the formula.
    ''' </summary>
    <Fact>
    Public Sub BuscarFuncionDesdeLaFormulaDeUnConcepto()
        IniciarPrograma()
        NuevaEmpresa()
        Dim funciones As New List(Of String)
        Dim formula As String = Nothing
        JuntoAlEjecutable(Sub() AbrirSueldos(
            Sub(menu) Elegir(menu, "ConceptosToolStripMenuItem"),
            Sub(conceptos)
                Elegir(conceptos, "NuevoToolStripButton")
                Siguiente(conceptos, Nothing)
            End Sub,
            Sub(d)
                Pulsar(d, "cmdBuscarFuncionImporte")
                formula = Buscar(Of TextBox)(d, "txtFormula_importe").Text
                d.Enabled = True
                Pulsar(d, "cmdCancelar")
            End Sub,
            Sub(dialogo)
                Dim tv As TreeView = Buscar(Of TreeView)(dialogo, "tv")
                tv.SelectedNode = tv.Nodes(0).Nodes("Conceptos")
                Dim lv As ListView = Buscar(Of ListView)(dialogo, "lv")
                funciones.AddRange(lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                lv.Items(0).Selected = True
                Pulsar(dialogo, "cmdSeleccionar")
            End Sub))
        Assert.Contains("CON(codigo)", funciones)
        Assert.Contains("IMP(codigo)", funciones)
        Assert.Contains(funciones(0), formula)
    End Sub

    ''' <summary>What frmSJ_Movimientos_periodos does with the dialog's values once it is saved, and Activar.</summary>
    Friend Shared Sub NuevoPeriodo()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            oSJ_LIQUIDACIONES.INSERT(tr, 2026, 11, 1, "NOVIEMBRE", #11/30/2026#, "MENSUAL", "TODOS", #12/4/2026#, "", "", False, 0, #11/1/2026#, #11/30/2026#, #12/4/2026#)
            tr.Commit()
        End Using
        SJ_ANIO_ACTIVADO = 2026
        SJ_MES_ACTIVADO = 11
        SJ_LIQUIDACION_ACTIVADO = 1
        oConfiguracionLocalCUIT.SJ_ANIO = 2026
        oConfiguracionLocalCUIT.SJ_MES = 11
        oConfiguracionLocalCUIT.SJ_LIQUIDACION = 1
        oConfiguracionLocalCUIT.Grabar()
    End Sub

End Class
