' Shows per-concept payroll totals for one liquidation: the period comes from the three public
' fields plus REGISTRO_CUIT, and only concept rows with TIPO up to 9 are read. On load, one
' grouped query covers every situation code listed in lv, and its results fill dgTotal and the
' general total boxes. Selecting an lv item runs the same query for that one situation and fills
' dgAgrupado, the "agrupado" boxes and the status label. The two handlers each have their own copy
' of the bucketing, sort key and totals formulas, so a change to one does not reach the other.
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic.ApplicationServices
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Environment

Imports Fenix.Datos.Mensajes_pantalla.Module1

Imports GalteMex.mSJ_TIPOS
Imports GalteMex.Module1

Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales_pantalla_situacion
#Region " VARIABLES "

    ''' <summary>
    ''' Period selectors read by both handlers and concatenated into the SQL text as numbers. They
    ''' must be set before the form loads, because Load reads them at once.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16
    Public PARAMETRO_LIQUIDACION As Int16

#End Region

    #Region " LOAD "
    ''' <summary>
    ''' Builds the overall totals from the situation codes in lv when Load runs, then converts each
    ''' grouped row into a TOTALES_GENERALES row and accumulates per-type totals. Database errors
    ''' are not caught here and propagate out of the Load handler.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionTotalesGenerales_pantalla_situacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim _DataSet As New DataSetSJ_Listados_movimientos_totales_generales
        Dim _Tabla As New DataTable

        ' Builds one placeholder per lv item. With two items the text becomes "(…CODIGO_SITUACION
        ' = @SITUACION0 OR …CODIGO_SITUACION = @SITUACION1 OR ", and the trailing OR is trimmed
        ' below.
        Dim _WHERES_CODIGO_SITUACION As String = "("
        Dim _SITUACIONES As New List(Of String)
        For Each li As ListViewItem In lv.Items
            ' The placeholder suffix is taken from _SITUACIONES.Count before the Add, so suffix N
            ' always matches list index N when the parameters are bound later.
            _WHERES_CODIGO_SITUACION &= "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @SITUACION" & _SITUACIONES.Count.ToString & " OR "
            ' The second column of each lv item holds the situation code sent as the parameter
            ' value.
            _SITUACIONES.Add(li.SubItems(1).Text)
        Next
        If lv.Items.Count > 0 Then
            ' Removes the trailing " OR " (4 characters) and closes the parenthesis. This is done
            ' only when at least one item exists, because otherwise only "(" would be present.
            _WHERES_CODIGO_SITUACION = Strings.Left(_WHERES_CODIGO_SITUACION, _WHERES_CODIGO_SITUACION.Length - 4) & ")"
        Else
            ' With no lv items, the situation filter is dropped entirely and the Else query below
            ' sums every situation.
            _WHERES_CODIGO_SITUACION = ""
        End If

        Dim _Sql As String = ""
        If _WHERES_CODIGO_SITUACION <> "" Then
            ' Groups concept rows by code and type for the period and sums quantity and amount.
            ' The correlated TOP 1 subquery picks a single description per code within the same
            ' CUIT and period, so differing descriptions do not split a code into several rows.
            _Sql = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                    "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND X.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND X.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION) AS DESCRIPCION, " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " &
                    "AND SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                    "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & PARAMETRO_ANIO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & PARAMETRO_MES & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & PARAMETRO_LIQUIDACION & " AND (" & _WHERES_CODIGO_SITUACION & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        Else
            ' Same grouping as above but without any CODIGO_SITUACION condition.
            _Sql = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                    "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND X.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND X.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION) AS DESCRIPCION, " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                    "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & PARAMETRO_ANIO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & PARAMETRO_MES & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & PARAMETRO_LIQUIDACION & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, DESCRIPCION,  SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        End If

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using da As New SqlDataAdapter(_Sql, cn)
                ' Binds @SITUACION0..N-1 in list order. When the list is empty, the loop does not
                ' run, which matches the unfiltered query.
                For _Indice As Integer = 0 To _SITUACIONES.Count - 1
                    da.SelectCommand.Parameters.AddWithValue("@SITUACION" & _Indice.ToString, _SITUACIONES(_Indice))
                Next
                da.Fill(_Tabla)
            End Using
        End Using

        ' Running totals, one per concept type. They feed the text boxes after the loop.
        Dim _TOTAL_REMUNERATIVO As Decimal = 0
        Dim _TOTAL_NO_REMUNERATIVO As Decimal = 0
        Dim _TOTAL_SAC As Decimal = 0
        Dim _TOTAL_PROVISION_SAC As Decimal = 0
        Dim _TOTAL_NO_REMUNERATIVO_ASIGNACION_FAMILIAR As Decimal = 0
        Dim _TOTAL_NO_REMUNERATIVO_COMPENSATORIO As Decimal = 0
        Dim _TOTAL_RETENCION As Decimal = 0
        Dim _TOTAL_CONTRIBUCION As Decimal = 0
        Dim _TOTAL_NO_REMUNERATIVO_GENERALES As Decimal = 0

        For Each _RowRecibos As DataRow In _Tabla.Rows

            Dim _RowNew As DataSetSJ_Listados_movimientos_totales_generales.TOTALES_GENERALESRow = _DataSet.TOTALES_GENERALES.NewTOTALES_GENERALESRow()

            _RowNew.CODIGO = CInt(_RowRecibos("codigo"))
            _RowNew.DESCRIPCION = _RowRecibos("descripcion").ToString
            _RowNew.CANTIDAD = CDec(_RowRecibos("suma_cantidad"))
            ' Default sort key: type times 10,000,000 plus code. For example, type 1 with code 15
            ' gives 10000015. Most cases below overwrite this key with their own band.
            _RowNew.ORDEN = (10000000 * CLng(_RowRecibos("tipo"))) + CLng(_RowRecibos("codigo"))

            ' Only one amount column is set per row, according to the type. A type with no
            ' matching case keeps the default key, has no amount column set and adds to no total.
            Select Case CType(_RowRecibos("tipo"), SJ_TiposConceptoENUM)
                Case SJ_TiposConceptoENUM.REMUNERATIVO
                    _RowNew.REMUNERATIVO = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_REMUNERATIVO += CDec(_RowRecibos("suma_monto"))
                Case SJ_TiposConceptoENUM.DESCUENTO
                    ' Discounts are shown as negative values in the REMUNERATIVO column but
                    ' accumulated as positive in their own total, which is subtracted in the
                    ' formulas below.
                    _RowNew.REMUNERATIVO = -CDec(_RowRecibos("suma_monto"))
                    _TOTAL_NO_REMUNERATIVO += CDec(_RowRecibos("suma_monto"))
                Case SJ_TiposConceptoENUM.SAC
                    ' Overrides the default key, so a code is placed in the 20,000,000 band.
                    _RowNew.ORDEN = 20000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.SAC = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_SAC += CDec(_RowRecibos("suma_monto"))
                Case SJ_TiposConceptoENUM.NoRemunerativo
                    ' Here type code 15 would get 30000015 instead of the default band.
                    _RowNew.ORDEN = 30000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.NO_REMUNERATIVO = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_NO_REMUNERATIVO_GENERALES += CDec(_RowRecibos("suma_monto"))
                Case SJ_TiposConceptoENUM.Redondeo
                    _RowNew.ORDEN = 40000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.NO_REMUNERATIVO = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_NO_REMUNERATIVO_COMPENSATORIO += CDec(_RowRecibos("suma_monto"))
                Case SJ_TiposConceptoENUM.AsignacionFamiliar
                    _RowNew.ORDEN = 50000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.ASIGNACION_FAMILIAR = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_NO_REMUNERATIVO_ASIGNACION_FAMILIAR += CDec(_RowRecibos("suma_monto"))
                Case SJ_TiposConceptoENUM.RETENCION
                    _RowNew.ORDEN = 60000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.RETENCION = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_RETENCION += CDec(_RowRecibos("suma_monto"))
                Case SJ_TiposConceptoENUM.CONTRIBUCION
                    _RowNew.ORDEN = 70000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.CONTRIBUCION = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_CONTRIBUCION += CDec(_RowRecibos("suma_monto"))
                Case SJ_TiposConceptoENUM.ProvisionSAC
                    _RowNew.ORDEN = 80000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.PROVISION_SAC = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_PROVISION_SAC += CDec(_RowRecibos("suma_monto"))
            End Select

            ' A row is added even when its type matched no case.
            _DataSet.TOTALES_GENERALES.AddTOTALES_GENERALESRow(_RowNew)
        Next

        Dim _BindingSource As New BindingSource
        _BindingSource.DataSource = _DataSet.TOTALES_GENERALES
        ' BindingSource sorting on a DataTable sorts its default view ascending by ORDEN, so rows
        ' appear grouped by band and then by code.
        _BindingSource.Sort = "ORDEN"

        ' Only the columns already defined on the grid are shown, bound through their
        ' DataPropertyName.
        dgTotal.AutoGenerateColumns = False
        dgTotal.DataSource = _BindingSource

        ' Remunerative minus discounts. Format uses the current culture's separators, so 1234567.5
        ' shows as 1,234,567.50 under a comma-grouping culture.
        txtTotal_remunerativo.Text = Format(_TOTAL_REMUNERATIVO - _TOTAL_NO_REMUNERATIVO, "#,###,##0.00")
        txtTotal_sac.Text = Format(_TOTAL_SAC, "#,###,##0.00")
        ' Both the general and the rounding non-remunerative totals are shown together in one box.
        txtTotal_no_remunerativo.Text = Format(_TOTAL_NO_REMUNERATIVO_GENERALES + _TOTAL_NO_REMUNERATIVO_COMPENSATORIO, "#,###,##0.00")
        txtTotal_asignacion_familiar.Text = Format(_TOTAL_NO_REMUNERATIVO_ASIGNACION_FAMILIAR, "#,###,##0.00")
        txtTotal_retencion.Text = Format(_TOTAL_RETENCION, "#,###,##0.00")
        txtTotal_contribucion.Text = Format(_TOTAL_CONTRIBUCION, "#,###,##0.00")
        txtTotal_provision_sac.Text = Format(_TOTAL_PROVISION_SAC, "#,###,##0.00")
        ' Net pay: remunerative − discounts + SAC + both non-remunerative totals + family
        ' allowance − retentions. For example, 1000 remunerative, 100 discount and 50 retention
        ' give 850.00.
        txtTotal_neto.Text = Format(_TOTAL_REMUNERATIVO - _TOTAL_NO_REMUNERATIVO + _TOTAL_SAC + _TOTAL_NO_REMUNERATIVO_GENERALES + _TOTAL_NO_REMUNERATIVO_COMPENSATORIO + _TOTAL_NO_REMUNERATIVO_ASIGNACION_FAMILIAR - _TOTAL_RETENCION, "#,###,##0.00")
        ' Employer commitment: the same sum without subtracting retentions, plus contributions and
        ' SAC provision. With the numbers above plus 200 contribution, the result is 1,100.00.
        txtTotal_compromiso.Text = Format(_TOTAL_REMUNERATIVO - _TOTAL_NO_REMUNERATIVO + _TOTAL_SAC + _TOTAL_NO_REMUNERATIVO_GENERALES + _TOTAL_NO_REMUNERATIVO_COMPENSATORIO + _TOTAL_NO_REMUNERATIVO_ASIGNACION_FAMILIAR + _TOTAL_CONTRIBUCION + _TOTAL_PROVISION_SAC, "#,###,##0.00")
    End Sub
    #End Region

    #Region " BOTON SALIR "
    ''' <summary>
    ''' Closes the form. The grids and totals are not saved anywhere.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()

    End Sub
    #End Region

    #Region " Index Seleccionado Changed "
    ''' <summary>
    ''' Recomputes the totals for the single selected situation into dgAgrupado and the "agrupado"
    ''' boxes.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        ' The grid is cleared before the selection check, so it is left empty when nothing is
        ' selected.
        dgAgrupado.DataSource = Nothing

        ' SelectedIndexChanged also fires when a selection is removed. On that path the handler
        ' stops here and leaves the text boxes unchanged.
        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' Blanks the boxes before querying, so they stay empty if the query fails and the handler
        ' returns early.
        txtTotal_agrupado_remunerativo.Text = ""
        txtTotal_agrupado_sac.Text = ""
        txtTotal_agrupado_no_remunerativo.Text = ""
        txtTotal_agrupado_asignacion_familiar.Text = ""
        txtTotal_agrupado_retencion.Text = ""
        txtTotal_agrupado_contribucion.Text = ""
        txtTotal_agrupado_provision_sac.Text = ""
        txtTotal_agrupado_neto.Text = ""
        txtTotal_agrupado_compromiso.Text = ""

        Dim _DataSet As New DataSetSJ_Listados_movimientos_totales_generales
        Dim _Tabla As New DataTable

        ' Only the first selected item is used, even if more than one is selected.
        Dim _RowSel As ListViewItem = lv.SelectedItems(0)

        ' Same grouped query as Load, but with one @SITUACION equality in place of the OR list.
        Dim _Sql As String = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, (SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND X.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND X.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND X.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION) AS DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & PARAMETRO_ANIO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & PARAMETRO_MES & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & PARAMETRO_LIQUIDACION & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @SITUACION " &
        "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        ' The wait cursor covers only the database call and is restored below on both the success
        ' path and the error path.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim _HayError As Boolean = False

        ' A failure here is shown to the user and recorded in the flag, and the handler then
        ' returns without filling the grid.
        Try ' SE ENCIERRA EN UN TRY PARA CAPTURAR ERRORES
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using da As New SqlDataAdapter(_Sql, cn)
                    ' Binds the second column of the selected item, matching what Load uses for
                    ' each item.
                    da.SelectCommand.Parameters.AddWithValue("@SITUACION", _RowSel.SubItems(1).Text)
                    da.Fill(_Tabla)
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            _HayError = True
        End Try

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' Stops after the cursor is restored, so the cursor never stays in wait mode after an
        ' error.
        If _HayError = True Then
            Return
        End If

        ' Same accumulators as in Load, rebuilt from zero on each selection.
        Dim _TOTAL_REMUNERATIVO As Decimal = 0
        Dim _TOTAL_NO_REMUNERATIVO As Decimal = 0
        Dim _TOTAL_SAC As Decimal = 0
        Dim _TOTAL_PROVISION_SAC As Decimal = 0
        Dim _TOTAL_NO_REMUNERATIVO_ASIGNACION_FAMILIAR As Decimal = 0
        Dim _TOTAL_NO_REMUNERATIVO_COMPENSATORIO As Decimal = 0
        Dim _TOTAL_NO_REMUNERATIVO_GENERALES As Decimal = 0
        Dim _TOTAL_RETENCION As Decimal = 0
        Dim _TOTAL_CONTRIBUCION As Decimal = 0

        For Each _RowRecibos As DataRow In _Tabla.Rows

            Dim _RowNew As DataSetSJ_Listados_movimientos_totales_generales.TOTALES_GENERALESRow = _DataSet.TOTALES_GENERALES.NewTOTALES_GENERALESRow()

            _RowNew.CODIGO = CInt(_RowRecibos("codigo"))
            _RowNew.DESCRIPCION = _RowRecibos("descripcion").ToString
            _RowNew.CANTIDAD = CDec(_RowRecibos("suma_cantidad"))
            ' Same default key as in Load: type × 10,000,000 + code.
            _RowNew.ORDEN = (10000000 * CLng(_RowRecibos("tipo"))) + CLng(_RowRecibos("codigo"))

            ' Matches the numeric type codes 1 to 9 directly. CUShort throws for a type value
            ' outside 0 to 65535, and values with no case keep the default key.
            Select Case CUShort(_RowRecibos("tipo"))
                Case 1
                    _RowNew.REMUNERATIVO = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_REMUNERATIVO += CDec(_RowRecibos("suma_monto"))
                Case 2
                    ' As in Load, type 2 is shown negated but totalled as a positive value.
                    _RowNew.REMUNERATIVO = -CDec(_RowRecibos("suma_monto"))
                    _TOTAL_NO_REMUNERATIVO += CDec(_RowRecibos("suma_monto"))
                Case 3
                    ' Sets the same column as ORDEN through the string indexer. DataRow column
                    ' lookup by name falls back to a case-insensitive match, so "orden" resolves
                    ' to ORDEN.
                    _RowNew("orden") = 20000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.SAC = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_SAC += CDec(_RowRecibos("suma_monto"))
                Case 4
                    _RowNew("orden") = 30000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.NO_REMUNERATIVO = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_NO_REMUNERATIVO_GENERALES += CDec(_RowRecibos("suma_monto"))
                Case 5
                    _RowNew("orden") = 40000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.NO_REMUNERATIVO = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_NO_REMUNERATIVO_COMPENSATORIO += CDec(_RowRecibos("suma_monto"))
                Case 6
                    _RowNew.ORDEN = 50000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.ASIGNACION_FAMILIAR = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_NO_REMUNERATIVO_ASIGNACION_FAMILIAR += CDec(_RowRecibos("suma_monto"))
                Case 7
                    _RowNew.ORDEN = 60000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.RETENCION = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_RETENCION += CDec(_RowRecibos("suma_monto"))
                Case 8
                    _RowNew.ORDEN = 70000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.CONTRIBUCION = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_CONTRIBUCION += CDec(_RowRecibos("suma_monto"))
                Case 9
                    _RowNew.ORDEN = 80000000 + CLng(_RowRecibos("codigo"))
                    _RowNew.PROVISION_SAC = CDec(_RowRecibos("suma_monto"))
                    _TOTAL_PROVISION_SAC += CDec(_RowRecibos("suma_monto"))
            End Select

            ' The table belongs to a fresh DataSet each time, so rows from an earlier selection
            ' never mix in.
            _DataSet.TOTALES_GENERALES.AddTOTALES_GENERALESRow(_RowNew)
        Next

        Dim _BindingSource As New BindingSource
        _BindingSource.DataSource = _DataSet.TOTALES_GENERALES
        ' Sorted ascending by the same key bands as the overall grid.
        _BindingSource.Sort = "ORDEN"

        dgAgrupado.AutoGenerateColumns = False
        dgAgrupado.DataSource = _BindingSource

        txtTotal_agrupado_remunerativo.Text = Format(_TOTAL_REMUNERATIVO - _TOTAL_NO_REMUNERATIVO, "#,###,##0.00")
        txtTotal_agrupado_sac.Text = Format(_TOTAL_SAC, "#,###,##0.00")
        txtTotal_agrupado_no_remunerativo.Text = Format(_TOTAL_NO_REMUNERATIVO_GENERALES + _TOTAL_NO_REMUNERATIVO_COMPENSATORIO, "#,###,##0.00")
        txtTotal_agrupado_asignacion_familiar.Text = Format(_TOTAL_NO_REMUNERATIVO_ASIGNACION_FAMILIAR, "#,###,##0.00")
        txtTotal_agrupado_retencion.Text = Format(_TOTAL_RETENCION, "#,###,##0.00")
        txtTotal_agrupado_contribucion.Text = Format(_TOTAL_CONTRIBUCION, "#,###,##0.00")
        txtTotal_agrupado_provision_sac.Text = Format(_TOTAL_PROVISION_SAC, "#,###,##0.00")
        ' Same net formula as in Load, applied to the selected situation only.
        txtTotal_agrupado_neto.Text = Format(_TOTAL_REMUNERATIVO - _TOTAL_NO_REMUNERATIVO + _TOTAL_SAC + _TOTAL_NO_REMUNERATIVO_GENERALES + _TOTAL_NO_REMUNERATIVO_COMPENSATORIO + _TOTAL_NO_REMUNERATIVO_ASIGNACION_FAMILIAR - _TOTAL_RETENCION, "#,###,##0.00")
        ' Same commitment formula as in Load, applied to the selected situation only.
        txtTotal_agrupado_compromiso.Text = Format(_TOTAL_REMUNERATIVO - _TOTAL_NO_REMUNERATIVO + _TOTAL_SAC + _TOTAL_NO_REMUNERATIVO_GENERALES + _TOTAL_NO_REMUNERATIVO_COMPENSATORIO + _TOTAL_NO_REMUNERATIVO_ASIGNACION_FAMILIAR + _TOTAL_CONTRIBUCION + _TOTAL_PROVISION_SAC, "#,###,##0.00")

        ' Counts grouped concept rows, not receipts, and is updated only by this handler.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & _DataSet.TOTALES_GENERALES.Rows.Count.ToString

    End Sub

    #End Region



End Class
