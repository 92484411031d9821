' Shows a saved payslip for one employee (legajo), or calculates and saves a new one, for the
' payroll run selected in the shared SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO and SJ_LIQUIDACION_ACTIVADO
' globals. Leaving the legajo box either loads an existing receipt through MOSTRAR_RECIBO or
' unlocks calculation. LiquidarToolStripButton1_Click checks the employee and the period, then
' compiles dynamic code through oCompiladorLiquidacion, and CalcularConceptos fills the CONCEPTOS
' table from the shared ColeccionConceptosLiquidacion. MOSTRAR_CALCULOS turns CONCEPTOS into
' sorted DATAGRID rows and column totals; the New, Modify and Delete buttons change the collection
' and recalculate. Saving writes everything in one transaction. Toolstrip visibility marks the
' state: LiquidacionToolStrip before a calculation, EdicionToolStrip while one is being edited,
' GrabadoToolStrip2 for an already saved receipt.
Option Explicit On
Imports GalteMex
Imports GalteMex.mSJ_TIPOS
Imports GalteMex.Module1
Imports GalteMex.SJ_Module1
Imports GalteMex.oSJ_LIQUIDACIONES_RECIBOS
Imports DorbeVik.M_CONCEPTOS
Imports DorbeVik
Imports System.Data.SqlClient
Imports TellaNo
Imports Melrilia_Logger.Module1

''' <summary>
''' Callers show the form, then read CANCELADO after it hides. CANCELADO becomes False only when a
''' receipt has been committed.
''' </summary>
Public Class frmSJ_Movimientos_recibos_nuevo
    ''' <summary>
    ''' The constructor wires the grid to the in-memory dataset and loads the run's liquidation and
    ''' payment dates before the form is shown.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Starting state: calculation is offered and the edit actions are hidden until a
        ' calculation has completed.
        LiquidacionToolStrip.Visible = True
        EdicionToolStrip.Visible = False
        ' The grid never reads the database directly. It shows only DATAGRID, which
        ' MOSTRAR_CALCULOS rebuilds from CONCEPTOS.
        bsDATAGRID.DataSource = dsLIQUIDACION_INDIVIDUAL.DATAGRID
        ' ORDEN is built as 1000000 * TIPO + CODIGO. Sorting on it groups rows by concept type
        ' first and by code within each type.
        bsDATAGRID.Sort = "ORDEN"
        ' Only the designer-defined columns appear. Each one binds to a DATAGRID column through
        ' its DataPropertyName.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsDATAGRID
        ' This is the default date shown before anything is loaded. MOSTRAR_RECIBO replaces it
        ' with the saved receipt's date, and LiquidarToolStripButton1_Click restores the run's
        ' date.
        txtFecha_liquidacion.Text = Format(oSJ_LIQUIDACIONES.FECHA_LIQUIDACION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO), "dd/MM/yyyy")
        ' FECHA_PAGO is read once, here, and passed unchanged to the receipt INSERT when saving.
        FECHA_PAGO = oSJ_LIQUIDACIONES.FECHA_PAGO(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)

    End Sub
    ''' <summary>
    ''' The default is True, so closing or hiding the form by any path other than a successful save
    ''' reports a cancellation.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' A caller may set LEGAJO before the form loads. A nonzero value makes the Load handler run
    ''' the legajo lookup.
    ''' </summary>
    Public LEGAJO As Long = 0
    Public FECHA_PAGO As Date
    ''' <summary>
    ''' bsDATAGRID sits between DATAGRID and the grid so the ORDEN sort applies without reordering
    ''' the table itself.
    ''' </summary>
    Private bsDATAGRID As New BindingSource
    ''' <summary>
    ''' The dataset holds two tables. CONCEPTOS keeps raw values per concept and is what gets saved;
    ''' DATAGRID keeps formatted display rows derived from CONCEPTOS.
    ''' </summary>
    Private dsLIQUIDACION_INDIVIDUAL As New DataSetLIQUIDACION_INDIVIDUAL
    ''' <summary>
    ''' calculoCompleto is set False at the start of each CalcularConceptos run and True only when
    ''' its loop finishes. Every caller checks it to decide whether to show the result or discard
    ''' it.
    ''' </summary>
    Private calculoCompleto As Boolean = False

    ''' <summary>
    ''' The preset number is not copied into the text box here. txtLegajo_LostFocus parses
    ''' txtLegajo.Text, so the caller must also have filled that box for the lookup to find
    ''' anything.
    ''' </summary>
    Private Sub frmSJ_Movimientos_liquidacion_individual_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LiquidarToolStripButton1.Visible = True

        ' Zero is the field default, meaning no legajo was preset, so the form opens empty.
        If LEGAJO <> 0 Then
            txtLegajo_LostFocus(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' The search dialog returns 0 when nothing was chosen. In that case only the name is cleared
    ''' and the current grid stays as it was.
    ''' </summary>
    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim nroLegajo As Long = oSJ_BuscarLegajo.Buscar(True, False)

        txtNombre.Text = ""
        If nroLegajo <> 0 Then
            txtLegajo.Text = nroLegajo.ToString
            txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(nroLegajo)
            ' The name is fetched again inside txtLegajo_LostFocus. That call also decides between
            ' loading a saved receipt and offering calculation.
            txtLegajo_LostFocus(sender, e)
        End If

    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        ' F3 in the legajo box opens the same search as the button.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Keystrokes go through the shared KeyPressed filter in its Entero mode.
    ''' </summary>
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub
    Private Sub frmSJ_Movimientos_recibos_nuevo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 starts the calculation only while LiquidacionToolStrip is visible. That excludes a
        ' saved receipt and a calculation already being edited. Form-level KeyDown sees keys typed
        ' into child controls only when KeyPreview is enabled.
        If e.KeyCode = Keys.F12 AndAlso LiquidacionToolStrip.Visible Then
            LiquidarToolStripButton1_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds CONCEPTOS from the saved detail rows, then lets MOSTRAR_CALCULOS recompute the
    ''' totals, so the grid of a saved receipt is produced by the same code as a fresh calculation.
    ''' Callers run it only after oSJ_LIQUIDACIONES_RECIBOS.EXISTE returned True.
    ''' </summary>
    Private Sub MOSTRAR_RECIBO()
        ' Clearing first stops rows from a previously shown legajo from mixing with the ones read
        ' below.
        Limpiar()

        Using sqlOrigen As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlOrigen.Open()

            ' The header is keyed by company (REGISTRO_CUIT), year, month, run number and legajo.
            ' Only the first row is read.
            Using oComando As New SqlClient.SqlCommand("SELECT LEGAJO, NOMBRE, FECHA, NUMERO_RECIBO FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", sqlOrigen)
                oComando.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oComando.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                oComando.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                oComando.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                oComando.Parameters.AddWithValue("@LEGAJO", Long.Parse(txtLegajo.Text))
                Dim oDataReader As SqlClient.SqlDataReader = oComando.ExecuteReader
                ' Read's result is not checked. If no header row matched, the column accesses
                ' below throw, because a SqlDataReader has no current row.
                oDataReader.Read()

                txtNombre.Text = oDataReader("NOMBRE").ToString
                ' FECHA is turned into text and back with CDate. Both conversions use the current
                ' culture before it is reformatted as dd/MM/yyyy.
                txtFecha_liquidacion.Text = Format(CDate(oDataReader("FECHA").ToString), "dd/MM/yyyy")
                txtNumero.Text = oDataReader("NUMERO_RECIBO").ToString

                ' The first reader has to be closed before the second command runs. A connection
                ' without MARS allows only one open reader.
                oDataReader.Close()
            End Using
            ' Columns are read by name, so SELECT * only needs to include them. TIPO_GANANCIAS and
            ' PRORRATEAR_GANANCIAS are not copied into the rows, and MOSTRAR_CALCULOS does not
            ' read them.
            Using oComand As New SqlClient.SqlCommand("SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", sqlOrigen)
                oComand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oComand.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                oComand.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                oComand.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                oComand.Parameters.AddWithValue("@LEGAJO", Long.Parse(txtLegajo.Text))
                Dim oDataReader As SqlClient.SqlDataReader = oComand.ExecuteReader

                ' Each detail row becomes one CONCEPTOS row. CInt, CByte, CDec and CBool throw if
                ' a column holds NULL, so a single bad row stops the load partway through.
                Do While oDataReader.Read
                    Dim fila As DataSetLIQUIDACION_INDIVIDUAL.CONCEPTOSRow = dsLIQUIDACION_INDIVIDUAL.CONCEPTOS.NewCONCEPTOSRow
                    fila.CODIGO = CInt(oDataReader("codigo"))
                    fila.DESCRIPCION = oDataReader("descripcion").ToString
                    fila.TIPO = CByte(oDataReader("tipo"))
                    fila.IMPORTE = CDec(oDataReader("importe"))
                    fila.PORCENTAJE = CDec(oDataReader("porcentaje"))
                    fila.PRECIO = CDec(oDataReader("precio"))
                    fila.CANTIDAD = CDec(oDataReader("cantidad"))
                    fila.MONTO = CDec(oDataReader("monto"))
                    ' The PRINT_* flags decide which of quantity, percentage and price
                    ' MOSTRAR_CALCULOS shows as text in the grid.
                    fila.PRINT_PORCENTAJE = CBool(oDataReader("print_porcentaje"))
                    fila.PRINT_PRECIO = CBool(oDataReader("print_precio"))
                    fila.PRINT_CANTIDAD = CBool(oDataReader("print_cantidad"))
                    fila.CALCULO_ACTIVO = CByte(oDataReader("calculo_activo"))
                    fila.CALCULO_MONTO = CByte(oDataReader("calculo_monto"))
                    fila.CALCULO_IMPORTE = CByte(oDataReader("calculo_importe"))
                    fila.CALCULO_PORCENTAJE = CByte(oDataReader("calculo_porcentaje"))
                    fila.CALCULO_PRECIO = CByte(oDataReader("calculo_precio"))
                    fila.CALCULO_CANTIDAD = CByte(oDataReader("calculo_cantidad"))
                    fila.CALCULO_VALIDO = CByte(oDataReader("calculo_valido"))
                    dsLIQUIDACION_INDIVIDUAL.CONCEPTOS.Rows.Add(fila)
                Loop

            End Using
        End Using

        ' The totals and txtNeto are computed from the rows just loaded, not read from the header.
        MOSTRAR_CALCULOS()

        ' Integrity check. The stored net from SELECT_NETO is compared with the net recomputed
        ' from the saved concepts. txtNeto was formatted to two decimals and is parsed back with
        ' the same current culture, so the comparison works at two decimals. A mismatch only shows
        ' a warning; the receipt stays on screen.
        If oSJ_LIQUIDACIONES_RECIBOS.SELECT_NETO(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, Long.Parse(txtLegajo.Text)) <> Decimal.Parse(txtNeto.Text) Then
            MessageBox.Show("ERROR ERROR ERROR ERROR ERROR ERROR ERROR ERROR ERROR  " & _
                            "EL NETO GRABADO NO COINCIDE CON EL CALCULADO EN TIEMPO DE EJECUCION!!!!!!!!!!!!", _
                            "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End If

    End Sub

    ''' <summary>
    ''' Clears the calculated data and the totals only. The legajo, name, date and toolstrip state
    ''' are left as they are.
    ''' </summary>
    Private Sub Limpiar()
        dsLIQUIDACION_INDIVIDUAL.CONCEPTOS.Rows.Clear()
        dsLIQUIDACION_INDIVIDUAL.DATAGRID.Rows.Clear()
        txtNumero.Text = ""
        txtRemunerativos.Text = ""
        txtSac.Text = ""
        txtNoremunerativos.Text = ""
        txtAsignacionesfamiliares.Text = ""
        txtRetenciones.Text = ""
        txtContribuciones.Text = ""
        txtOtros.Text = ""
        txtNeto.Text = ""
    End Sub
    ''' <summary>
    ''' Rebuilds every DATAGRID row and every total box from CONCEPTOS. It runs after each load and
    ''' each recalculation, so it must stay free of side effects on CONCEPTOS.
    ''' </summary>
    Private Sub MOSTRAR_CALCULOS()

        ' SJ_TIPOS_CALCULO is read once per call and used to turn each row's seven calculation
        ' codes into descriptions.
        Dim dtTipos As New DataTable
        Using da As New SqlDataAdapter("SELECT * FROM SJ_TIPOS_CALCULO", CADENA_CONEXION_SQLSERVER)
            da.Fill(dtTipos)
        End Using
        Dim _totalrr As Decimal = Decimal.Zero
        Dim _totalSAC As Decimal = Decimal.Zero
        Dim _totalRNR_1 As Decimal = Decimal.Zero
        Dim _totalAF As Decimal = Decimal.Zero
        Dim _totalRT As Decimal = Decimal.Zero
        Dim _totalAP As Decimal = Decimal.Zero
        Dim _totalOT As Decimal = Decimal.Zero

        ' Rows are cleared first, because this method is called again after every recalculation
        ' and would otherwise duplicate them.
        dsLIQUIDACION_INDIVIDUAL.DATAGRID.Rows.Clear()

        ' Rows are processed in table order, and bsDATAGRID.Sort reorders the display afterwards.
        For Each rowCONCEPTO As DataSetLIQUIDACION_INDIVIDUAL.CONCEPTOSRow In dsLIQUIDACION_INDIVIDUAL.CONCEPTOS.Rows
            Dim view As DataSetLIQUIDACION_INDIVIDUAL.DATAGRIDRow = dsLIQUIDACION_INDIVIDUAL.DATAGRID.NewDATAGRIDRow
            ' Example: TIPO 3 and CODIGO 150 give ORDEN 3000150, which sorts after every TIPO 2
            ' row. The grouping holds while codes stay below 1000000. The largest Byte TIPO, 255,
            ' gives 255000000, which still fits in an Integer.
            view.ORDEN = 1000000 * rowCONCEPTO.TIPO + rowCONCEPTO.CODIGO
            view.CODIGO = rowCONCEPTO.CODIGO
            view.DESCRIPCION = rowCONCEPTO.DESCRIPCION
            ' Quantity wins over percentage when both print flags are set. The pattern
            ' ###,##0.00## shows two to four decimals, so 2.125 shows as 2.125 and 3 as 3.00.
            If rowCONCEPTO.PRINT_CANTIDAD Then
                view.CANTIDAD_IMPRESA = Format(rowCONCEPTO.CANTIDAD, "###,##0.00##")
            Else
                ' A percentage is shown in the same quantity column with a trailing " %".
                If rowCONCEPTO.PRINT_PORCENTAJE Then
                    view.CANTIDAD_IMPRESA = Format(rowCONCEPTO.PORCENTAJE, "###,##0.00##") & " %"
                End If
            End If
            ' Price has its own column. When its flag is off the cell stays empty even though the
            ' numeric PRECIO is still stored.
            If rowCONCEPTO.PRINT_PRECIO Then
                view.PRECIO_IMPRESO = Format(rowCONCEPTO.PRECIO, "###,##0.00##")
            End If
            ' Each concept's MONTO goes to exactly one display column and one running total,
            ' chosen by TIPO. A TIPO that matches no Case leaves every amount column empty and
            ' adds to no total.
            Select Case rowCONCEPTO.TIPO
                Case SJ_TiposConceptoENUM.Remunerativo
                    view.REMUNERATIVOS = Format(rowCONCEPTO.MONTO, "#,###,##0.00")

                    _totalrr += rowCONCEPTO.MONTO

                Case SJ_TiposConceptoENUM.SAC
                    view.REMUNERATIVOS = Format(rowCONCEPTO.MONTO, "#,###,##0.00")

                    _totalSAC += rowCONCEPTO.MONTO

                ' A discount is shown negated in the Remunerativos column and subtracted from
                ' _totalrr. For example, remunerative 1000 and a discount of 100 give
                ' txtRemunerativos 900.
                Case SJ_TiposConceptoENUM.Descuento

                    view.REMUNERATIVOS = Format(-rowCONCEPTO.MONTO, "#,###,##0.00")

                    _totalrr -= rowCONCEPTO.MONTO

                ' Rounding concepts are shown and totalled together with non-remunerative ones, so
                ' they reach the net.
                Case SJ_TiposConceptoENUM.NoRemunerativo, SJ_TiposConceptoENUM.Redondeo
                    view.NO_REMUNERATIVOS = Format(rowCONCEPTO.MONTO, "#,###,##0.00")
                    _totalRNR_1 += rowCONCEPTO.MONTO
                Case SJ_TiposConceptoENUM.AsignacionFamiliar
                    view.ASIGNACIONES_FAMILIARES = Format(rowCONCEPTO.MONTO, "#,###,##0.00")
                    _totalAF += rowCONCEPTO.MONTO
                Case SJ_TiposConceptoENUM.Retencion
                    view.RETENCIONES = Format(rowCONCEPTO.MONTO, "#,###,##0.00")
                    _totalRT += rowCONCEPTO.MONTO
                Case SJ_TiposConceptoENUM.Contribucion
                    view.CONTRIBUCIONES = Format(rowCONCEPTO.MONTO, "#,###,##0.00")
                    _totalAP += rowCONCEPTO.MONTO
                ' These three types are shown under OTROS and summed into _totalOT, but _totalOT
                ' is left out of the net below.
                Case SJ_TiposConceptoENUM.Otro, SJ_TiposConceptoENUM.Neto, SJ_TiposConceptoENUM.ProvisionSAC
                    view.OTROS = Format(rowCONCEPTO.MONTO, "#,###,##0.00")
                    _totalOT += rowCONCEPTO.MONTO

            End Select
            ' The raw numbers are copied next to the formatted text so the bound columns can show
            ' the unformatted values too.
            view.IMPORTE = rowCONCEPTO.IMPORTE
            view.PORCENTAJE = rowCONCEPTO.PORCENTAJE
            view.PRECIO = rowCONCEPTO.PRECIO
            view.CANTIDAD = rowCONCEPTO.CANTIDAD
            ' The stored byte codes become descriptions through the table loaded at the top. A
            ' code with no match yields Nothing.
            view.CALCULO_ACTIVO = SELECT_TIPOS_CALCULO_DESCRIPCION(rowCONCEPTO.CALCULO_ACTIVO, dtTipos)
            view.CALCULO_MONTO = SELECT_TIPOS_CALCULO_DESCRIPCION(rowCONCEPTO.CALCULO_MONTO, dtTipos)
            view.CALCULO_IMPORTE = SELECT_TIPOS_CALCULO_DESCRIPCION(rowCONCEPTO.CALCULO_IMPORTE, dtTipos)
            view.CALCULO_PORCENTAJE = SELECT_TIPOS_CALCULO_DESCRIPCION(rowCONCEPTO.CALCULO_PORCENTAJE, dtTipos)
            view.CALCULO_PRECIO = SELECT_TIPOS_CALCULO_DESCRIPCION(rowCONCEPTO.CALCULO_PRECIO, dtTipos)
            view.CALCULO_CANTIDAD = SELECT_TIPOS_CALCULO_DESCRIPCION(rowCONCEPTO.CALCULO_CANTIDAD, dtTipos)
            view.CALCULO_VALIDO = SELECT_TIPOS_CALCULO_DESCRIPCION(rowCONCEPTO.CALCULO_VALIDO, dtTipos)
            dsLIQUIDACION_INDIVIDUAL.DATAGRID.Rows.Add(view)
        Next rowCONCEPTO

        ' All totals use #,###,##0.00, so they are rounded to two decimals for display only. The
        ' raw sums are not stored anywhere.
        txtRemunerativos.Text = Format(_totalrr, "#,###,##0.00")
        txtSac.Text = Format(_totalSAC, "#,###,##0.00")
        txtNoremunerativos.Text = Format(_totalRNR_1, "#,###,##0.00")
        txtAsignacionesfamiliares.Text = Format(_totalAF, "#,###,##0.00")
        txtRetenciones.Text = Format(_totalRT, "#,###,##0.00")
        txtContribuciones.Text = Format(_totalAP, "#,###,##0.00")
        txtOtros.Text = Format(_totalOT, "#,###,##0.00")
        ' Net = remunerative after discounts + SAC + non-remunerative (including rounding) +
        ' family allowances − retentions. Contributions and Otros are excluded. Example: 900 + 0 +
        ' 50 + 20 − 110 gives 860.00. MOSTRAR_RECIBO compares this text with the stored net.
        txtNeto.Text = Format(_totalrr + _totalSAC + _totalRNR_1 + _totalAF - _totalRT, "#,###,##0.00")

    End Sub
    ''' <summary>
    ''' Returns the DESCRIPCION of the first row whose TIPO equals the code, or Nothing when none
    ''' does. CInt on a NULL TIPO cell throws.
    ''' </summary>
    Private Function SELECT_TIPOS_CALCULO_DESCRIPCION(ByVal tipo As Byte, ByRef dtTipos As DataTable) As String
        Return (From fila In dtTipos Where CInt(fila("TIPO")) = tipo Select CStr(fila("DESCRIPCION"))).FirstOrDefault
    End Function
    ''' <summary>
    ''' Runs when the legajo box loses focus. It is also called from Load, from the search button
    ''' and after a save, to refresh the whole view for the number in the box.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        Dim nroLegajo As Long
        ' Text that is not a number only clears the name. The grid and toolstrips keep their
        ' previous state.
        If Long.TryParse(txtLegajo.Text, nroLegajo) Then
            txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(nroLegajo)

            ' Any earlier calculation or loaded receipt is cleared before the existence check
            ' decides what to show.
            Limpiar()
            Dim legajoChanged As Long
            If Long.TryParse(txtLegajo.Text, legajoChanged) Then
                ' If a receipt already exists it is loaded read-only: only GrabadoToolStrip2 is
                ' shown, so neither calculation nor editing is offered. Otherwise calculation is
                ' offered.
                If oSJ_LIQUIDACIONES_RECIBOS.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, nroLegajo) Then
                    MOSTRAR_RECIBO()
                    EdicionToolStrip.Visible = False
                    LiquidacionToolStrip.Visible = False
                    GrabadoToolStrip2.Visible = True
                Else
                    EdicionToolStrip.Visible = False
                    LiquidacionToolStrip.Visible = True
                    GrabadoToolStrip2.Visible = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the checks in a fixed order: permission, legajo exists, no receipt yet, period open,
    ''' legajo active, hire date, contract end, data expiry and unpaid leave. The first three
    ''' conditions after the permission check stop without a choice; the later warnings can be
    ''' overridden, with No as the default button. Only then is the dynamic code compiled and the
    ''' calculation run.
    ''' </summary>
    Private Sub LiquidarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiquidarToolStripButton1.Click
        Dim nroLegajo As Long
        ' If the user lacks permission or the box is not numeric, nothing happens and no message
        ' is shown.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "RECIBOS") AndAlso Long.TryParse(txtLegajo.Text, nroLegajo) Then

            ' These checks only show a message, so the user can correct the legajo and try again.
            If Not oSJ_TABLA_LEGAJOS.EXISTE(nroLegajo) Then
                MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
            If oSJ_LIQUIDACIONES_RECIBOS.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, nroLegajo) Then
                MessageBox.Show("La liquidación ya fue realizada.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
            ' A closed period blocks any new receipt in it.
            If oSJ_LIQUIDACIONES.SELECT_CERRADO(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
            ' Every Exit Sub inside these blocks still passes through both Using blocks. Disposing
            ' the connection also ends the open reader.
            Using SqlOrigen As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                SqlOrigen.Open()
                Using Comando As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", SqlOrigen)
                    Comando.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    Comando.Parameters.AddWithValue("@LEGAJO", nroLegajo)
                    Dim oDataReader As SqlClient.SqlDataReader = Comando.ExecuteReader
                    oDataReader.Read()
                    ' The legajo row is assumed to exist because EXISTE was checked above.
                    If Not CBool(oDataReader("activo")) Then
                        MessageBox.Show("El legajo está dado de baja.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End If
                    ' An employee hired after the period's end date has nothing to pay in this
                    ' run. periodo_hasta opens its own connection for each call.
                    If CDate(oDataReader("FECHA_INGRESO")) > periodo_hasta() Then
                        MessageBox.Show("Fecha de Ingreso fuera de término. Aún no ingresado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End If
                    ' A NULL FECHA_EGRESO means no end date. An end date before the period start
                    ' asks for confirmation.
                    If Not IsDBNull(oDataReader("FECHA_EGRESO")) Then
                        If CDate(oDataReader("FECHA_EGRESO")) < periodo_desde() Then
                            If MessageBox.Show("Contrato fuera de término. Expiró. Ignorar y continuar ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                                Exit Sub
                            End If
                        End If
                    End If
                    ' An empty vigencia skips the expiry check. Both sides go through
                    ' GetPeriodoYYYYMM, so comparable period values are compared, and the stored
                    ' comentarios_vigencia is shown to the user.
                    If oDataReader("vigencia").ToString <> "" Then
                        If GetPeriodoYYYYMM(oDataReader("vigencia").ToString) < GetPeriodoYYYYMM(SJ_PERIODO_ACTIVO) Then
                            If MessageBox.Show("Los datos del legajo han expirado." & vbNewLine & oDataReader("comentarios_vigencia").ToString & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                                Exit Sub
                            End If
                        End If
                    End If
                    ' The reader is closed only on this path. The early exits rely on disposal of
                    ' the connection.
                    oDataReader.Close()
                End Using
            End Using
            ' VB's And does not short-circuit, so licencias() and all three day counts always run.
            ' The prompt appears when the run type does not handle leave and unpaid-leave days are
            ' both above zero and at least the active days. Example: 30 leave days out of 30
            ' active prompts; 10 out of 30 does not.
            If licencias() = False And mSJ_FUNCIONES_LEGAJOS.DiasLicenciaSinGoce(Long.Parse(txtLegajo.Text), periodo_desde, periodo_hasta) > 0 And mSJ_FUNCIONES_LEGAJOS.DiasLicenciaSinGoce(Long.Parse(txtLegajo.Text), periodo_desde, periodo_hasta) >= mSJ_FUNCIONES_LEGAJOS.DiasActivoLegajo(Long.Parse(txtLegajo.Text), periodo_desde, periodo_hasta) Then
                If MessageBox.Show("El legajo está de licencia y/o suspención si goce de haberes. Continúa ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

            End If

            ' The date is reset to the run's liquidation date, because an earlier MOSTRAR_RECIBO
            ' may have left another receipt's date in the box.
            txtFecha_liquidacion.Text = Format(oSJ_LIQUIDACIONES.FECHA_LIQUIDACION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO), "dd/MM/yyyy")

            ' Each status change is followed by Refresh, because the work below runs on the UI
            ' thread and would otherwise block painting until it finished.
            StatusStrip1.Items.Item("Status").Text = "Compilando código dinámico..."
            StatusStrip1.Refresh()
            ' Required order: IniciaCompilador, GenerarCodigoDinamico, then
            ' CompilarCodigoDinamico. Every path after IniciaCompilador ends with
            ' TerminaCompilador, either on failure or when the edit is cancelled or saved.
            oCompiladorLiquidacion.IniciaCompilador()
            oCompiladorLiquidacion.GenerarCodigoDinamico()
            StatusStrip1.Items.Item("Status").Text = ""
            StatusStrip1.Refresh()

            ' CompilarCodigoDinamico returns whether compilation succeeded. On failure the
            ' collected errors are shown instead.
            If oCompiladorLiquidacion.CompilarCodigoDinamico Then


                ' The legajo is locked so it cannot change between calculation and save, because
                ' Grabar parses txtLegajo.Text again.
                txtLegajo.Enabled = False
                cmdBuscarLegajo.Enabled = False

                ' General parameters, then the concept collection, then the legajo must all be
                ' loaded before CalcularConceptos walks ColeccionConceptosLiquidacion.
                oCompiladorLiquidacion.IniciaParametrosGenerales()
                StatusStrip1.Items.Item("Status").Text = "Instanciando la colección de conceptos..."
                StatusStrip1.Refresh()
                oCompiladorLiquidacion.IniciarColeccionConceptosLiquidacion()
                ' The legajo loaded into the calculator comes from the box locked above, so it
                ' matches the number checked at the start.
                oCompiladorLiquidacion.LoadLegajo(Long.Parse(txtLegajo.Text))
                StatusStrip1.Items.Item("Status").Text = ""
                StatusStrip1.Refresh()
                StatusStrip1.Items.Item("Status").Text = "Calculando..."
                StatusStrip1.Refresh()

                Me.Cursor = Cursors.WaitCursor

                ' CalcularConceptos shows its own messages and reports success only through
                ' calculoCompleto.
                CalcularConceptos()
                ' When a calculation stops early, everything is undone: cursor, progress bar,
                ' compiler session, both tables and the legajo lock. LiquidacionToolStrip stays
                ' visible, so the user can retry.
                If Not calculoCompleto Then
                    Me.Cursor = Cursors.Default
                    StatusStrip1.Items.Item("Status").Text = ""
                    ToolStripProgressBar.Value = 0
                    oCompiladorLiquidacion.TerminaCompilador()
                    Limpiar()
                    txtLegajo.Enabled = True
                    cmdBuscarLegajo.Enabled = True
                    Exit Sub
                End If
                ' On success the grid and totals are built from the CONCEPTOS rows the calculation
                ' produced.
                MOSTRAR_CALCULOS()

                Me.Cursor = Cursors.Default
                StatusStrip1.Items.Item("Status").Text = ""

                ' Edit mode: the edit actions appear and calculation is hidden, so F12 cannot
                ' start a second calculation over this one.
                EdicionToolStrip.Visible = True
                LiquidacionToolStrip.Visible = False
                txtLegajo.Enabled = False
                cmdBuscarLegajo.Enabled = False

            Else
                ' The compiler session ends before the error dialog opens, so nothing stays
                ' allocated while the user reads the errors.
                oCompiladorLiquidacion.TerminaCompilador()
                With frmMostrarErrorCompliacion

                    ' The error text is copied from the compiler's sbErroresCompilacion
                    ' StringBuilder into the dialog.
                    frmMostrarErrorCompliacion.RichTextBox1.Text = oCompiladorLiquidacion.sbErroresCompilacion.ToString
                    .ShowDialog()

                    ' Disposing the default instance makes the next use create a new form with
                    ' empty text.
                    .Dispose()
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns FECHA_DESDE of the active run, on a new connection for each call. Read's result is
    ''' not checked, so a missing run row throws when the column is accessed.
    ''' </summary>
    Private Function periodo_desde() As Date
        Using SqlOrigen As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            SqlOrigen.Open()
            Using Comando As New SqlClient.SqlCommand("SELECT FECHA_DESDE FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", SqlOrigen)
                Comando.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Comando.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                Comando.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                Comando.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                Dim oDataReader As SqlClient.SqlDataReader = Comando.ExecuteReader
                ' Exactly one row is expected, because the key covers company, year, month and run
                ' number.
                oDataReader.Read()

                periodo_desde = CDate(oDataReader("FECHA_DESDE"))

                oDataReader.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup as periodo_desde, for FECHA_HASTA. Liquidar calls it once for the hire-date
    ''' check and again for the leave counts.
    ''' </summary>
    Private Function periodo_hasta() As Date
        Using SqlOrigen As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            SqlOrigen.Open()
            Using Comando As New SqlClient.SqlCommand("SELECT FECHA_HASTA FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", SqlOrigen)
                Comando.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Comando.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                Comando.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                Comando.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                Dim oDataReader As SqlClient.SqlDataReader = Comando.ExecuteReader
                oDataReader.Read()

                periodo_hasta = CDate(oDataReader("FECHA_HASTA"))

                oDataReader.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the run's TIPO_LIQUIDACION as text. licencias uses that text as the key into
    ''' SJ_TABLA_TIPOS_LIQUIDACION.
    ''' </summary>
    Private Function TipoLiquidacion() As String
        Using SqlOrigen As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            SqlOrigen.Open()
            Using Comando As New SqlClient.SqlCommand("SELECT TIPO_LIQUIDACION FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", SqlOrigen)
                Comando.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Comando.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                Comando.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                Comando.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                Dim oDataReader As SqlClient.SqlDataReader = Comando.ExecuteReader
                oDataReader.Read()

                TipoLiquidacion = oDataReader(0).ToString

                oDataReader.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the LICENCIAS flag of the active run's liquidation type. TipoLiquidacion is called
    ''' while this method's connection is open, so two connections are open for a moment.
    ''' </summary>
    Private Function licencias() As Boolean
        Using SqlOrigen As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            SqlOrigen.Open()
            Using Comando As New SqlClient.SqlCommand("SELECT LICENCIAS FROM SJ_TABLA_TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", SqlOrigen)
                ' The match is on DESCRIPCION text, so the run's type text must equal a
                ' DESCRIPCION in the type table. If none does, Read finds no row and reading
                ' column 0 throws.
                Comando.Parameters.AddWithValue("@DESCRIPCION", TipoLiquidacion())
                Dim oDataReader As SqlClient.SqlDataReader = Comando.ExecuteReader
                oDataReader.Read()

                licencias = CBool(oDataReader(0))

                oDataReader.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' For each concept the calls run in a fixed order: Incluir, ValorImporte, ValorPorcentaje,
    ''' ValorPrecio, ValorCantidad, ValorMonto, then Valido. Each concept is finished before the
    ''' next one starts, in the collection's enumeration order. The result replaces CONCEPTOS
    ''' entirely; DATAGRID is left for MOSTRAR_CALCULOS to rebuild.
    ''' </summary>
    Private Sub CalcularConceptos()
        ' FALLA_CALCULO is a shared flag that the formula calls set. It is cleared here and
        ' checked after every call, so the first failure stops the run with its own message. Any
        ' Exit Sub leaves calculoCompleto False, and the callers then discard the calculation.
        M_MODULE1.FALLA_CALCULO = False
        calculoCompleto = False
        Dim _resultado As TiposOperacionResultado
        Dim _importe As Decimal
        Dim _porcentaje As Decimal
        Dim _precio As Decimal
        Dim _cantidad As Decimal
        Dim _monto As Decimal

        Dim fila As Integer = 0

        ' CONCEPTOS is cleared at the start. An early Exit Sub therefore leaves it holding only
        ' the concepts finished so far, which every caller then discards.
        dsLIQUIDACION_INDIVIDUAL.CONCEPTOS.Rows.Clear()
        ' The bar runs from 0 to the collection's Count. It advances once per concept, including
        ' inactive or excluded ones, so it reaches Count exactly when the loop ends.
        ToolStripProgressBar.Minimum = 0
        ToolStripProgressBar.Maximum = ColeccionConceptosLiquidacion.Count
        fila = 0
        ' Status.Text and StatusStrip1.Items("Status") refer to the same status item.
        For Each concepto As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion.Values
            Status.Text = "CONCEPTO " + concepto.Codigo.ToString + " ..."
            StatusStrip1.Refresh()
            ' Inactive concepts add no row and trigger no expiry prompts.
            If concepto.Activo Then
                ' Concepts activated by hand through NuevoToolStripButton_Click carry
                ' Activo_manualEnum.Si and skip both expiry checks.
                If concepto._activo_manual <> Activo_manualEnum.Si Then
                    ' The right side is year and month zero-padded as "0000/00", so month 3 ends
                    ' in "/03". The padding keeps string order the same as calendar order.
                    If GetPeriodoYYYYMM(concepto.vigencia_conceptos_fijos_hasta) < Format(SJ_ANIO_ACTIVADO, "0000") & "/" & Format(SJ_MES_ACTIVADO, "00") Then
                        If MessageBox.Show("La vigencia del concepto " & concepto.Codigo & " - " & concepto.descripcion & " se estableció hasta " & concepto.vigencia_conceptos_fijos_hasta & " en conceptos fijos y ya ha expirado." & vbNewLine & vbNewLine & concepto.vigencia_conceptos_fijos_mensaje & vbNewLine & vbNewLine & "Ingnorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        Else
                            ' Answering Yes does not drop the concept outright. It sets _incluir
                            ' to No before Incluir() is evaluated below. Answering No stops the
                            ' whole calculation.
                            concepto._incluir = Incluir_enum.No
                        End If
                    End If
                    ' The same check as above, for the expiry set on the concept itself rather
                    ' than on its fixed-concept entry.
                    If GetPeriodoYYYYMM(concepto.vigencia_conceptos_hasta) < Format(SJ_ANIO_ACTIVADO, "0000") & "/" & Format(SJ_MES_ACTIVADO, "00") Then
                        If MessageBox.Show("La vigencia del concepto " & concepto.Codigo & " - " & concepto.descripcion & " se estableció hasta " & concepto.vigencia_conceptos_hasta & " en conceptos y ya ha expirado." & vbNewLine & vbNewLine & "Ingnorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        Else
                            concepto._incluir = Incluir_enum.No
                        End If
                    End If
                End If
                '****** MODIFICAR 26/05/2010 PARA INCLUIR ERROR DE CALCULO (FALLA_CALCULO) *********
                _resultado = concepto.Incluir()
                If M_MODULE1.FALLA_CALCULO Then
                    MessageBox.Show(M_MODULE1.FALLA_MENSAJE, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
                ' Values are computed and a row is added only when Incluir returns Ok. Any other
                ' result skips the concept without a message.
                If _resultado = TiposOperacionResultado.Ok Then
                    _importe = concepto.ValorImporte()
                    If M_MODULE1.FALLA_CALCULO Then
                        MessageBox.Show(M_MODULE1.FALLA_MENSAJE, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End If
                    _porcentaje = concepto.ValorPorcentaje()
                    If M_MODULE1.FALLA_CALCULO Then
                        MessageBox.Show(M_MODULE1.FALLA_MENSAJE, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End If
                    _precio = concepto.ValorPrecio()
                    If M_MODULE1.FALLA_CALCULO Then
                        MessageBox.Show(M_MODULE1.FALLA_MENSAJE, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End If
                    _cantidad = concepto.ValorCantidad()
                    If M_MODULE1.FALLA_CALCULO Then
                        MessageBox.Show(M_MODULE1.FALLA_MENSAJE, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End If
                    _monto = concepto.ValorMonto()
                    If M_MODULE1.FALLA_CALCULO Then
                        MessageBox.Show(M_MODULE1.FALLA_MENSAJE, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End If

                    ' Valido's result is not used here. GrabarToolStripButton2_Click runs Valido
                    ' again and asks about each error before saving.
                    concepto.Valido()

                    Dim filaConcepto As DataSetLIQUIDACION_INDIVIDUAL.CONCEPTOSRow = dsLIQUIDACION_INDIVIDUAL.CONCEPTOS.NewCONCEPTOSRow
                    filaConcepto.CODIGO = concepto.Codigo
                    filaConcepto.DESCRIPCION = concepto.descripcion
                    ' The row keeps the concept's raw type. MOSTRAR_CALCULOS uses it for the
                    ' column and the sort, and the save converts it back to SJ_TiposConceptoENUM.
                    filaConcepto.TIPO = concepto.tipo
                    filaConcepto.IMPORTE = _importe
                    filaConcepto.PORCENTAJE = _porcentaje
                    filaConcepto.PRECIO = _precio
                    filaConcepto.CANTIDAD = _cantidad
                    filaConcepto.MONTO = _monto
                    filaConcepto.PRINT_PORCENTAJE = concepto.print_porcentaje
                    filaConcepto.PRINT_PRECIO = concepto.print_precio
                    filaConcepto.PRINT_CANTIDAD = concepto.print_cantidad
                    ' The two income-tax fields are copied only here, not in MOSTRAR_RECIBO. They
                    ' are saved with each concept row.
                    filaConcepto.TIPO_GANANCIAS = concepto.tipo_ganancias
                    filaConcepto.PRORRATEAR_GANANCIAS = concepto.prorratear_ganancias
                    filaConcepto.CALCULO_ACTIVO = concepto.__calculo_activo
                    filaConcepto.CALCULO_MONTO = concepto.__calculo_monto
                    filaConcepto.CALCULO_IMPORTE = concepto.__calculo_importe
                    filaConcepto.CALCULO_PORCENTAJE = concepto.__calculo_porcentaje
                    filaConcepto.CALCULO_PRECIO = concepto.__calculo_precio
                    filaConcepto.CALCULO_CANTIDAD = concepto.__calculo_cantidad
                    filaConcepto.CALCULO_VALIDO = concepto.__calculo_valido
                    dsLIQUIDACION_INDIVIDUAL.CONCEPTOS.Rows.Add(filaConcepto)
                End If

            End If
            ' The counter advances for every concept, whether or not it produced a row.
            fila = fila + 1
            ToolStripProgressBar.Value = fila
        Next
        ToolStripProgressBar.Value = 0
        StatusStrip1.Items("Status").Text = ""
        StatusStrip1.Refresh()
        ' This line is reached only when every concept got through without a failure or a No
        ' answer.
        calculoCompleto = True
    End Sub

    ''' <summary>
    ''' Runs the checks before writing: empty result, concept validity, negative category totals and
    ''' the net. Each prompt defaults to No. The optional income-tax calculation follows, then one
    ''' transaction writes the header, the concepts, the family members and the tax figures.
    ''' </summary>
    Private Sub GrabarToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarToolStripButton2.Click
        ' With no calculated concepts the receipt would be saved with a header only, so the user
        ' is asked first.
        If dsLIQUIDACION_INDIVIDUAL.CONCEPTOS.Rows.Count = 0 Then
            If MostrarPregunta("No hay conceptos liquidados." & vbNewLine & vbNewLine & "Ignorar y continuar?", "MOVIMIENTOS > LIQUIDACION > RECIBOS > Grabar", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' The box was locked after calculation, so this is the same legajo that was calculated.
        Dim nroLegajo As Long = Long.Parse(txtLegajo.Text)

        StatusStrip1.Items.Item("Status").Text = "Validando conceptos..."
        M_MODULE1.FALLA_CALCULO = False
        ' Validation goes through the shared collection, not through CONCEPTOS, so it covers the
        ' concepts as the calculator holds them.
        For Each concepto As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion.Values
            ' AndAlso short-circuits, so Incluir() and Valido() run only for active concepts, and
            ' Valido() only when Incluir() equals Incluir_enum.Si.
            If concepto.Activo AndAlso concepto.Incluir() = Incluir_enum.Si AndAlso concepto.Valido() = TiposOperacionResultado.Error Then
                If MessageBox.Show("Se encontró un error en el código " & concepto.Codigo & " " & concepto.descripcion & vbNewLine & vbNewLine & concepto.mensaje_valido & vbNewLine & vbNewLine & "Desea ignorar este error y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    StatusStrip1.Items.Item("Status").Text = ""
                    Exit Sub
                End If
            End If
        Next
        StatusStrip1.Items.Item("Status").Text = ""

        ' TSICOSS returns the accumulated amount for one category. Each negative category asks
        ' separately, and any No cancels the save with nothing written.
        If M_CONCEPTOS.TSICOSS(SJ_TiposConceptoSicossENUM.Sueldos) < Decimal.Zero Then
            If MessageBox.Show("El monto acumulado de tipo Sueldos arrojo negativo. Los valores negativos son rechazados por SICOSS." & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        If M_CONCEPTOS.TSICOSS(SJ_TiposConceptoSicossENUM.Adicionales) < Decimal.Zero Then
            If MessageBox.Show("El monto acumulado de tipo Adicionales arrojo negativo. Los valores negativos son rechazados por SICOSS." & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        If M_CONCEPTOS.TSICOSS(SJ_TiposConceptoSicossENUM.Premios) < Decimal.Zero Then
            If MessageBox.Show("El monto acumulado de tipo Premios arrojo negativo. Los valores negativos son rechazados por SICOSS." & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        If M_CONCEPTOS.TSICOSS(SJ_TiposConceptoSicossENUM.Premios) < Decimal.Zero Then
            If MessageBox.Show("El monto acumulado de tipo Premios arrojo negativo. Los valores negativos son rechazados por SICOSS." & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        If M_CONCEPTOS.TSICOSS(SJ_TiposConceptoSicossENUM.HorasExtras) < Decimal.Zero Then
            If MessageBox.Show("El monto acumulado de tipo Horas Extras arrojo negativo. Los valores negativos son rechazados por SICOSS." & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        If M_CONCEPTOS.TSICOSS(SJ_TiposConceptoSicossENUM.ZonaDesfavorable) < Decimal.Zero Then
            If MessageBox.Show("El monto acumulado de tipo Zona Desfavorable arrojo negativo. Los valores negativos son rechazados por SICOSS." & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        If M_CONCEPTOS.TSICOSS(SJ_TiposConceptoSicossENUM.Vacaciones) < Decimal.Zero Then
            If MessageBox.Show("El monto acumulado de tipo Vacaciones arrojo negativo. Los valores negativos son rechazados por SICOSS." & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        If M_CONCEPTOS.TSICOSS(SJ_TiposConceptoSicossENUM.Noremunerativo) < Decimal.Zero Then
            If MessageBox.Show("El monto acumulado de tipo No Remunerativo arrojo negativo. Los valores negativos son rechazados por SICOSS." & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' The check uses the calculator's M_CONCEPTOS.NETO, not txtNeto, and that is also the
        ' value stored in the header. A zero net asks through MostrarPregunta with No as default.
        If M_CONCEPTOS.NETO = 0 Then
            If MostrarPregunta("El sueldo Neto resultó cero." & vbNewLine & "Ignorar y continuar ?", "MOVIMIENTOS > RECIBOS", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        Else
            ' A negative net asks through a plain Yes/No box with no default button set, so Yes is
            ' the default.
            If M_CONCEPTOS.NETO < 0 Then
                If MessageBox.Show("El sueldo Neto resultó menor a cero.", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        'Valores del cálculo de ganancias (full recibo)
        Dim objGanancias As ClassGanancias = Nothing

        ' Income tax is calculated only when the company setting enables it. Otherwise
        ' objGanancias stays Nothing and no tax row is written.
        If oTABLA_CUIT.SELECT_GANANCIAS_CALCULAR(REGISTRO_CUIT) Then
            objGanancias = New ClassGanancias

            ' Mode selection: a FINAL run uses Final in any month. Other runs use Anual in month
            ' 12 and Nulo before month 12. For example, a regular run in month 12 calculates as
            ' Anual.
            If oSJ_LIQUIDACIONES.SELECT_TIPO_LIQUIDACION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO) <> "FINAL" Then
                If SJ_MES_ACTIVADO < 12 Then
                    objGanancias.Calcular(nroLegajo, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, TiposLiquidacionGananciasENUM.Nulo, ColeccionConceptosLiquidacion)
                Else
                    objGanancias.Calcular(nroLegajo, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, TiposLiquidacionGananciasENUM.Anual, ColeccionConceptosLiquidacion)

                End If
            Else
                objGanancias.Calcular(nroLegajo, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, TiposLiquidacionGananciasENUM.Final, ColeccionConceptosLiquidacion)

            End If

        End If


        ' All inserts share one transaction on this connection. If any insert throws, the
        ' connection is disposed without Commit, the transaction rolls back, and no partial
        ' receipt remains.
        Using SqlConnectionOrigen As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            SqlConnectionOrigen.Open()
            'comienzo transaccion
            Dim sqlTransaccion_LIQ As SqlClient.SqlTransaction = SqlConnectionOrigen.BeginTransaction

            ' The header stores the liquidation date parsed from the box with the current culture,
            ' the calculator's NETO and COMPROMISO, and the payment date read in the constructor.
            oSJ_LIQUIDACIONES_RECIBOS.INSERT(sqlTransaccion_LIQ, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, nroLegajo, CDate(txtFecha_liquidacion.Text), M_CONCEPTOS.NETO, M_CONCEPTOS.COMPROMISO, FECHA_PAGO)
            Dim tiene_familiares As Boolean = False
            ' One detail row is written per CONCEPTOS row, so the saved detail matches the grid
            ' the user last saw.
            For Each fila As DataSetLIQUIDACION_INDIVIDUAL.CONCEPTOSRow In dsLIQUIDACION_INDIVIDUAL.CONCEPTOS.Rows

                ' TIPO is read through the untyped indexer and cast to SJ_TiposConceptoENUM for
                ' the insert.
                oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.INSERT(sqlTransaccion_LIQ, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, nroLegajo, _
                                         fila.CODIGO, fila.DESCRIPCION, CType(CByte(fila("tipo")), SJ_TiposConceptoENUM), fila.IMPORTE, fila.PORCENTAJE, fila.PRECIO, fila.CANTIDAD, fila.MONTO, _
                                         fila.PRINT_PORCENTAJE, fila.PRINT_CANTIDAD, fila.PRINT_PRECIO, CShort(fila.TIPO_GANANCIAS), fila.PRORRATEAR_GANANCIAS, _
                                         fila.CALCULO_ACTIVO, fila.CALCULO_MONTO, fila.CALCULO_IMPORTE, fila.CALCULO_PORCENTAJE, fila.CALCULO_PRECIO, fila.CALCULO_CANTIDAD, fila.CALCULO_VALIDO)


                'Guarda en detalle los familiares del recibo
                If fila.TIPO = SJ_TiposConceptoENUM.AsignacionFamiliar Then
                    tiene_familiares = True
                End If

            Next

            ' Family members are written only when at least one family-allowance concept was paid.
            ' What is written is the legajo's active family rows as they stand at save time.
            If tiene_familiares Then
                ' The command has to carry the transaction. SqlClient refuses to run a command on
                ' a connection with a pending local transaction unless that transaction is
                ' attached.
                Using oComando_familiares As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ACTIVO = 1 AND LEGAJO = @LEGAJO", SqlConnectionOrigen, sqlTransaccion_LIQ)
                    oComando_familiares.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oComando_familiares.Parameters.AddWithValue("@LEGAJO", nroLegajo)
                    Dim oDataReader_familiares As SqlClient.SqlDataReader = oComando_familiares.ExecuteReader
                    Do While oDataReader_familiares.Read
                        Dim fecha_nacimiento As Date
                        ' A NULL birth date becomes Nothing, which for a VB Date is
                        ' DateTime.MinValue.
                        If Not IsDBNull(oDataReader_familiares("FECHA_NACIMIENTO")) Then
                            fecha_nacimiento = CDate(oDataReader_familiares("FECHA_NACIMIENTO"))
                        Else
                            fecha_nacimiento = Nothing
                        End If
                        oSJ_LIQUIDACIONES_RECIBOS_FAMILIARES.INSERT( _
                                                                sqlTransaccion_LIQ, _
                                                                SJ_ANIO_ACTIVADO, _
                                                                SJ_MES_ACTIVADO, _
                                                                SJ_LIQUIDACION_ACTIVADO, _
                                                                nroLegajo, _
                                                                oDataReader_familiares("nombre").ToString, _
                                                                oDataReader_familiares("apellido_casado").ToString, _
                                                                oDataReader_familiares("tipo_documento").ToString, _
                                                                CLng(oDataReader_familiares("numero_documento")), _
                                                                fecha_nacimiento, _
                                                                CType(CByte(oDataReader_familiares("TIPO_SEXO")), SJ_TiposSexoENUN), _
                                                                oDataReader_familiares("nacionalidad").ToString, _
                                                                CType(CInt(oDataReader_familiares("TIPO_PARENTESCO")), TiposSJParentescoENUM), _
                                                                CType(CByte(oDataReader_familiares("TIPO_NIVEL_ESCOLAR")), TiposSJNivelEscolarENUM), _
                                                                oDataReader_familiares("anio_lectivo").ToString, _
                                                                CShort(oDataReader_familiares("tipo_constancia_escolar")), _
                                                                CType(CByte(oDataReader_familiares("TIPO_SALUD")), SJ_TiposSaludENUM), _
                                                                CBool(oDataReader_familiares("adherente_os")), _
                                                                CBool(oDataReader_familiares("adherente_sf")))
                    Loop
                    ' The reader must be closed before the tax INSERT uses the same connection.
                    oDataReader_familiares.Close()
                End Using
            End If

            ' Total remuneration is passed as gravada + exenta, computed inline, next to the two
            ' separate totals.
            If Not objGanancias Is Nothing Then
                oSJ_LIQUIDACIONES_RECIBOS_GANANCIAS.INSERT(sqlTransaccion_LIQ, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, _
                                           nroLegajo, objGanancias.RESULTADO_REMUNERACION_BRUTA, objGanancias.RESULTADO_REMUNERACION_BRUTA_EVENTUAL, objGanancias.RESULTADO_REMUNERACION_SAC_1RACUOTA, objGanancias.RESULTADO_REMUNERACION_SAC_2DACUOTA, objGanancias.RESULTADO_REMUNERACION_HORAS_EXTRAS, objGanancias.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS, objGanancias.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO, objGanancias.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD, objGanancias.RESULTADO_REMUNERACION_FALLO_CAJA, objGanancias.RESULTADO_REMUNERACION_EXENTO, objGanancias.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO, objGanancias.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO, objGanancias.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO, objGanancias.RESULTADO_REMUNERACION_EXENTO_L27549, objGanancias.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO, objGanancias.RESULTADO_REMUNERACION_FALLO_CAJA_EXENTO, objGanancias.RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO, objGanancias.RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO, objGanancias.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA, objGanancias.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL, objGanancias.RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA, objGanancias.RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA, objGanancias.RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES, objGanancias.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES, objGanancias.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES, objGanancias.RESULTADO_REMUNERACION_EXENTO_EMPLEADORES, objGanancias.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES, objGanancias.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES, objGanancias.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES, objGanancias.RESULTADO_TOTAL_REMUNERACION_GRAVADA, objGanancias.RESULTADO_TOTAL_REMUNERACION_EXENTA, objGanancias.RESULTADO_TOTAL_REMUNERACION_GRAVADA + objGanancias.RESULTADO_TOTAL_REMUNERACION_EXENTA, objGanancias.RESULTADO_DEDUCCION_JUBILACION, objGanancias.RESULTADO_DEDUCCION_OBRA_SOCIAL, objGanancias.RESULTADO_DEDUCCION_CUOTA_SINDICAL, objGanancias.RESULTADO_DEDUCCION_OTROS_DESCUENTOS, objGanancias.RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES, objGanancias.RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES, objGanancias.RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES, objGanancias.RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES, objGanancias.RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, objGanancias.RESULTADO_DEDUCCION_SEGURO_VIDA, objGanancias.RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO, objGanancias.RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION, objGanancias.RESULTADO_DEDUCCION_GASTOS_SEPELIO, objGanancias.RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS, objGanancias.RESULTADO_DEDUCCION_DONACIONES_FISCO, objGanancias.RESULTADO_DEDUCCION_HONORARIOS_MEDICOS, objGanancias.RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS, objGanancias.RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL, objGanancias.RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION, objGanancias.RESULTADO_DEDUCCION_ALQUILER_VIVIENDA, objGanancias.RESULTADO_DEDUCCION_PERSONAL_DOMESTICO, objGanancias.RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR, objGanancias.RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO, objGanancias.RESULTADO_TOTAL_DEDUCCION_GENERAL, objGanancias.RESULTADO_DEDUCCION_GNI, objGanancias.RESULTADO_DEDUCCION_ESPECIAL, objGanancias.RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628, objGanancias.RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628, objGanancias.RESULTADO_DEDUCCION_ESPECIFICA, objGanancias.RESULTADO_DEDUCCION_FAMILIARES, objGanancias.RESULTADO_DEDUCCION_CONYUGE, objGanancias.RESULTADO_CANTIDAD_HIJOS, objGanancias.RESULTADO_DEDUCCION_HIJOS, objGanancias.RESULTADO_TOTAL_DEDUCCION_PERSONAL, objGanancias.RESULTADO_IMPUESTO_REMUNERACION_NETA, objGanancias.RESULTADO_IMPUESTO_ALICUOTA_90, objGanancias.RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS, objGanancias.RESULTADO_IMPUESTO_DETERMINADO, objGanancias.RESULTADO_IMPUESTO_RETENIDO, objGanancias.RESULTADO_IMPUESTO_PAGOS_CUENTA, objGanancias.RESULTADO_IMPUESTO_SALDO, objGanancias.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, objGanancias.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628)
            End If

            ' Nothing is persisted until this commit. The steps after it only update the UI.
            sqlTransaccion_LIQ.Commit()

            'FIN TRANSACCION
            Call oCompiladorLiquidacion.TerminaCompilador()

            ' After the commit the form is unlocked and the lookup runs again. That lookup now
            ' finds the saved receipt, reloads it through MOSTRAR_RECIBO with its net check, and
            ' shows GrabadoToolStrip2.
            dsLIQUIDACION_INDIVIDUAL.CONCEPTOS.Rows.Clear()
            txtLegajo.Enabled = True
            cmdBuscarLegajo.Enabled = True
            ' Passing the click's sender and e is fine because the handler uses neither.
            txtLegajo_LostFocus(sender, e)
            LiquidacionToolStrip.Visible = False
            EdicionToolStrip.Visible = False
            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            LiquidacionToolStrip.Visible = False
            EdicionToolStrip.Visible = False
        End Using
        ' This is the only place CANCELADO becomes False, and only after the commit.
        CANCELADO = False

        ' Hide rather than Close leaves the instance alive, so the caller can still read CANCELADO
        ' and the form's fields.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Adds or replaces one concept by hand and recalculates. The concept is forced active and
    ''' included, so it bypasses the expiry checks in CalcularConceptos.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        With frmSJ_Movimientos_recibos_nuevo_agregar
            ' Setting oConcepto to Nothing tells the shared dialog instance to start with no
            ' concept, unlike ModificarToolStripButton_Click, which passes a clone.
            .oConcepto = Nothing
            Call .ShowDialog()

            ' The dialog reports acceptance through its cancelado field. On cancel the collection
            ' is left untouched.
            If Not .cancelado Then

                '************** INCORPORO EL CONCEPTO A LA COLECCION *****************
                .oConcepto._activo_manual = Activo_manualEnum.Si
                ' These flags mark the concept as manual, so it is always active and included
                ' regardless of its own rules.
                .oConcepto._incluir_manual = Incluir_manualEnum.Incluir
                ' Removing first lets Add succeed when the code is already in the collection. The
                ' manual entry then replaces the calculated one.
                ColeccionConceptosLiquidacion.Remove(.oConcepto.Codigo)
                ColeccionConceptosLiquidacion.Add(.oConcepto.Codigo, .oConcepto)
                ' ResetColeccionConceptos is called after each change to the collection and before
                ' recalculating.
                Call oCompiladorLiquidacion.ResetColeccionConceptos()
                '***********************************************************************

                StatusStrip1.Items.Item("Status").Text = "Recalculando..."
                StatusStrip1.Refresh()

                Me.Cursor = Cursors.WaitCursor

                CalcularConceptos()

                Me.Cursor = Cursors.Default
                StatusStrip1.Items.Item("Status").Text = ""

                ' If the recalculation stops, the whole calculation is discarded through the
                ' Cancel handler, not only the change just made.
                If calculoCompleto Then
                    MOSTRAR_CALCULOS()
                Else
                    CancelarToolStripButton3_Click(sender, e)
                End If

            End If

            ' Closing and disposing the default instance makes the next Nuevo or Modificar get a
            ' new dialog.
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Edits the selected concept on a clone, so cancelling the dialog leaves the collection's
    ''' original unchanged. Unlike Nuevo, the manual flags are not set here; the clone keeps
    ''' whatever the dialog leaves on it.
    ''' </summary>
    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click

        ' CurrentRow is Nothing when the grid is empty, and then nothing happens.
        If Not IsNothing(dg.CurrentRow) Then

            Dim _CODIGO As Integer = CInt(dg.CurrentRow.Cells("dgcCodigo").Value)

            With frmSJ_Movimientos_recibos_nuevo_agregar
                ' The indexer expects the grid's code to be in the collection. Every grid row
                ' comes from a collection concept, so it normally is.
                .oConcepto = ColeccionConceptosLiquidacion(_CODIGO).Clone
                .txtCodigo.Text = _CODIGO.ToString
                ' The code is locked, so the edited concept replaces the entry under the same key.
                .txtCodigo.Enabled = False
                .txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(_CODIGO)
                .cmdBuscarConcepto.Visible = False
                Call .ShowDialog()

                ' On accept the clone replaces the original through the same Remove and Add pair
                ' used by Nuevo.
                If Not .cancelado Then

                    ColeccionConceptosLiquidacion.Remove(.oConcepto.Codigo)
                    ColeccionConceptosLiquidacion.Add(.oConcepto.Codigo, .oConcepto)
                    Call oCompiladorLiquidacion.ResetColeccionConceptos()

                    StatusStrip1.Items.Item("Status").Text = "Recalculando..."
                    StatusStrip1.Refresh()

                    Me.Cursor = Cursors.WaitCursor

                    CalcularConceptos()

                    Me.Cursor = Cursors.Default
                    StatusStrip1.Items.Item("Status").Text = ""

                    If calculoCompleto Then
                        MOSTRAR_CALCULOS()
                    Else
                        CancelarToolStripButton3_Click(sender, e)
                    End If

                End If

                .Close()
                .Dispose()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Discards the current calculation and returns to the state where a legajo can be chosen and
    ''' calculated. It is also called after a failed recalculation in Nuevo, Modificar and Borrar.
    ''' </summary>
    Private Sub CancelarToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarToolStripButton3.Click
        oCompiladorLiquidacion.TerminaCompilador()
        Limpiar()
        LiquidacionToolStrip.Visible = True
        EdicionToolStrip.Visible = False
        txtLegajo.Enabled = True
        cmdBuscarLegajo.Enabled = True
    End Sub

    ''' <summary>
    ''' This handler and SalirToolStripButton2_Click both handle SalirToolStripButton2.Click, so one
    ''' click sets CANCELADO True, hides the form and closes it.
    ''' </summary>
    Private Sub SalirToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton2.Click
        CANCELADO = True

        Me.Hide()
    End Sub

    ''' <summary>
    ''' Deleting does not remove the concept from the collection. It clears the manual values and
    ''' marks _activo_manual as No, so the recalculation falls back to the concept's own rules.
    ''' </summary>
    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        If Not IsNothing(dg.CurrentRow) Then
            Dim _CODIGO As Integer = CInt(dg.CurrentRow.Cells("dgcCodigo").Value)
            ' The test is against No, so any answer other than No proceeds.
            If MessageBox.Show("Está seguro que desea eliminar el código " & _CODIGO.ToString & " - " & oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(_CODIGO) & "?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                ' The With block works on the collection's own object, not a clone, so the reset
                ' takes effect immediately.
                With ColeccionConceptosLiquidacion(_CODIGO)
                    .ResetValoresManuales()
                    ._activo_manual = Activo_manualEnum.No
                End With
                ' The collection is reset here too before recalculating, as in Nuevo and
                ' Modificar.
                Call oCompiladorLiquidacion.ResetColeccionConceptos()

                StatusStrip1.Items.Item("Status").Text = "Recalculando..."
                StatusStrip1.Refresh()

                Me.Cursor = Cursors.WaitCursor

                CalcularConceptos()

                Me.Cursor = Cursors.Default
                StatusStrip1.Items.Item("Status").Text = ""

                If calculoCompleto Then
                    MOSTRAR_CALCULOS()
                Else
                    CancelarToolStripButton3_Click(sender, e)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Close is called directly, so CANCELADO keeps its current value.
    ''' </summary>
    Private Sub SalirToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton2.Click
        Close()

    End Sub

    ''' <summary>
    ''' The form can be closed only outside edit mode. A pending calculation has to be saved or
    ''' cancelled first.
    ''' </summary>
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        If Not EdicionToolStrip.Visible Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Same effect as the other exit button: the form is hidden and reports a cancellation.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Salir2ToolStripButton2.Click
        CANCELADO = True
        Me.Hide()

    End Sub

    Private Sub ActualizarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizarToolStripButton1.Click

    End Sub
End Class
