Imports System.Data.SqlClient
Imports System.Reflection
Imports GalteMex

''' <summary>
''' General ledger jobs as a user runs them: frmIniciar's "Contabilidad General", the fiscal year
''' list, then frmCG_Menu and its menu items. The licence check inside the fiscal-year and
''' manual-entry dialogs stays in force, so the data behind them is made through GalteMex.
''' </summary>
Public Class ContabilidadTests

    ''' <summary>
    ''' The licence check shows this text when it refuses. Tests find it in Mensajes to show that
    ''' the job stopped at that check.
    ''' </summary>
    Private Const REFUSADA As String = "No podrá continuar hasta configurar la llave."

    ''' <summary>Sub Main's state after the gate, with one client company and fiscal year 2026.</summary>
    Private Shared Sub IniciarEmpresa()
        ' IniciarPrograma runs first. Then the company and its 2026 fiscal year are added in one
        ' transaction.
        IniciarPrograma()
        ' Another test's CONTROL_LICENCIA may have left its key type; a fresh start has none.
        oDatosLicencia.TIPO_CONTOL_LICENCIA = ""
        Transaccion(Sub(tr)
                        ' INSERT returns the company's registro. It is kept in the shared
                        ' REGISTRO_CUIT, which later inserts and Escalar's @REGISTRO_CUIT use.
                        REGISTRO_CUIT = oTABLA_CUIT.INSERT(tr, "EMPRESA CG SA", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, "30712345678", "", "", "", "", #1/2/2020#, "COMERCIO", "SAN MARTIN 100", "ROSARIO", "2000", Short.MinValue, mLI_TIPOS.LI_TiposPersonaEnum.Juridica, 0)
                        ' This row is the 2026 fiscal year that Contabilidad selects by its key
                        ' "2026".
                        oCG_EJERCICIOS.INSERT(tr, 2026, #1/1/2026#, #12/31/2026#, "")
                    End Sub)
    End Sub

    ''' <summary>
    ''' Everything accion does runs on one connection and one transaction. The commit happens only
    ''' if accion returns, and an exception disposes both uncommitted, rolling the work back.
    ''' </summary>
    Friend Shared Sub Transaccion(accion As Action(Of SqlTransaction))
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            accion(tr)
            tr.Commit()
        End Using
    End Sub

    ''' <summary>Accounts as frmCG_Archivos_cuentas saves them: code, description, type, parent.</summary>
    Friend Shared Sub Cuentas(ParamArray cuentas()() As String)
        ' CG_EJERCICIO is set to 2026 on every call, so a test that moved to 2027 gets 2026 back.
        CG_EJERCICIO = 2026
        For Each c In cuentas
            ' Each account is committed in its own transaction before the next is read. A parent's
            ' REGISTRO can therefore be found only if the parent comes earlier in the list. An
            ' account with a parent is saved imputable with value type 1, and a root with
            ' Integer.MinValue as parent, not imputable and value type 0.
            Transaccion(Sub(tr) oCG_TABLA_CUENTAS.INSERT(tr, c(0), c(1), CByte(c(2)), If(c(3) = "", Integer.MinValue, oCG_TABLA_CUENTAS.REGISTRO(c(3))), c(3) <> "", If(c(3) = "", 0, 1), False, Integer.MinValue))
        Next
    End Sub

    ''' <summary>A control or menu item of a form, by its designer name.</summary>
    Private Shared Function Campo(Of T)(f As Form, nombre As String) As T
        ' Controls and menu items are looked up as instance properties, public or not, by exact
        ' name. An unknown name makes GetProperty return Nothing, and the GetValue call then
        ' throws.
        Return CType(f.GetType.GetProperty(nombre, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(f), T)
    End Function

    Private Shared Sub Clic(f As Form, nombre As String)
        Dim o As Object = Campo(Of Object)(f, nombre)
        ' The form is enabled first, since PerformClick does nothing for a button that cannot be
        ' selected because its form is disabled.
        f.Enabled = True
        ' Anything that is not a ToolStripItem is cast to Button, so any other control type throws
        ' InvalidCastException.
        If TypeOf o Is ToolStripItem Then CType(o, ToolStripItem).PerformClick() Else CType(o, Button).PerformClick()
    End Sub

    ''' <summary>
    ''' frmIniciar as Sub Main runs it: the company is picked and "Contabilidad General" opens the
    ''' fiscal years; enEjercicios acts there, then activating 2026 opens frmCG_Menu. The steps
    ''' answer the forms that open in order (Menu clicks a menu item); the last closes the menu.
    ''' </summary>
    Private Shared Sub Contabilidad(enEjercicios As Action(Of Form), ParamArray pasos() As Action(Of Form))
        ' The first two steps always answer frmIniciar and the fiscal-year list. The caller's
        ' steps follow them.
        Dim todos As New List(Of Action(Of Form)) From {
            Sub(f)
                Dim dg As DataGridView = Campo(Of DataGridView)(f, "dg")
                ' Row 0 of the company grid is taken as the company. A hidden cell cannot be made
                ' current, so the first visible cell of that row is used.
                dg.CurrentCell = dg.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                ' Everything after runs inside this click, through the forms it opens. Closing
                ' frmIniciar afterwards ends Application.Run.
                Clic(f, "IniciarContabilidadToolStripButton2")
                f.Close()
            End Sub,
            Sub(f)
                enEjercicios(f)
                ' The fiscal-year items are keyed by the year's text.
                Campo(Of ListView)(f, "lv").Items("2026").Selected = True
                Clic(f, "IniciarToolStripButton1")
                ' Closing the list returns control to the frmIniciar step, which then closes too.
                f.Close()
            End Sub}
        todos.AddRange(pasos)
        ' A step that fails leaves its forms open: after a minute they are closed, so the test ends.
        Dim vigia As New Threading.Timer(Sub() Application.OpenForms.Cast(Of Form).ToList.ForEach(Sub(x) x.BeginInvoke(Sub() x.Close())), Nothing, 60000, 1000)
        Try
            ' frmIniciar runs its own message loop here. The steps go to Responder in the order
            ' the forms are expected to open.
            Responder(Sub() Application.Run(New frmIniciar), todos.ToArray)
        Finally
            ' Disposing in Finally stops the timer even when a step throws.
            vigia.Dispose()
            ' CONTROL_LICENCIA records the key type it tried; later tests start with none again.
            oDatosLicencia.TIPO_CONTOL_LICENCIA = ""
        End Try
    End Sub

    ''' <summary>Closes an MDI child and then its menu, as Salir on each does.</summary>
    Private Shared Sub Salir(f As Form)
        ' The menu is taken before the child closes, so its Salir can still be clicked.
        Dim menu As Form = f.MdiParent
        f.Close()
        Clic(menu, "SalirToolStripButton1")
    End Sub

    ''' <summary>
    ''' Menu gives a step that clicks one item by its designer name on the menu form.
    ''' </summary>
    Private Shared Function Menu(opcion As String) As Action(Of Form)
        Return Sub(f) Clic(f, opcion)
    End Function

    Private Shared Function Escalar(sql As String) As Object
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlCommand(sql, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' ExecuteScalar returns the first column of the first row. A SUM over no rows
                ' gives DBNull, and the callers' CDec throws on it.
                Return cm.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' A new 2027 fiscal year stops at the licence check and is not saved. The chart of accounts
    ''' form still saves a parent and a child.
    ''' </summary>
    <Fact>
    Public Sub EjercicioSeDetieneEnLaLicenciaYPlanDeCuentasSeGraba()
        IniciarEmpresa()
        Dim grabar As frmCG_Movimientos_ejercicios_grabar = Nothing
        ' cuenta gives a step for one account dialog. Every account made this way is of type
        ' Activo.
        Dim cuenta As Func(Of String, String, String, Boolean, Action(Of Form)) =
            Function(codigo, descripcion, superior, imputable) Sub(f)
                                                                    Escribir(f, "txtCodigo", codigo)
                                                                    Escribir(f, "txtDescripcion", descripcion)
                                                                    Escribir(f, "txtCodigo_cuenta_superior", superior)
                                                                    Campo(Of ComboBox)(f, "txtTipo").SelectedValue = CByte(mCG_TIPOS.CG_TiposCuentaENUM.Activo)
                                                                    Campo(Of CheckBox)(f, "chkImputable").Checked = imputable
                                                                    ' Only an imputable account gets a value type. The
                                                                    ' root keeps whatever the combo shows.
                                                                    If imputable Then Campo(Of ComboBox)(f, "txtTipo_valor").SelectedValue = CByte(mCG_TIPOS.CG_TiposValorCuentaENUM.Monetario)
                                                                    Clic(f, "cmdGrabar")
                                                                End Sub
        Contabilidad(Sub(f) Clic(f, "NuevoToolStripButton1"),
                     Sub(f)
                         ' The form is kept so that CANCELADO can be checked after the run ends.
                         grabar = CType(f, frmCG_Movimientos_ejercicios_grabar)
                         Escribir(f, "txtEjercicio", "2027")
                         Campo(Of Control)(f, "txtFecha_desde").Text = "01/01/2027"
                         Campo(Of Control)(f, "txtFecha_hasta").Text = "31/12/2027"
                         ' Grabar reaches the licence check, which refuses. Cancelar then closes
                         ' the dialog.
                         Clic(f, "cmdGrabar")
                         Clic(f, "cmdCancelar")
                     End Sub,
                     Sub(f) f.Close(),
                     Menu("ArchivosCuentasToolStripMenuItem"),
                     Sub(f)
                         ' Each Nuevo opens one account dialog. The two cuenta steps answer them
                         ' in order: first 1, then 11 under it.
                         Clic(f, "NuevoToolStripButton")
                         Clic(f, "NuevoToolStripButton")
                         Salir(f)
                     End Sub,
                     cuenta("1", "ACTIVO", "", False),
                     cuenta("11", "CAJA", "1", True))
        Assert.True(grabar.CANCELADO)
        Assert.Contains(REFUSADA, Mensajes)
        ' Only the 2026 fiscal year from IniciarEmpresa exists for this company.
        Assert.Equal(1, CInt(Escalar("SELECT COUNT(*) FROM CG_EJERCICIOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT")))
        ' Account 11's superior is the registro of account 1, so the code typed in the dialog was
        ' resolved to its account.
        Assert.Equal(oCG_TABLA_CUENTAS.REGISTRO("1"), oCG_TABLA_CUENTAS.SELECT_REGISTRO_CUENTA_SUPERIOR(oCG_TABLA_CUENTAS.REGISTRO("11")))
        Assert.True(oCG_TABLA_CUENTAS.SELECT_IMPUTABLE(oCG_TABLA_CUENTAS.REGISTRO("11")))
    End Sub

    ''' <summary>
    ''' An entry of 100 against 90 is refused as "No balancea.". Once a 10 credit balances it,
    ''' Grabar reaches the licence check and nothing is saved.
    ''' </summary>
    <Fact>
    Public Sub AsientoManualQueNoBalanceaSeRechazaYElQueBalanceaLlegaALaLicencia()
        IniciarEmpresa()
        Cuentas({"1", "ACTIVO", "1", ""}, {"11", "CAJA", "1", "1"}, {"4", "INGRESOS", "3", ""}, {"41", "VENTAS", "3", "4"})
        Dim grabar As frmCG_Movimientos_asientos_grabar = Nothing
        ' renglon gives a step for one line dialog: account code, amount, then Aceptar.
        Dim renglon As Func(Of String, String, Action(Of Form)) =
            Function(codigo, importe) Sub(f)
                                          Escribir(f, "txtCodigo_cuenta", codigo)
                                          Escribir(f, "txtImporte", importe)
                                          Clic(f, "cmdAceptar")
                                      End Sub
        Dim avisos, haber As New List(Of String)
        Contabilidad(Sub(f)
                     End Sub,
                     Menu("MovimientosAsientosToolStripMenuItem"),
                     Sub(f)
                         Clic(f, "NuevoToolStripButton")
                         Salir(f)
                     End Sub,
                     Sub(f)
                         grabar = CType(f, frmCG_Movimientos_asientos_grabar)
                         Escribir(f, "txtDescripcion", "VENTA CONTADO")
                         ' Debe and Haber each open a line dialog, answered in order by
                         ' renglon("11","100") and renglon("41","90").
                         Clic(f, "DebeToolStripButton1")
                         Clic(f, "HaberToolStripButton1")
                         ' With 100 on the debit side against 90 on the credit side, this Grabar
                         ' gives "No balancea.".
                         Clic(f, "cmdGrabar")
                         ' Mensajes is copied now, while it holds only the refusal to save the
                         ' unbalanced entry.
                         avisos.AddRange(Mensajes)
                         ' The third line, 41 for 10, brings the credit side to 100.
                         Clic(f, "HaberToolStripButton1")
                         ' The first line moves down one place, below the 90 credit.
                         Dim dg As DataGridView = Campo(Of DataGridView)(f, "dg")
                         dg.CurrentCell = dg.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                         Clic(f, "DownToolStripButton2")
                         ' After the move, the credit column reads 90, "" for the cash line (which
                         ' has no credit) and 10.
                         haber = Columna(dg, "IMPORTE_HABER")
                         ' This Grabar balances and stops at the licence. Cancelar closes the form
                         ' and leaves CANCELADO True.
                         Clic(f, "cmdGrabar")
                         Clic(f, "cmdCancelar")
                     End Sub,
                     renglon("11", "100"), renglon("41", "90"), renglon("41", "10"),
                     Sub(f) f.Close())
        Assert.Equal({"No balancea."}, avisos)
        Assert.Equal({"90", "", "10"}, haber)
        Assert.Contains(REFUSADA, Mensajes)
        ' The closed form still holds its controls, so its credit total can be read: 90 + 10 shown
        ' as 100,00.
        Assert.Equal("100,00", Campo(Of Control)(grabar, "txtTotal_haber").Text)
        Assert.True(grabar.CANCELADO)
        ' Neither Grabar saved an entry.
        Assert.Equal(0L, oCG_ASIENTOS.SELECT_COUNT())
    End Sub

    ''' <summary>An entry as the manual-entry form saves it: lines of account code, debit, credit.</summary>
    Friend Shared Sub Asiento(numero As Integer, fecha As Date, descripcion As String, ParamArray renglones()() As Object)
        ' Each line is {code, debit, credit}, and the lines are numbered from 1 in order. Codes
        ' are resolved with REGISTRO, so the accounts must already exist in the current fiscal
        ' year.
        Dim ds As New DataSetCG_ASIENTOS
        For Each r In renglones
            Dim fila = ds.CG_ASIENTOS_IMPUTACIONES.NewCG_ASIENTOS_IMPUTACIONESRow
            fila.RENGLON = ds.CG_ASIENTOS_IMPUTACIONES.Count + 1
            fila.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.REGISTRO(r(0))
            fila.IMPORTE_DEBE = r(1) : fila.IMPORTE_HABER = r(2) : fila.DESCRIPCION = ""
            ds.CG_ASIENTOS_IMPUTACIONES.AddCG_ASIENTOS_IMPUTACIONESRow(fila)
        Next
        ' The entry is saved as Manual, with fecha given for both of its dates.
        Transaccion(Sub(tr) oCG_ASIENTOS.INSERT(tr, numero, fecha, descripcion, mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Manual, fecha, ds))
    End Sub

    ''' <summary>
    ''' The balance lists, per account, the debits, credits and debit or credit balance. Parents add
    ''' up their children, and an empty code keys the total row.
    ''' </summary>
    <Fact>
    Public Sub BalanceDeSumasYSaldosMuestraElSaldoDeCadaCuenta()
        IniciarEmpresa()
        Cuentas({"1", "ACTIVO", "1", ""}, {"11", "CAJA", "1", "1"}, {"12", "DEUDORES", "1", "1"}, {"4", "INGRESOS", "3", ""}, {"41", "VENTAS", "3", "4"})
        Asiento(1, #3/31/2026#, "VENTA", {"12", 500D, 0D}, {"41", 0D, 500D})
        Asiento(2, #4/30/2026#, "COBRO", {"11", 200D, 0D}, {"12", 0D, 200D})
        Dim saldos As New Dictionary(Of String, String)
        Contabilidad(Sub(f)
                     End Sub,
                     Menu("ListadosMovimientosBalanceToolStripMenuItem"),
                     Sub(f)
                         Clic(f, "CalculoToolStripButton1")
                         Clic(f, "PantallaToolStripButton")
                         Salir(f)
                     End Sub,
                     Sub(f)
                         For Each r As DataGridViewRow In Campo(Of DataGridView)(f, "dg1").Rows
                             ' Each row is keyed by its first cell. Cells 2 to 5 are joined as
                             ' whole numbers, so "500/200/300/0" for account 12 reads 500 debit,
                             ' 200 credit, 300 debit balance.
                             saldos(CStr(r.Cells(0).Value)) = String.Join("/", r.Cells.Cast(Of DataGridViewCell).Skip(2).Take(4).Select(Function(c) CDec(c.Value).ToString("0")))
                         Next
                         f.Close()
                     End Sub)
        ' Account 1 adds 11 and 12: 200 + 500 debit and 0 + 200 credit give a debit balance of
        ' 500.
        Assert.Equal("700/200/500/0", saldos("1"))
        Assert.Equal("200/0/200/0", saldos("11"))
        Assert.Equal("500/200/300/0", saldos("12"))
        Assert.Equal("0/500/0/500", saldos("4"))
        Assert.Equal("0/500/0/500", saldos("41"))
        ' The totals are 700 debit and 700 credit, with 500 of debit balance (cash 200 and debtors
        ' 300) against the 500 sales credit.
        Assert.Equal("700/700/500/500", saldos(""))
    End Sub

    ''' <summary>
    ''' Two sales invoices of 06/2026 give one automatic sales entry that balances on their totals.
    ''' </summary>
    <Fact>
    Public Sub AsientoAutomaticoDeVentasDaLosTotalesDeSusFacturas()
        IniciarEmpresa()
        Cuentas({"1", "ACTIVO", "1", ""}, {"12", "DEUDORES", "1", "1"}, {"2", "PASIVO", "2", ""}, {"21", "IVA DEBITO FISCAL", "2", "2"}, {"4", "INGRESOS", "3", ""}, {"41", "VENTAS", "3", "4"})
        ' The VAT book's data as its forms save it: a sales concept with its account, the
        ' customers and VAT accounts of the sales imputations, and two invoices of 06/2026.
        Transaccion(Sub(tr)
                        oLI_TABLA_CONCEPTOS.INSERT(tr, "10", "VENTA", mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100, Integer.MinValue, mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.VentaCosasMuebles, mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM.CompraBienesExeptoBienesUso, "", "41")
                        ' Imputation 1 of sales goes to customers, 12, and imputation 3 goes to
                        ' output VAT, 21.
                        oLI_TABLA_IMPUTACIONES_CONTABLES.UPDATE(tr, "VENTAS", 1, "12")
                        oLI_TABLA_IMPUTACIONES_CONTABLES.UPDATE(tr, "VENTAS", 3, "21")
                        ' Invoice n has 100n net, 21n VAT and 121n in total. The two invoices add
                        ' up to 300 net, 63 VAT and 363 in total.
                        For n As Integer = 1 To 2
                            Dim ds As New DataSetLI_VENTAS_FACTURAS
                            Dim item = ds.VENTAS_FACTURAS_ITEMS.NewVENTAS_FACTURAS_ITEMSRow
                            item.RENGLON = 1 : item.CODIGO = "10" : item.DESCRIPCION = "VENTA" : item.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100 : item.PORCENTAJE_IVA = 21
                            item.IMPORTE_GRAVADO = 100 * n : item.IMPORTE_EXENTO = 0 : item.IMPORTE_NO_GRAVADO = 0 : item.IMPORTE_IVA = 21 * n : item.IMPORTE_TOTAL = 121 * n
                            item.REGISTRO_ACTIVIDAD = 0 : item.TIPO_DEBITO_FISCAL_IVA = mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.VentaCosasMuebles : item.TIPO_TRATAMIENTO_FISCAL_CM = 0
                            ds.VENTAS_FACTURAS_ITEMS.AddVENTAS_FACTURAS_ITEMSRow(item)
                            oLI_VENTAS_FACTURAS.INSERT(tr, 2026, 6, New Date(2026, 6, 10 + n), mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, 1, "A", 1, 2, n, n, mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, mLI_TIPOS.LI_TiposCondicionIIBBENUM.Inscripto, 80, "30500010912", "CLIENTE SA", Short.MinValue, mLI_TIPOS.LI_TiposCondicionVentaENUM.Contado, 0, Nothing, Nothing, Nothing, 0, 0, 100 * n, 0, 0, 21 * n, 0, 0, 0, 0, 0, 0, 0, 121 * n, "", mLI_TIPOS.LI_TiposCargaENUM.ManualUsuario, False, ds)
                        Next
                    End Sub)
        Contabilidad(Sub(f)
                     End Sub,
                     Menu("AsientosAutomaticosComprasVentasToolStripMenuItem"),
                     Sub(f)
                         ' ImportarIVA opens the period form answered by the next step. Salir runs
                         ' once that form has closed.
                         Clic(f, "ImportarIVAToolStripButton")
                         Salir(f)
                     End Sub,
                     Sub(f)
                         Campo(Of Control)(f, "txtPeriodo").Text = "06/2026"
                         Clic(f, "CalculosToolStripButton1")
                         Clic(f, "GrabarToolStripButton")
                     End Sub)
        Assert.Contains("Los asientos han sido generados.", Mensajes)
        ' A Ventas automatic record exists for 06/2026 once the entry is saved.
        Assert.True(oCG_AUTOMATICOS_LI.EXISTE(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Ventas, 2026, 6))
        ' Customers are debited 363, while sales (300) and VAT (63) are credited the same 363.
        Assert.Equal(363D, CDec(Escalar("SELECT SUM(IMPORTE_DEBE) FROM CG_ASIENTOS_IMPUTACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT")))
        Assert.Equal(363D, CDec(Escalar("SELECT SUM(IMPORTE_HABER) FROM CG_ASIENTOS_IMPUTACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT")))
    End Sub

    ''' <summary>The open-file dialog: the file name is typed and Open pressed.</summary>
    Private Shared Function Abrir(archivo As String) As Action(Of Form)
        ' The controls searched are the form's own and their direct children, two levels in all.
        Return Sub(f)
                   Dim todos = f.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control))).ToList
                   ' The file-name box is the first typeable combo, and the button is matched with
                   ' "&" removed, in English or in Spanish.
                   todos.OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = archivo
                   todos.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Abrir").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' A file with unknown accounts and an unbalanced entry cannot be saved. A well-formed file
    ''' with two balanced entries can.
    ''' </summary>
    <Fact>
    Public Sub AsientosImportadosDesdeXMLSeGrabanYLosErroneosNo()
        IniciarEmpresa()
        Cuentas({"1", "ACTIVO", "1", ""}, {"11", "CAJA", "1", "1"}, {"12", "DEUDORES", "1", "1"}, {"4", "INGRESOS", "3", ""}, {"41", "VENTAS", "3", "4"})
        ' imputacion builds one line element, linked to its entry by NUMERO.
        Dim imputacion = Function(n As Integer, r As Integer, cuenta As String, debe As Integer, haber As Integer) "<IMPUTACIONES><NUMERO>" & n & "</NUMERO><RENGLON>" & r & "</RENGLON><CODIGO_CUENTA>" & cuenta & "</CODIGO_CUENTA><IMPORTE_DEBE>" & debe & "</IMPORTE_DEBE><IMPORTE_HABER>" & haber & "</IMPORTE_HABER><DESCRIPCION /></IMPUTACIONES>"
        Dim asiento = Function(n As Integer, fecha As String, descripcion As String) "<ASIENTOS><NUMERO>" & n & "</NUMERO><FECHA>" & fecha & "</FECHA><DESCRIPCION>" & descripcion & "</DESCRIPCION></ASIENTOS>"
        Dim malo As String = IO.Path.Combine(oConfiguracionPATHs.PATH_ACTUAL, "MALO.XML")
        Dim bueno As String = IO.Path.Combine(oConfiguracionPATHs.PATH_ACTUAL, "ASIENTOS.XML")
        ' The bad file has one entry with a single line debiting 5 to account 99. That account
        ' does not exist, and the entry does not balance.
        IO.File.WriteAllText(malo, "<NewDataSet>" & asiento(1, "2026-03-31", "MAL") & imputacion(1, 1, "99", 5, 0) & "</NewDataSet>")
        ' The good file has two balanced entries, 500 and 200, so 700 in credits are saved.
        IO.File.WriteAllText(bueno, "<NewDataSet>" & asiento(1, "2026-03-31", "VENTA MARZO") & imputacion(1, 1, "12", 500, 0) & imputacion(1, 2, "41", 0, 500) &
                             asiento(2, "2026-04-30", "COBRO") & imputacion(2, 1, "11", 200, 0) & imputacion(2, 2, "12", 0, 200) & "</NewDataSet>")
        Dim errores As String = ""
        Dim grabarConErrores As Boolean = True
        Contabilidad(Sub(f)
                     End Sub,
                     Sub(f)
                         ' The first opening is answered by the step that reads the log, and the
                         ' second by the one that saves. Salir then closes the menu.
                         Clic(f, "ImportacionAsientosXMLToolStripMenuItem1")
                         Clic(f, "ImportacionAsientosXMLToolStripMenuItem1")
                         Clic(f, "SalirToolStripButton1")
                     End Sub,
                     Sub(f)
                         ' Importar opens the file dialog answered by Abrir(malo).
                         Clic(f, "ImportarToolStripButton1")
                         errores = Campo(Of Control)(f, "txtLog").Text
                         ' Grabar's Enabled state, read right after the import, shows whether the
                         ' log's errors block saving.
                         grabarConErrores = Campo(Of ToolStripItem)(f, "GrabarToolStripButton1").Enabled
                         f.Close()
                     End Sub,
                     Abrir(malo),
                     Sub(f)
                         ' Importar opens the dialog answered by Abrir(bueno), and Grabar saves
                         ' both entries.
                         Clic(f, "ImportarToolStripButton1")
                         Clic(f, "GrabarToolStripButton1")
                     End Sub,
                     Abrir(bueno))
        Assert.Contains("cuenta 99 inexistente", errores)
        Assert.Contains("no balancea", errores)
        Assert.False(grabarConErrores)
        ' The expected message is the exact text that saving the import shows.
        Assert.Contains("Los registros ha sido grabados.", Mensajes)
        Assert.Equal(2, oCG_ASIENTOS.SELECT_COUNT())
        Assert.Equal(700D, CDec(Escalar("SELECT SUM(IMPORTE_HABER) FROM CG_ASIENTOS_IMPUTACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT")))
    End Sub

    ''' <summary>
    ''' The salaries entry's net line equals remunerative plus non-remunerative less deductions.
    ''' </summary>
    <Fact>
    Public Sub AsientoDeSueldosBalanceaConElNetoDeLosRecibos()
        IniciarEmpresa()
        Cuentas({"2", "PASIVO", "2", ""}, {"21", "CARGAS SOCIALES A PAGAR", "2", "2"}, {"22", "SUELDOS A PAGAR", "2", "2"},
                {"5", "EGRESOS", "4", ""}, {"51", "SUELDOS", "4", "5"}, {"52", "NO REMUNERATIVOS", "4", "5"})
        ' The payroll data as the payroll module saves it: concepts with their accounts, the net
        ' account and one settlement of 06/2026 with one receipt.
        Transaccion(Sub(tr)
                        Dim liquidacion As Short
                        oSJ_LIQUIDACIONES.INSERT(tr, 2026, 6, liquidacion, "MENSUAL", #6/30/2026#, "", "", #6/30/2026#, "", "", False, 1, #6/1/2026#, #6/30/2026#, #7/4/2026#)
                        oSJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS.UPDATE(tr, mSJ_TIPOS.SJ_TiposImputacionContableFijosENUM.Neto, "22")
                        ' 1000 remunerative is debited to 51, 110 deduction credited to 21 and 50
                        ' non-remunerative debited to 52. The net is 1000 − 110 + 50 = 940,
                        ' credited to 22.
                        For Each c In {({100, mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo, "51", 1000}), ({200, mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento, "21", 110}), ({300, mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo, "52", 50})}
                            oSJ_TABLA_CONCEPTOS.INSERT(tr, c(0), "CONCEPTO " & c(0), "", "", "", "", "", "", "", "", "", c(1), False, False, 0, "", "", False, False, False, "", 0, 0, False, False, False, False, False, False, False, False, False, False, False, False, False, 0, False, False, New Collection, New Collection)
                            oSJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.INSERT(tr, c(0), c(2))
                            oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.INSERT(tr, 2026, 6, liquidacion, 1, c(0), "CONCEPTO " & c(0), c(1), c(3), 0, 0, 0, c(3), False, False, False, 0, False, 0, 0, 0, 0, 0, 0, 0)
                        Next
                    End Sub)
        ' The entry is calculated without forms: Inicializa receives the period and
        ' CalculoAsientoSueldos then builds the entry lines.
        oCG_MOVIMIENTOS_AUTOMATICOS_SJ.Inicializa(2026, 6)
        ' If the calculation returns False, LAST_ERROR is shown as the failure message.
        Assert.True(oCG_MOVIMIENTOS_AUTOMATICOS_SJ.CalculoAsientoSueldos(), oCG_MOVIMIENTOS_AUTOMATICOS_SJ.LAST_ERROR)
        ' Lines are keyed by account code, so two lines on one account would make ToDictionary
        ' throw.
        Dim lineas = oCG_MOVIMIENTOS_AUTOMATICOS_SJ.dsASIENTOS.IMPUTACIONES.ToDictionary(Function(r) r.CODIGO, Function(r) r.IMPORTE_DEBE.ToString("0") & "/" & r.IMPORTE_HABER.ToString("0"))
        Assert.Equal("1000/0", lineas("51"))
        Assert.Equal("0/110", lineas("21"))
        Assert.Equal("50/0", lineas("52"))
        Assert.Equal("0/940", lineas("22"))
    End Sub

End Class
