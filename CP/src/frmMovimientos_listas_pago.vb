' Manages the payment lists of the liquidation period typed in txtPeriodo. lv shows every list of
' the period with its row count and total, dg shows the detail rows of the selected list, and a
' set of text boxes shows period-wide totals. Nearly every query is keyed by REGISTRO_CUIT plus
' the year, month and liquidation parsed from txtPeriodo, so leaving that box reloads everything
' through Limpiar, MostrarLv and TOTALIZA. Selecting an lv item runs FillDataGridView, and most
' actions read the list number from sub-item 1 of the selected item, so they need a selection
' first. Each INSERT, UPDATE and DELETE call issued here runs on a fresh connection inside its own
' transaction.
Imports GalteMex
Imports Melrilia_Logger

Public Class frmMovimientos_listas_pago
    ''' <summary>
    ''' An empty value selects GuardarNuevoTXT and its status label, and any other value selects
    ''' GuardarViejoTXT. The field is public so the caller can set it before the form loads.
    ''' </summary>
    Public PARAMETRO_FORMATO As String = ""
    ''' <summary>
    ''' Holds the detail rows of the selected list. FillDataGridView clears its rows and fills it
    ''' again, so the columns created by the first fill are reused on later fills.
    ''' </summary>
    Private dt As New DataTable
    ''' <summary>
    ''' Sits between dt and dg so the grid can be sorted by NOMBRE and positioned with Find after an
    ''' individual add.
    ''' </summary>
    Private bs As New BindingSource
    ''' <summary>
    ''' Gets one row for each employee the group add rejects. It is cleared at the start of every
    ''' group add, so the errors button shows only the last run's rejections.
    ''' </summary>
    Private dtListaAcreditacionErrores As New DataSetListaAcreditacionErrores.DataTableListaAcreditacionErroresDataTable
    ''' <summary>
    ''' Amount mode shared with the add dialogs. 2 means Valor is a fixed amount, and any other
    ''' value means Valor is a percentage of the employee's available balance. It starts at 1, so
    ''' the first add defaults to percentage mode.
    ''' </summary>
    Private calculo As Integer = 1
    ''' <summary>
    ''' Amount or percentage paired with calculo. With 100 in percentage mode, each employee gets
    ''' the whole balance.
    ''' </summary>
    Private Valor As Decimal = 100


    ''' <summary>
    ''' Builds the period text from the active-period globals in the MM/yyyy-LL shape that
    ''' GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo read back. For example, month 3 and
    ''' liquidation 1 give "03/yyyy-01".
    ''' </summary>
    Private Sub frmMovimientosAcreditacionesMacro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtPeriodo.Text = Format(SJ_MES_ACTIVADO, "00") & "/" & Format(SJ_ANIO_ACTIVADO, "0000") & "-" & Format(SJ_LIQUIDACION_ACTIVADO, "00")
        ' Unlike txtPeriodo_LostFocus, this fills the description without the legajo group suffix.
        txtDescripcion_periodo.Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
        ' MostrarLv selects the first list when one exists, and that selection raises
        ' lv_SelectedIndexChanged, which fills the grid.
        MostrarLv()
        ' The status label names the export format that the text-file button will use, as chosen
        ' by PARAMETRO_FORMATO.
        If PARAMETRO_FORMATO = "" Then
            FormatoArchivoToolStripStatusLabel2.Text = "Nueva Banca Internet"
        Else
            FormatoArchivoToolStripStatusLabel2.Text = "MacroSueldo"
            Melrilia_Logger.MostrarInformacion("Ingresó por MacroSueldo. La versión más nueva del archivo de listas de acreditaciónes Nueva Banca Internet.", Nothing)
        End If
        TOTALIZA()
    End Sub
    ''' <summary>
    ''' Empties lv, the detail table and every total box. txtPeriodo_LostFocus calls this before
    ''' validating, so an invalid period leaves nothing from the previous period on screen.
    ''' </summary>
    Private Sub Limpiar()
        lv.Items.Clear()
        dt.Rows.Clear()
        txtTotal_neto.Text = ""
        txtTotal_ventanilla.Text = ""
        txtTotal_macro.Text = ""
        txtTotal_pagos.Text = ""
        txtTotal_pendiente.Text = ""
        txtRegistros.Text = ""
        txtTotal.Text = ""
    End Sub
    ''' <summary>
    ''' Fills the period-wide totals with three separate SUM queries: the net of all receipts,
    ''' payments in lists whose FORMA_PAGO is anything except Acreditacion, and payments in
    ''' Acreditacion lists. Pending is the net minus both payment totals. For example, net 10,000,
    ''' other lists 3,000 and Acreditacion lists 5,000 give 2,000.00. The pending total turns
    ''' negative if the lists hold more than the net.
    ''' </summary>
    Private Sub TOTALIZA()
        Dim TOTAL_BRUTO As Decimal = 0

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlClient.SqlCommand("
         SELECT 
         SUM(NETO) AS TOTAL 
         FROM SJ_LIQUIDACIONES_RECIBOS 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         ANIO = @ANIO AND 
         MES = @MES AND 
         LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                ' SUM returns one row holding NULL when no receipt matches, so the DBNull branch
                ' is the normal case for an empty period and shows 0.00.
                If dr.Read Then
                    If Not IsDBNull(dr.Item("TOTAL")) Then
                        TOTAL_BRUTO = CType(dr.Item("TOTAL"), Decimal)
                    Else
                        TOTAL_BRUTO = 0
                    End If
                Else
                    TOTAL_BRUTO = 0
                End If
                dr.Close()
            End Using
        End Using
        ' The #,###,##0.00 pattern groups thousands and keeps two decimals, so 1234.5 shows as
        ' 1,234.50.
        txtTotal_neto.Text = Format(TOTAL_BRUTO, "#,###,##0.00")

        '---------------------------------------------------------------------------
        ' CALCULA EL TOTAL DE PAGOS
        '---------------------------------------------------------------------------
        Dim TOTAL_PAGOS_VENTANILLA As Decimal = 0
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The join to the header table is what gives access to FORMA_PAGO. The enum member is
            ' appended to the SQL text rather than passed as a parameter. This query uses <> and
            ' the next one uses =, so no detail row is counted in both totals.
            Using cm As New SqlClient.SqlCommand("SELECT 
         SUM(IMPORTE) AS TOTAL 
         FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE 
         INNER JOIN SJ_LIQUIDACIONES_LISTAS_PAGO ON 
         SJ_LIQUIDACIONES_LISTAS_PAGO.REGISTRO_CUIT = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.REGISTRO_CUIT AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO.ANIO = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.ANIO AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO.MES = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.MES AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO.LIQUIDACION = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LIQUIDACION AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO.NUMERO = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.NUMERO
         WHERE 
         SJ_LIQUIDACIONES_LISTAS_PAGO.REGISTRO_CUIT = @REGISTRO_CUIT AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO.ANIO = @ANIO AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO.MES = @MES AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO.LIQUIDACION = @LIQUIDACION AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO.FORMA_PAGO <> " & mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM.Acreditacion, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr.Item("TOTAL")) Then
                        TOTAL_PAGOS_VENTANILLA = CType(dr.Item("TOTAL"), Decimal)
                    Else
                        TOTAL_PAGOS_VENTANILLA = 0
                    End If
                Else
                    TOTAL_PAGOS_VENTANILLA = 0
                End If
                dr.Close()
            End Using
        End Using
        txtTotal_ventanilla.Text = Format(TOTAL_PAGOS_VENTANILLA, "#,###,##0.00")

        '---------------------------------------------------------------------------
        ' CALCULA EL TOTAL DE PAGOS POR MACRO
        '---------------------------------------------------------------------------
        Dim TOTAL_PAGOS_MACRO As Decimal = 0
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlClient.SqlCommand("
            SELECT 
            SUM(IMPORTE) AS TOTAL 
            FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE 
            INNER JOIN SJ_LIQUIDACIONES_LISTAS_PAGO ON 
            SJ_LIQUIDACIONES_LISTAS_PAGO.REGISTRO_CUIT = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.REGISTRO_CUIT AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO.ANIO = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.ANIO AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO.MES = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.MES AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO.LIQUIDACION = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LIQUIDACION AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO.NUMERO = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.NUMERO
            WHERE 
            SJ_LIQUIDACIONES_LISTAS_PAGO.REGISTRO_CUIT = @REGISTRO_CUIT AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO.ANIO = @ANIO AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO.MES = @MES AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO.LIQUIDACION = @LIQUIDACION AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO.FORMA_PAGO = " & mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM.Acreditacion, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr.Item("TOTAL")) Then
                        TOTAL_PAGOS_MACRO = CType(dr.Item("TOTAL"), Decimal)
                    Else
                        TOTAL_PAGOS_MACRO = 0
                    End If
                Else
                    TOTAL_PAGOS_MACRO = 0
                End If
                dr.Close()
            End Using
        End Using
        txtTotal_macro.Text = Format(TOTAL_PAGOS_MACRO, "#,###,##0.00")
        ' Total paid is the sum of the two payment categories, and pending below subtracts each
        ' one from the net.
        txtTotal_pagos.Text = Format(TOTAL_PAGOS_VENTANILLA + TOTAL_PAGOS_MACRO, "#,###,##0.00")

        txtTotal_pendiente.Text = Format(TOTAL_BRUTO - TOTAL_PAGOS_VENTANILLA - TOTAL_PAGOS_MACRO, "#,###,##0.00")

    End Sub
    ''' <summary>
    ''' Rebuilds lv from the period's lists ordered by NUMERO and reselects the list that was
    ''' selected before, or the first list when none was. The sub-item positions set here are read
    ''' by index across the form: 1 NUMERO, 3 DESCRIPCION, 4 forma de pago, 5 payment date, 7 count,
    ''' 8 total, 9 NUMERO_CONVENIO and 10 COMENTARIOS. Reordering them breaks editing, export and
    ''' the in-place count updates.
    ''' </summary>
    Private Sub MostrarLv()
        Dim ultimo_numero As Integer
        If lv.SelectedItems.Count > 0 Then
            ultimo_numero = Integer.Parse(lv.SelectedItems(0).SubItems(1).Text)
        Else
            ' Integer.MinValue marks "nothing was selected", because it is compared later with
            ' parsed list numbers.
            ultimo_numero = Integer.MinValue
        End If

        ' Clearing lv drops the selection, which runs lv_SelectedIndexChanged and detaches the
        ' grid until a list is selected again.
        lv.Items.Clear()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlClient.SqlCommand("
            SELECT * 
            FROM SJ_LIQUIDACIONES_LISTAS_PAGO 
            WHERE 
            REGISTRO_CUIT = @REGISTRO_CUIT AND 
            ANIO = @ANIO AND 
            MES = @MES AND 
            LIQUIDACION = @LIQUIDACION 
            ORDER BY NUMERO", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader()
                Do While dr.Read()
                    ' Column 0 is left blank, and the list number goes in sub-item 1.
                    Dim lvi As ListViewItem = lv.Items.Add("")
                    lvi.SubItems.Add(dr("NUMERO").ToString)
                    ' GENERADO is shown as X when true. IIf evaluates both branches, which does no
                    ' harm here because both are constants.
                    lvi.SubItems.Add(IIf(dr("GENERADO") = True, "X", ""))
                    lvi.SubItems.Add(dr("DESCRIPCION").ToString)
                    ' The text starts with the FORMA_PAGO value, followed by a dash and its
                    ' description. ModificarToolStripButton1_Click reads the first character back
                    ' as the combo index, so this relies on a one-digit value.
                    lvi.SubItems.Add(dr("FORMA_PAGO").ToString.Trim & " - " & oSJ_TIPOS_SICOSS_FORMA_PAGO.SELECT_DESCRIPCION(CType(dr("FORMA_PAGO"), mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM)))
                    ' A NULL payment date becomes an empty cell, and that empty text is what the
                    ' edit dialog is prefilled with.
                    If dr("FECHA_PAGO") IsNot DBNull.Value Then
                        lvi.SubItems.Add(Format(dr("FECHA_PAGO"), "dd/MM/yyyy"))
                    Else
                        lvi.SubItems.Add("")
                    End If
                    If dr("FECHA_GENERADO") IsNot DBNull.Value Then
                        lvi.SubItems.Add(Format(CType(dr("FECHA_GENERADO"), Date), "dd/MM/yyyy"))
                    Else
                        lvi.SubItems.Add("")
                    End If
                    ' Count and total come from two extra queries per list. Each query opens its
                    ' own connection, so they can run while this reader still keeps cn busy.
                    lvi.SubItems.Add(CalculaCantidad(CType(dr("NUMERO"), Short)).ToString)
                    lvi.SubItems.Add(Format(CalculaTotal(CType(dr("NUMERO"), Short)), "#,##0.00"))
                    lvi.SubItems.Add(dr("NUMERO_CONVENIO").ToString)
                    lvi.SubItems.Add(dr("COMENTARIOS").ToString)

                    ' When a list was selected before, only the item with the same NUMERO is
                    ' reselected, and nothing is selected if that list is gone. Otherwise the
                    ' first item added is selected.
                    If ultimo_numero <> Integer.MinValue Then
                        If Integer.Parse(lvi.SubItems(1).Text) = ultimo_numero Then
                            lvi.Selected = True
                        End If
                    Else
                        If lv.Items.Count = 1 Then
                            lvi.Selected = True
                        End If
                    End If
                Loop
                dr.Close()

            End Using
        End Using
    End Sub

    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        ' Detaching first leaves the grid empty whenever no list is selected.
        dg.DataSource = Nothing
        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        FillDataGridView()
    End Sub
    ''' <summary>
    ''' Loads the detail rows of the selected list, joined with the employee table for NOMBRE,
    ''' NUMERO_DOCUMENTO and CUIL, then recomputes the list total and row count from the grid.
    ''' Callers must make sure lv has a selected item, because the list number is parsed from its
    ''' sub-item 1. The INNER JOIN drops any detail row whose legajo has no employee record, so this
    ''' total can differ from CalculaTotal for the same list.
    ''' </summary>
    Private Sub FillDataGridView()
        dt.Rows.Clear()
        Dim sSql As String
        Dim TOTAL As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            sSql = "
             SELECT 
             SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.*,
             SJ_TABLA_LEGAJOS.NOMBRE, 
             SJ_TABLA_LEGAJOS.NUMERO_DOCUMENTO,
             SJ_TABLA_LEGAJOS.CUIL 
             FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE 
             INNER JOIN 
             SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.REGISTRO_CUIT AND 
             SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LEGAJO 
             WHERE
             SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.REGISTRO_CUIT = @REGISTRO_CUIT AND
             SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.ANIO = @ANIO AND
             SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.MES = @MES AND
             SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LIQUIDACION = @LIQUIDACION AND
             SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.NUMERO = @NUMERO 
             ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"
            Using da As New SqlClient.SqlDataAdapter(sSql, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                ' Short.Parse throws if no list number is shown, which is why every caller checks
                ' the lv selection first.
                da.SelectCommand.Parameters.AddWithValue("@NUMERO", Short.Parse(lv.SelectedItems(0).SubItems(1).Text))
                da.Fill(dt)
            End Using
        End Using
        bs.DataSource = dt
        ' Sorting through the BindingSource keeps the NOMBRE order that the SQL already returned,
        ' and it is the view that bs.Find later searches.
        bs.Sort = "NOMBRE"
        ' With AutoGenerateColumns off, only the columns defined on dg are shown, and the sum
        ' below reads the one named dgcImporte.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
        TOTAL = 0
        ' The total and row count are taken from the rows the grid shows, so an empty list gives
        ' 0.00 and 0 rows.
        For n As Integer = 0 To dg.Rows.Count - 1
            TOTAL += CDec(dg.Rows(n).Cells("dgcImporte").Value)
        Next
        txtTotal.Text = Format(TOTAL, "#,##0.00")
        txtRegistros.Text = dg.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Sums IMPORTE for one list straight from the detail table, without the employee join. It
    ''' returns 0 when SUM yields NULL for an empty list. It feeds sub-item 8 of lv, both when lv is
    ''' built and after adds and removals.
    ''' </summary>
    Private Function CalculaTotal(numero As Short) As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlClient.SqlCommand("
         SELECT 
         SUM(IMPORTE) AS TOTAL 
         FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         ANIO = @ANIO AND 
         MES = @MES AND 
         LIQUIDACION = @LIQUIDACION AND 
         NUMERO = @NUMERO", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@NUMERO", numero)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader()
                If dr.Read Then
                    ' An empty list makes SUM return NULL rather than no row, so this check is
                    ' what turns it into 0.
                    If dr("TOTAL") IsNot DBNull.Value Then
                        Return CType(dr("TOTAL"), Decimal)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Counts the detail rows of one list for sub-item 7 of lv, using the same key as CalculaTotal.
    ''' </summary>
    Private Function CalculaCantidad(numero As Short) As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlClient.SqlCommand("
         SELECT 
         COUNT(*) CANTIDAD 
         FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         ANIO = @ANIO AND 
         MES = @MES AND 
         LIQUIDACION = @LIQUIDACION AND 
         NUMERO = @NUMERO", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@NUMERO", numero)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader()
                ' COUNT(*) always returns exactly one row, so an empty list comes back through
                ' this branch as 0.
                If dr.Read Then
                    Return CType(dr.Item("CANTIDAD"), Integer)
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click
        ' The search result is used only as a not-cancelled test, and the period is rebuilt from
        ' the searcher's MES, ANIO and LIQUIDACION, with ANIO not zero-padded here.
        If oSJ_Buscar_periodo.Buscar(True, True) <> "" Then
            txtPeriodo.Text = Format(oSJ_Buscar_periodo.MES, "00") & "/" & oSJ_Buscar_periodo.ANIO.ToString & "-" & Format(oSJ_Buscar_periodo.LIQUIDACION, "00")
            txtPeriodo.Focus()
            ' Sending TAB moves focus out of txtPeriodo, which raises txtPeriodo_LostFocus and
            ' reloads the form for the new period.
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        ' Selecting all the text lets the user overwrite the whole period by typing.
        txtPeriodo.SelectAll()
    End Sub
    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' KeyPressed with KeyPressedEnum.Entero filters the keys typed into the period box.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    ''' <summary>
    ''' Every exit from the period box clears the form first. Only when PeriodoOk accepts the text
    ''' does it reload the description, lists and totals, and this description adds the legajo group
    ''' after a dash.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        txtDescripcion_periodo.Text = ""
        Limpiar()
        If PeriodoOk(txtPeriodo.Text) Then
            txtDescripcion_periodo.Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.SELECT_GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            MostrarLv()
            TOTALIZA()
        End If
    End Sub
    ''' <summary>
    ''' Opens the list editor for a new list, proposing the next number and the bank agreement
    ''' number stored for REGISTRO_CUIT. It then saves the header and the agreement number together.
    ''' </summary>
    Private Sub NuevoToolStripButton1_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton1.Click
        With frmMovimientos_listas_pago_grabar
            .Text = "Alta de lista"
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)
            .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)
            ' The proposed number is the value returned for the period's year and month plus 1,
            ' and the liquidation is not passed. For example, a returned 4 proposes 5.
            .txtNumero.Text = CStr(oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_LIQUIDACIONES_CR_MACRO1_ULTIMO_NUMERO_LISTA(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text)) + 1)
            .txtNumero_convenio.Text = oTABLA_CUIT.SELECT_SJ_NUMERO_CONVENIO_BANCO(REGISTRO_CUIT)
            ' ShowDialog blocks until the editor closes, and cancelado then decides whether
            ' anything is saved.
            .ShowDialog()
            If Not .cancelado Then
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    ' The list insert and the agreement-number update share _tr, so both take
                    ' effect only at Commit. If either throws, Commit is never reached and
                    ' disposing the connection rolls the transaction back.
                    Dim _tr As SqlClient.SqlTransaction = cn.BeginTransaction
                    oSJ_LIQUIDACIONES_LISTAS_PAGO.INSERT(_tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CShort(.txtNumero.Text), CLng(.txtNumero_convenio.Text), .txtDetalle.Text,
                                              CType(CByte(.txtForma_pago.SelectedIndex), mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM), Date.Parse(.txtFecha_pago.Text), .txtObservaciones.Text)
                    oTABLA_CUIT.UPDATE_SJ_NUMERO_CONVENIO_BANCO(_tr, REGISTRO_CUIT, .txtNumero_convenio.Text)
                    _tr.Commit()
                End Using

                ' After the reload, the new list is found by its number text and selected, and the
                ' grid is then filled for it explicitly.
                MostrarLv()
                For n As Integer = 0 To lv.Items.Count - 1
                    If .txtNumero.Text = lv.Items(n).SubItems(1).Text Then
                        lv.SelectedItems.Clear()
                        lv.Items(n).Selected = True
                        lv.Items(n).EnsureVisible()
                    End If
                Next
                FillDataGridView()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Disposing the default editor instance means the next With block on it gets a fresh
            ' form.
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Edits the header of the selected list, and a generated list is silently ignored. The editor
    ''' is prefilled from lv sub-items rather than from the database, so it shows what MostrarLv
    ''' last loaded.
    ''' </summary>
    Private Sub ModificarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton1.Click
        If lv.SelectedItems.Count = 0 Then Exit Sub
        If oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_GENERADO1(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text)) Then Exit Sub
        Dim _ANIO As Integer = GetAnioPeriodo(txtPeriodo.Text)
        Dim _MES As Integer = GetMesPeriodo(txtPeriodo.Text)
        Dim _LIQUIDACION As Integer = GetLiquidacionPeriodo(txtPeriodo.Text)
        Dim _NUMERO As Short = Short.Parse(lv.SelectedItems(0).SubItems(1).Text)
        With frmMovimientos_listas_pago_grabar
            .Text = "Modificación de lista"
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)
            .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)
            .numero = Short.Parse(lv.SelectedItems(0).SubItems(1).Text)

            ' Disabling the number keeps the key passed to UPDATE equal to the list being edited.
            .txtNumero.Enabled = False

            .txtDetalle.Text = lv.SelectedItems(0).SubItems(3).Text
            .txtNumero.Text = lv.SelectedItems(0).SubItems(1).Text
            .txtNumero_convenio.Text = lv.SelectedItems(0).SubItems(9).Text
            ' The first character of the forma de pago text is the value MostrarLv wrote, reused
            ' as the combo index. For example, text starting with 2 selects index 2.
            .txtForma_pago.SelectedIndex = Byte.Parse(lv.SelectedItems(0).SubItems(4).Text.Substring(0, 1))
            .txtFecha_pago.Text = lv.SelectedItems(0).SubItems(5).Text
            .txtObservaciones.Text = lv.SelectedItems(0).SubItems(10).Text
            .ShowDialog()
            If Not .cancelado Then
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim _tr As SqlClient.SqlTransaction = cn.BeginTransaction
                    ' The header update and the agreement-number update commit together, as in the
                    ' add path.
                    oSJ_LIQUIDACIONES_LISTAS_PAGO.UPDATE(_tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text),
                                        CShort(.txtNumero.Text), CLng(.txtNumero_convenio.Text), .txtDetalle.Text,
                                        CType(CByte(.txtForma_pago.SelectedIndex), mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM), Date.Parse(.txtFecha_pago.Text), .txtObservaciones.Text)
                    oTABLA_CUIT.UPDATE_SJ_NUMERO_CONVENIO_BANCO(_tr, REGISTRO_CUIT, .txtNumero_convenio.Text)

                    _tr.Commit()
                End Using

                ' Reloading keeps the previous selection by number, and the loop below selects the
                ' edited list again explicitly.
                MostrarLv()
                For n As Integer = 0 To lv.Items.Count - 1
                    If .txtNumero.Text = lv.Items(n).SubItems(1).Text Then
                        lv.SelectedItems.Clear()
                        lv.Items(n).Selected = True
                    End If
                Next
                MessageBox.Show("El registro ha sido modificado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Deletes the selected list header only when it is not generated and has no detail rows, then
    ''' selects a neighbouring list.
    ''' </summary>
    Private Sub BorrarToolStripButton1_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton1.Click
        If lv.SelectedItems.Count = 0 Then Exit Sub
        If oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_GENERADO1(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text)) Then
            MessageBox.Show("La lista está generada. No puede eliminarla.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim mPosicion As Integer
        ' If the deleted item is not last, the same index holds the next list after the reload. If
        ' it is last, the previous one is chosen, and a sole item leaves nothing to select. With 5
        ' lists, deleting index 1 reselects index 1 and deleting index 4 reselects index 3.
        If lv.SelectedIndices(0) < lv.Items(lv.Items.Count - 1).Index Then
            mPosicion = lv.SelectedIndices(0)
        Else
            If lv.Items.Count > 1 Then
                mPosicion = lv.Items.Count - 2
            Else
                mPosicion = -1
            End If
        End If
        Dim _numero As Short = Short.Parse(lv.SelectedItems(0).SubItems(1).Text)
        ' Any detail row blocks the delete, so the rows have to be removed first with the detail
        ' remove button.
        If oSJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.COUNT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), _numero) > 0 Then
            MostrarError("Antes de borrar el registro debe eliminar todos los pagos que contiene.", "MOVIMIENTOS > PAGOS POR VENTANILLA > Borrar", "", Nothing)
            Exit Sub
        End If

        ' MessageBoxDefaultButton.Button2 makes No the default answer.
        If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using _tr As SqlClient.SqlTransaction = cn.BeginTransaction
                oSJ_LIQUIDACIONES_LISTAS_PAGO.DELETE(_tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text),
                                         Short.Parse(lv.SelectedItems(0).SubItems(1).Text))
                _tr.Commit()
            End Using
        End Using

        MostrarLv()
        ' Adding the index selects it, which refills the grid through lv_SelectedIndexChanged.
        If mPosicion <> -1 Then lv.SelectedIndices.Add(mPosicion)

        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    ''' <summary>
    ''' Calls UPDATE_GENERADO with False for the selected list, without checking whether it holds
    ''' detail rows. The edit, delete and detail actions all consult SELECT_GENERADO1 before
    ''' running.
    ''' </summary>
    Private Sub AnularToolStripButton1_Click(sender As Object, e As EventArgs) Handles AnularToolStripButton1.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("No seleccione una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If MessageBox.Show("Está seguro que desea anular el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Dim _numero As String = lv.SelectedItems(0).SubItems(1).Text
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using _tr As SqlClient.SqlTransaction = cn.BeginTransaction
                oSJ_LIQUIDACIONES_LISTAS_PAGO.UPDATE_GENERADO(_tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text),
                                         Short.Parse(lv.SelectedItems(0).SubItems(1).Text), False)

                _tr.Commit()
            End Using
        End Using

        ' The reload refreshes the X in the generated column.
        MostrarLv()
        MessageBox.Show("El registro ha sido actualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Builds the suggested file name from the agreement number padded to five digits. Agreement
    ''' 123 with list 2 gives LISTA_CR_00123-year-month-02. Right keeps the last five characters, so
    ''' a longer number is cut from the left. GenerarViejo receives the agreement number as an
    ''' Integer together with the chosen path.
    ''' </summary>
    Private Sub GuardarViejoTXT()

        Dim MACRO_ARCHIVO As String = Microsoft.VisualBasic.Strings.Right("00000" & lv.SelectedItems(0).SubItems(9).Text, 5)

        With SaveDlg
            .DefaultExt = "TXT"
            .Filter = "Archivo de Texto para MacroSueldo sin Encriptar (.TXT)|*.TXT"
            .FileName = "LISTA_CR_" & MACRO_ARCHIVO & "-" & GetAnioPeriodo(txtPeriodo.Text) & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(Short.Parse(lv.SelectedItems(0).SubItems(1).Text), "00")

            If .ShowDialog = DialogResult.Cancel Then Exit Sub
            ' The empty-name check stops the export when the dialog returns without a file name.
            If .FileName = "" Then Exit Sub
            oSJ_Movimientos_listas_acreditacion.GenerarViejo(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text), Integer.Parse(lv.SelectedItems(0).SubItems(9).Text), .FileName)
        End With
    End Sub
    ''' <summary>
    ''' Takes the suggested file name from NOMBRE_NUEVO, built from year, month, list number and
    ''' agreement number. GenerarNuevo then receives the period, the list number and the path, but
    ''' not the agreement number.
    ''' </summary>
    Private Sub GuardarNuevoTXT()

        Dim CR_MACRO_NUMERO As String = lv.SelectedItems(0).SubItems(9).Text
        ' Integer.Parse throws if the agreement sub-item is empty or not numeric.
        Dim MACRO_ARCHIVO As Integer = Integer.Parse(CR_MACRO_NUMERO)

        With SaveDlg
            .DefaultExt = "TXT"
            .Filter = "Archivo de Texto para MacroSueldo sin Encriptar (.TXT)|*.TXT"
            .FileName = oSJ_Movimientos_listas_acreditacion.NOMBRE_NUEVO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text), MACRO_ARCHIVO)

            If .ShowDialog = DialogResult.Cancel Then Exit Sub
            If .FileName = "" Then Exit Sub
            oSJ_Movimientos_listas_acreditacion.GenerarNuevo(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text), .FileName)
        End With
    End Sub
    ''' <summary>
    ''' Exports the selected list as a text file in the format chosen by PARAMETRO_FORMATO. It runs
    ''' only when the list's FORMA_PAGO is Acreditacion and the grid holds rows for it.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles GrabarTXTToolStripButton1.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un elemento de las listas de acreditación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Valida que sea tipo de forma de pago bancario
        If oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_FORMA_PAGO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text)) <> mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM.Acreditacion Then
            MostrarError("La forma de pago establecida no es acreditación bancaria.", "MOVIMIENTOS > LISTAS DE PAGO", "", Nothing)
            Exit Sub
        End If

        Dim mPosicion As Integer

        ' dg.Rows.Count reflects the grid as FillDataGridView last loaded it for the selected
        ' list.
        If dg.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If PARAMETRO_FORMATO = "" Then
            GuardarNuevoTXT()
        Else
            GuardarViejoTXT()
        End If

        ' The index is captured before the reload, so the same position is selected again. That is
        ' the same list as long as the set of lists has not changed, because MostrarLv orders by
        ' NUMERO.
        mPosicion = lv.SelectedIndices(0)
        MostrarLv()
        lv.Items(mPosicion).Selected = True
        lv.Items(mPosicion).EnsureVisible()

        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Writes the grid to a new Excel workbook through COM interop. Rows 1 to 3 hold the company
    ''' name, address and identifier, row 5 an underlined title, row 8 the list caption, row 9 the
    ''' column headers, and data starts at row 10. With 3 grid rows, the data fills rows 10 to 12
    ''' and the closing border goes under row 12.
    ''' </summary>
    Private Sub ExcelToolStripButton1_Click(sender As Object, e As EventArgs) Handles ExcelToolStripButton1.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        ElseIf dg.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim okey_abrir As Boolean = True
        Dim archivo As String = "LISTA DE ACREDITACION MACRUSUELDO PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00") & "-" & lv.SelectedItems(0).SubItems(1).Text
        With SaveDlg
            .Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
            .DefaultExt = "XLSX"
            .FileName = archivo
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            If .ShowDialog <> DialogResult.Cancel Then
                archivo = .FileName
                Me.Cursor = Cursors.WaitCursor
                Dim app As New Microsoft.Office.Interop.Excel.Application
                Try
                Dim book As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Add()
                Dim hoja As Microsoft.Office.Interop.Excel.Worksheet = book.Worksheets(1)
                hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                ' The leading apostrophe makes Excel store the value as text instead of converting
                ' it to a number.
                hoja.Cells(3, 1) = "'" & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
                hoja.Cells(5, 1) = "LISTA DE ACREDITACION"
                hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                hoja.Cells(8, 1) = "LISTA : " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00") & "-" & lv.SelectedItems(0).SubItems(1).Text & " - " & lv.SelectedItems(0).SubItems(3).Text

                ' fila is the header row, and grid row n goes to sheet row fila + 1 + n.
                Dim fila As Integer = 9
                For n As Integer = 0 To dg.Columns.Count - 1
                    hoja.Cells(fila, n + 1) = dg.Columns.Item(n).HeaderText
                Next
                With hoja.Range(hoja.Cells(fila, 1), hoja.Cells(fila, dg.Columns.Count))
                    .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With

                For n As Integer = 0 To dg.Rows.Count - 1
                    For m As Integer = 0 To dg.Columns.Count - 1
                        ' The CUENTA column is written as text for the same reason as the
                        ' identifier, so long account numbers keep every digit and any leading
                        ' zeros.
                        If dg.Columns.Item(m).HeaderText <> "CUENTA" Then
                            hoja.Cells(fila + 1 + n, 1 + m) = dg.Rows(n).Cells(m).Value
                        Else
                            hoja.Cells(fila + 1 + n, 1 + m) = "'" & dg.Rows(n).Cells(m).Value.ToString
                        End If
                    Next
                Next
                For n As Integer = 0 To dg.Columns.Count - 1
                    ' Each grid column's display format is reused as the Excel number format for
                    ' its data cells, and right-aligned grid columns are right-aligned from the
                    ' header down.
                    If dg.Columns(n).DefaultCellStyle.Format <> "" Then
                        hoja.Range(hoja.Cells(fila + 1, n + 1), hoja.Cells(fila + dg.Rows.Count, n + 1)).NumberFormat = dg.Columns(n).DefaultCellStyle.Format
                    End If
                Next
                For n As Integer = 0 To dg.Columns.Count - 1
                    If dg.Columns(n).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                        hoja.Range(hoja.Cells(fila, n + 1), hoja.Cells(fila + dg.Rows.Count, n + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End If
                Next

                With hoja.Range(hoja.Cells(fila + dg.Rows.Count, 1), hoja.Cells(fila + dg.Rows.Count, dg.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                ' AutoFit runs over every sheet column from the header to the last data row.
                hoja.Range(hoja.Cells(fila, 1), hoja.Cells(fila + dg.Rows.Count, hoja.Columns.Count)).Columns.AutoFit()
                Me.Cursor = Cursors.Default
                ' SaveAs failures are caught here so the workbook can still be closed and Excel
                ' quit. okey_abrir then stops Process.Start from opening a file that was not
                ' written.
                Try
                    book.SaveAs(archivo)
                    okey_abrir = True
                Catch ex As Exception

                    okey_abrir = False
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                book.Close()
                Finally
                    Me.Cursor = Cursors.Default
                    ' Turning DisplayAlerts off keeps Quit from raising a save prompt, and this
                    ' Finally block releases Excel whether or not the sheet was built.
                    app.DisplayAlerts = False
                    app.Quit()
                    app = Nothing
                End Try
                MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                If okey_abrir = True Then
                    ' Process.Start with a file path opens the file with the program associated
                    ' with .XLSX.
                    Process.Start(archivo)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Points the report's first data source at the configured server, database and credentials,
    ''' and checks it with VerifyDatabase. It then passes company data, period and list number as
    ''' parameters, and shows the report maximized in frmReportesViewer without waiting.
    ''' </summary>
    Private Sub ImprimirToolStripButton1_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton1.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim cr As New crMovimientos_listas_pagos_acreditacion

        cr.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cr.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        cr.Refresh()
        cr.VerifyDatabase()

        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        cr.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        ' CShort matches the Short list number used by every other query on the list key.
        cr.SetParameterValue("NUMERO", CShort(lv.SelectedItems(0).SubItems(1).Text))
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.crv.ReportSource = cr
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

    End Sub

    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub frmMovimientos_listas_pago_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape acts like the exit button.
        If e.KeyCode = Keys.Escape Then SalirToolStripButton1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Adds one employee to the selected list, with an amount derived from the employee's remaining
    ''' balance. A chain of checks runs first, and the first failure shows a message and adds
    ''' nothing.
    ''' </summary>
    Private Sub NuevoToolStripButton2_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton2.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar una de las listas.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            lv.Focus()
            Exit Sub
        End If
        If oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_GENERADO1(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text)) Then
            MessageBox.Show("La lista está generada. No puede agregar registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmMovimientos_listas_pago_agregar_legajo
            .cancelado = True
            ' The dialog starts from the mode and value last kept by the group add, and what is
            ' chosen here is not stored back.
            .txtCalculo.SelectedIndex = calculo
            .txtValor.Text = Valor.ToString
            .txtLegajo1.Text = ""
            .txtLegajo2.Text = ""
            .txtLegajo1.Focus()
            .ShowDialog()
            If Not .cancelado Then
                Dim _legajo1 As Long = Long.Parse(.txtLegajo1.Text)
                ' The balance is the employee's net for the liquidation minus what SELECT_SUM
                ' returns for that employee in the same liquidation, and the list number is not
                ' passed. For example, net 8,000 with 3,000 already in lists leaves 5,000.
                Dim _saldo As Decimal = oSJ_LIQUIDACIONES_RECIBOS.SELECT_NETO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), _legajo1) - oSJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.SELECT_SUM(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), _legajo1)

                Dim _importe As Decimal
                ' Index 2 takes txtValor as a fixed amount. Otherwise txtValor is a percentage of
                ' the balance, and exactly 100 takes the balance itself with no division. With a
                ' balance of 5,000 and 30, the amount is 1,500.
                If .txtCalculo.SelectedIndex = 2 Then
                    _importe = Decimal.Parse(.txtValor.Text)
                Else
                    If Decimal.Parse(.txtValor.Text) <> 100 Then
                        _importe = (_saldo * Decimal.Parse(.txtValor.Text)) / 100
                    Else
                        _importe = _saldo
                    End If
                End If
                ' The checks run in this order: zero net, zero balance, amount above balance,
                ' employee already in this list, and then, for Acreditacion lists only, a missing
                ' account or a missing branch.
                If oSJ_LIQUIDACIONES_RECIBOS.SELECT_NETO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo1.Text)) = 0 Then
                    MessageBox.Show("El Neto del legjo arrojó cero en esta liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If _saldo = 0 Then
                    MessageBox.Show("El saldo disponible del legajo arrojó cero en esta liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If _importe > _saldo Then
                    MessageBox.Show("El importe indicado supera el saldo de $ " & Format(_saldo, "0.00") & " disponible en esta liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If oSJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text), _legajo1) Then
                    MessageBox.Show("Registro duplicado en esta lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' Valida que sea tipo de forma de pago bancario
                If oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_FORMA_PAGO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text)) = mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM.Acreditacion Then
                    If oSJ_TABLA_LEGAJOS.SELECT_CR_CUENTA(Long.Parse(.txtLegajo1.Text)) = "" Then
                        MessageBox.Show("No se ha cargado la caja de ahorro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    If oSJ_TABLA_LEGAJOS.SELECT_CR_SUCURSAL(Long.Parse(.txtLegajo1.Text)) = "" Then
                        MessageBox.Show("NO SE INDICÓ EL CÓDIGO DE SUCURSAL MACRO.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End If
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim _tr As SqlClient.SqlTransaction = cn.BeginTransaction
                    ' The detail row stores the account returned by SELECT_CR_CUENTA at insert
                    ' time, plus a fixed description marking it as added individually.
                    oSJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.INSERT(_tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text), Long.Parse(.txtLegajo1.Text), oSJ_TABLA_LEGAJOS.SELECT_CR_CUENTA(Long.Parse(.txtLegajo1.Text)), _importe, "AGREGADO INDIVIDUALMENTE")
                    _tr.Commit()
                End Using
                FillDataGridView()
                ' Find on LEGAJO moves the grid's current row to the new employee, and it returns
                ' -1 when no row matches.
                bs.Position = bs.Find("LEGAJO", .txtLegajo1.Text)

                ' Count and total of the selected lv item are updated in place instead of
                ' reloading lv, which keeps the selection and avoids a second grid fill.
                lv.SelectedItems(0).SubItems(7).Text = CalculaCantidad(Short.Parse(lv.SelectedItems(0).SubItems(1).Text)).ToString
                lv.SelectedItems(0).SubItems(8).Text = Format(CalculaTotal(Short.Parse(lv.SelectedItems(0).SubItems(1).Text)), "#,##0.00")

                TOTALIZA()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Removes the selected detail rows from a non-generated list, falling back to the current row
    ''' when none is selected. All the deletes run in one transaction.
    ''' </summary>
    Private Sub BorrarToolStripButton2_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton2.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_GENERADO1(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text)) Then
            MessageBox.Show("La lista está generada. No puede quitar registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If dg.SelectedRows.Count = 0 Then
            If IsNothing(dg.CurrentRow) Then
                MessageBox.Show("Debe seleccionar el renglón antes de eliminarlo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                dg.CurrentRow.Selected = True
            End If
        End If
        If MessageBox.Show("Está seguro que desea eliminar " & dg.SelectedRows.Count.ToString & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Dim MI_POSICION As Integer = dg.CurrentRow.Index
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using _tr As SqlClient.SqlTransaction = cn.BeginTransaction
                ' The upper bound is evaluated once. Each pass deletes and removes the first
                ' selected row, so the next pass finds the next selected row at index 0. Removing
                ' a row from the bound grid deletes the matching DataRow in dt.
                For n As Integer = 0 To dg.SelectedRows.Count - 1
                    Dim _legajo As Long = CLng(dg.SelectedRows(0).Cells("dgcLegajo").Value)
                    oSJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.DELETE(_tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text), _legajo)
                    dg.Rows.Remove(dg.SelectedRows(0))
                Next
                ' If any DELETE throws, Commit is skipped and disposing the transaction rolls back
                ' every delete of this batch.
                _tr.Commit()
            End Using
        End Using

        ' AcceptChanges discards the deleted rows still pending in dt, so the table holds only the
        ' remaining rows.
        dt.AcceptChanges()

        lv.SelectedItems(0).SubItems(7).Text = CalculaCantidad(Short.Parse(lv.SelectedItems(0).SubItems(1).Text)).ToString
        lv.SelectedItems(0).SubItems(8).Text = Format(CalculaTotal(Short.Parse(lv.SelectedItems(0).SubItems(1).Text)), "#,##0.00")

        ' If the previous current index is now past the end, it steps back one. For example, 5
        ' rows with row 4 current and one row deleted leave 4 rows, and index 3 becomes current.
        If dg.Rows.Count - 1 < MI_POSICION Then MI_POSICION -= 1
        If MI_POSICION >= 0 AndAlso dg.Rows.Count > 0 Then dg.CurrentCell = dg.Rows(MI_POSICION).Cells(0)

        ' Period totals change with every removal, so they are recomputed after the list figures.
        TOTALIZA()

        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Adds every employee returned in the group dialog's dtOutput to the selected list. Instead of
    ''' stopping at a problem, it records a reason for each skipped employee in
    ''' dtListaAcreditacionErrores.
    ''' </summary>
    Private Sub AgregarGrupoToolStripButton5_Click(sender As Object, e As EventArgs) Handles AgregarGrupoToolStripButton5.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_GENERADO1(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text)) Then
            MessageBox.Show("La lista está generada. No puede agregar registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Limpia la lista de errores
        dtListaAcreditacionErrores.Clear()

        With frmMovimientos_listas_pago_agregar_grupo1
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)
            .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)
            ' The dialog receives and returns the mode and value. Accepted values are kept in the
            ' form fields for the next group add and as defaults for the individual add.
            .Calculo = calculo
            .Valor = Valor
            .ShowDialog()

            If Not .cancelado Then
                calculo = .Calculo
                Valor = .Valor
                Me.Cursor = Cursors.WaitCursor
                frmProgreso.Show()
                frmProgreso.pb.Minimum = 0
                ' The progress maximum is the number of employees, and cont advances once per row
                ' whether the row is accepted or rejected.
                frmProgreso.pb.Maximum = .dtOutput.Rows.Count
                Dim sError As New System.Text.StringBuilder
                Dim cont = 0

                For Each dro As DataRow In .dtOutput.Rows

                    sError.Clear()
                    ' Uses the same balance rule as the individual add: net minus what is already
                    ' assigned to the employee in this liquidation.
                    Dim _saldo As Decimal = oSJ_LIQUIDACIONES_RECIBOS.SELECT_NETO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(dro.Item("legajo"))) - oSJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.SELECT_SUM(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(dro.Item("legajo")))

                    Dim _importe As Decimal
                    ' calculo 2 applies Valor as the same fixed amount to every employee.
                    ' Otherwise each employee gets Valor percent of their own balance, with 100
                    ' meaning the whole balance.
                    If calculo = 2 Then
                        _importe = Valor
                    Else
                        If .Valor <> 100 Then
                            _importe = (_saldo * Valor) / 100
                        Else
                            _importe = _saldo
                        End If
                    End If

                    ' The ElseIf chain records only the first problem found for each employee. An
                    ' amount of zero, from 0 percent or a zero balance, is reported as no balance.
                    If oSJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text), CLng(dro.Item("legajo"))) Then
                        sError.Append("REGISTRO DUPLICADO" & vbCrLf)
                    ElseIf _importe = 0 Then
                        sError.Append("SIN SALDO" & vbCrLf)
                    ElseIf _importe > _saldo Then
                        sError.Append("EL IMPORTE SUPERA EL SALDO" & vbCrLf)
                        ' Valida que sea tipo de forma de pago bancario
                    ElseIf oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_FORMA_PAGO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text)) = mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM.Acreditacion Then
                        If oSJ_TABLA_LEGAJOS.SELECT_CR_CUENTA(CLng(dro.Item("legajo"))) = "" Then
                            sError.Append("NO POSEE UNA CAJA DE AHORRO O NO ESTÁ CARGADA" & vbCrLf)
                        ElseIf oSJ_TABLA_LEGAJOS.SELECT_CR_SUCURSAL(CLng(dro.Item("legajo"))) = "" Then
                            sError.Append("NO SE INDICÓ EL CÓDIGO DE SUCURSAL MACRO" & vbCrLf)
                        End If
                    End If
                    If sError.Length = 0 Then
                        ' Each accepted employee is inserted and committed on its own, so a
                        ' failure partway leaves the earlier inserts in place.
                        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                            cn.Open()
                            Using _tr As SqlClient.SqlTransaction = cn.BeginTransaction
                                ' The group description typed in the dialog is stored as the
                                ' description of each detail row.
                                oSJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.INSERT(_tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(lv.SelectedItems(0).SubItems(1).Text), CLng(dro.Item("legajo")), oSJ_TABLA_LEGAJOS.SELECT_CR_CUENTA(CLng(dro.Item("legajo"))), _importe, .txtDescripcion_grupo.Text)
                                _tr.Commit()
                            End Using
                        End Using
                    Else

                        ' dtOutput must supply legajo, nombre and numero_documento columns to fill
                        ' the error row.
                        Dim dr As DataSetListaAcreditacionErrores.DataTableListaAcreditacionErroresRow

                        dr = dtListaAcreditacionErrores.NewDataTableListaAcreditacionErroresRow
                        dr.Item("legajo") = dro.Item("legajo")
                        dr.Item("nombre") = dro.Item("nombre")
                        dr.Item("numero_documento") = dro.Item("numero_documento")
                        dr.Item("errores") = sError.ToString
                        dtListaAcreditacionErrores.Rows.Add(dr)
                    End If

                    cont += 1
                    frmProgreso.pb.Value = cont

                Next

                frmProgreso.Dispose()

                ' Refilling the grid and updating sub-items 7 and 8 in place shows the inserted
                ' rows without reloading lv.
                FillDataGridView()
                lv.SelectedItems(0).SubItems(7).Text = CalculaCantidad(Short.Parse(lv.SelectedItems(0).SubItems(1).Text)).ToString
                lv.SelectedItems(0).SubItems(8).Text = Format(CalculaTotal(Short.Parse(lv.SelectedItems(0).SubItems(1).Text)), "#,##0.00")
                TOTALIZA()
                Me.Cursor = Cursors.Default
                ' The final message depends only on whether any rejection was recorded in this
                ' run.
                If dtListaAcreditacionErrores.Count = 0 Then
                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Se encontraron errores durante el proceso. Para ver la lista de errores haga click en el botón Ver Lista errores...", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Shows the rejections from the last group add. The table is not cleared here, so opening it
    ''' again shows the same rows.
    ''' </summary>
    Private Sub ErroresToolStripButton1_Click(sender As Object, e As EventArgs) Handles ErroresToolStripButton1.Click
        With frmMovimientosCrMacroErrores
            .dg.DataSource = dtListaAcreditacionErrores
            .ShowDialog()
            .Dispose()
        End With
    End Sub
End Class
