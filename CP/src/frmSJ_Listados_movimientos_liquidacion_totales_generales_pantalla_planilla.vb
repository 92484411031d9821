' Shows payroll-settlement totals by concept for one year, month and settlement number, read from
' SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS joined to SJ_LIQUIDACIONES_RECIBOS. On load, it builds a
' general totals grid, filtered by the area codes held in lv when there are any, and sums per
' concept type into text boxes. Selecting an item in lv runs a second query limited to that item's
' planilla number and fills a parallel grouped grid and its own total boxes. Both paths share the
' same steps: query, loop the rows into a typed TOTALES_GENERALES table, sort by ORDEN, then bind
' and format. The public year, month and settlement fields must be set before the form loads,
' because both queries read them.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales_pantalla_planilla
    ' Valores externos
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16
    Public PARAMETRO_LIQUIDACION As Int16

    ''' <summary>
    ''' Runs once when the form loads. It uses the items already in lv as an area filter, sums each
    ''' concept, and computes net and company-cost totals for the whole settlement.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionTotalesGenerales_mostrar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DATASET
        Dim DS As New DataSetSJ_Listados_movimientos_totales_generales

        ' RECORRE LOS ITEMS SELECCIONADO 
        Dim ITEMS_SELECCIONADO As String = "("

        ' Each lv item contributes the area code in its SubItems(1) as one numbered parameter.
        Dim ITEM As ListViewItem
        Dim AREAS As New List(Of String)

        ' The placeholder index is taken from AREAS.Count before the Add, so item i is always
        ' paired with @CODIGO_AREAi. With two items the string becomes "(... = @CODIGO_AREA0 OR
        ' ... = @CODIGO_AREA1 OR ".
        For Each ITEM In lv.Items
            ITEMS_SELECCIONADO = ITEMS_SELECCIONADO & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA" & AREAS.Count & " OR "
            AREAS.Add(ITEM.SubItems(1).Text)
        Next
        ' Left drops the trailing " OR " (4 characters) and closes the parenthesis. With no items
        ' the filter is the empty string, which sends control to the unfiltered query below.
        ITEMS_SELECCIONADO = If(AREAS.Count = 0, "", Microsoft.VisualBasic.Left(ITEMS_SELECCIONADO, ITEMS_SELECCIONADO.Length - 4) & ")")

        ' CONSTRUYE LA SELECCION 
        Dim DS_TABLA As New DataTable

        Dim SELECCION As String = ""

        If ITEMS_SELECCIONADO <> "" Then
            ' Area-filtered query. The filter is wrapped in another set of parentheses so its ORs
            ' cannot combine with the ANDs around it. TIPO <= 9 limits rows to the concept types
            ' handled further down. The correlated TOP 1 subquery picks one description per code
            ' within the same settlement.
            SELECCION = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                        "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND X.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND X.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION) AS DESCRIPCION, " &
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND (" & ITEMS_SELECCIONADO & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                        "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        Else
            ' Unfiltered query used when lv is empty. It takes the same columns and sums but
            ' groups only by CUIT, code and type, because the WHERE clause already fixes year,
            ' month and settlement.
            SELECCION = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                        "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND X.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND X.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO) AS DESCRIPCION, " &
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                        "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        End If

        ' FALLE is only read here, so the totals block below always runs after Fill returns.
        Dim FALLE As Boolean = False

        Me.Cursor = Cursors.WaitCursor
        ' The Using blocks close the connection and adapter whether Fill succeeds or throws.
        Using SQL_CONEXION_MODIFICACION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            SQL_CONEXION_MODIFICACION.Open()
            Using sda As New SqlDataAdapter(SELECCION, SQL_CONEXION_MODIFICACION)
                sda.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sda.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                sda.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
                sda.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", PARAMETRO_LIQUIDACION)
                ' Adds one value per @CODIGO_AREAn placeholder in the same order the filter string
                ' was built. The count must match, or SQL Server reports an undeclared variable.
                For I As Integer = 0 To AREAS.Count - 1
                    sda.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA" & I, AREAS(I))
                Next
                sda.Fill(DS_TABLA)
            End Using
        End Using
        Me.Cursor = Cursors.Default
        If FALLE = False Then
            ' One running total per concept type. Discounts are kept positive here and subtracted
            ' only when the text boxes are formatted.
            Dim TOT_REM, TOT_DESC, TOT_SAC, TOT_NOREM, TOT_NOREMA, TOT_ASIGFAM, TOT_RETEN, TOT_CONTR, TOT_PROV_SAC As Decimal

            TOT_REM = 0
            TOT_DESC = 0
            TOT_SAC = 0
            TOT_NOREM = 0
            TOT_NOREMA = 0
            TOT_ASIGFAM = 0
            TOT_RETEN = 0
            TOT_CONTR = 0
            TOT_PROV_SAC = 0

            ' Each grouped result row becomes one TOTALES_GENERALES row. Its amount is placed in
            ' the column for its type, so the grid shows one column per type.
            For Each DR As DataRow In DS_TABLA.Rows

                Dim T_R As DataSetSJ_Listados_movimientos_totales_generales.TOTALES_GENERALESRow
                T_R = DS.TOTALES_GENERALES.NewTOTALES_GENERALESRow
                T_R("codigo") = DR("codigo")
                T_R("descripcion") = DR("descripcion").ToString
                T_R("cantidad") = DR("suma_cantidad")
                ' Default sort key. Remunerative and discount rows keep 10000000 × tipo + codigo,
                ' and every other type overwrites it below with a fixed block base. Late binding
                ' does the arithmetic on the object values.
                T_R("orden") = 10000000 * DR("tipo") + DR("codigo")
                ' A type with no matching Case still adds a row, with only code, description,
                ' quantity and order set, and adds nothing to any total.
                Select Case DR("tipo")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.REMUNERATIVO
                        T_R("remunerativo") = DR("suma_monto")
                        TOT_REM = TOT_REM + DR("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                        ' The discount is shown negative in the remunerative column, so the grid
                        ' reads as remunerative minus discounts, while TOT_DESC stays positive.
                        T_R("remunerativo") = -DR("suma_monto")
                        TOT_DESC = TOT_DESC + DR("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
                        ' Fixed block bases group rows by type after sorting. For example, a SAC
                        ' row with codigo 250 gets orden 20000250 and sorts after the remunerative
                        ' and discount rows.
                        T_R("orden") = 20000000 + DR("codigo")
                        T_R("sac") = DR("suma_monto")
                        TOT_SAC = TOT_SAC + DR("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
                        T_R("orden") = 30000000 + DR("codigo")
                        T_R("no_remunerativo") = DR("suma_monto")
                        TOT_NOREM = TOT_NOREM + DR("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo
                        T_R("orden") = 40000000 + DR("codigo")
                        ' Rounding rows share the non-remunerative column but add to their own
                        ' total, TOT_NOREMA, which is merged back in the displayed figures.
                        T_R("no_remunerativo") = DR("suma_monto")
                        TOT_NOREMA = TOT_NOREMA + DR("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar
                        T_R("orden") = 50000000 + DR("codigo")
                        T_R("asignacion_familiar") = DR("suma_monto")
                        TOT_ASIGFAM = TOT_ASIGFAM + DR("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.RETENCION
                        T_R("orden") = 60000000 + DR("codigo")
                        T_R("retencion") = DR("suma_monto")
                        TOT_RETEN = TOT_RETEN + DR("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.CONTRIBUCION
                        T_R("orden") = 70000000 + DR("codigo")
                        T_R("contribucion") = DR("suma_monto")
                        TOT_CONTR = TOT_CONTR + DR("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.ProvisionSAC
                        T_R("orden") = 80000000 + DR("codigo")
                        T_R("provision_sac") = DR("suma_monto")
                        TOT_PROV_SAC = TOT_PROV_SAC + DR("suma_monto")
                End Select
                DS.TOTALES_GENERALES.AddTOTALES_GENERALESRow(T_R)
            Next

            ' Sorting through the BindingSource orders the rows by ORDEN ascending without
            ' changing the table itself.
            Dim BS_CONCEPTOS As New BindingSource
            BS_CONCEPTOS.DataSource = DS.TOTALES_GENERALES
            BS_CONCEPTOS.Sort = "ORDEN"

            ' AutoGenerateColumns = False makes the grid show only its designed columns, which are
            ' bound to the table's column names.
            dgTotal.AutoGenerateColumns = False
            dgTotal.DataSource = BS_CONCEPTOS

            ' IMPORTES DE TXT DE TOTALES DEL DIA 
            txtTotal_remunerativo.Text = Format(TOT_REM - TOT_DESC, "#,###,##0.00")
            txtTotal_sac.Text = Format(TOT_SAC, "#,###,##0.00")
            txtTotal_no_remunerativo.Text = Format(TOT_NOREM + TOT_NOREMA, "#,###,##0.00")
            txtTotal_asignacion_familiar.Text = Format(TOT_ASIGFAM, "#,###,##0.00")
            txtTotal_retencion.Text = Format(TOT_RETEN, "#,###,##0.00")
            txtTotal_contribucion.Text = Format(TOT_CONTR, "#,###,##0.00")
            txtTotal_provision_sac.Text = Format(TOT_PROV_SAC, "#,###,##0.00")
            ' Net = (remunerative − discounts) + SAC + non-remunerative + rounding + family
            ' allowance − retentions. For example, rem 1000, desc 100, reten 50 and the rest 0
            ' give 850.
            txtTotal_neto.Text = Format((TOT_REM - TOT_DESC) + TOT_SAC + TOT_NOREM + TOT_NOREMA + TOT_ASIGFAM - TOT_RETEN, "#,###,##0.00")
            ' Commitment adds contributions and SAC provision and does not subtract retentions.
            ' With rem 1000, desc 100, contr 200 and the rest 0 it is 1100.
            txtTotal_compromiso.Text = Format((TOT_REM - TOT_DESC) + TOT_SAC + TOT_NOREM + TOT_NOREMA + TOT_ASIGFAM + TOT_CONTR + TOT_PROV_SAC, "#,###,##0.00")
        End If
    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

    ''' <summary>
    ''' Fills the grouped grid for the planilla of the selected lv item. The grid is cleared first,
    ''' so with no selection it stays empty while the grouped text boxes keep their previous values.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        dgAgrupado.DataSource = Nothing

        If lv.SelectedItems.Count = 0 Then Exit Sub

        ' LIMPIA EL AGRUPADO
        txtTotal_agrupado_remunerativo.Text = ""
        txtTotal_agrupado_sac.Text = ""
        txtTotal_agrupado_no_remunerativo.Text = ""
        txtTotal_agrupado_asignacion_familiar.Text = ""
        txtTotal_agrupado_retencion.Text = ""
        txtTotal_agrupado_contribucion.Text = ""
        txtTotal_agrupado_provision_sac.Text = ""
        txtTotal_agrupado_neto.Text = ""
        txtTotal_agrupado_compromiso.Text = ""

        Dim DS As New DataSetSJ_Listados_movimientos_totales_generales
        ' AGRUPADO
        Dim DS_TABLA As New DataTable
        Dim ITEM As ListViewItem
        ' Only the first selected item is used, even when several are selected.
        ITEM = lv.SelectedItems(0)
        Dim SELECCION As String
        ' Same shape as the load query, but filtered by NUMERO_PLANILLA instead of area codes. Its
        ' description subquery matches CUIT, year, month and code but not settlement, so the text
        ' may come from another settlement in the same month.
        SELECCION = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                    "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND X.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO) AS DESCRIPCION, " &
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                    "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 AND SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA = @NUMERO_PLANILLA " &
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        Me.Cursor = Cursors.WaitCursor
        Using SQL_CONEXION_MODIFICACION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            SQL_CONEXION_MODIFICACION.Open()
            Using sda As New SqlDataAdapter(SELECCION, SQL_CONEXION_MODIFICACION)
                sda.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sda.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                sda.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
                sda.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", PARAMETRO_LIQUIDACION)
                ' The planilla number comes from the text of SubItems(3) and is bound as a string
                ' parameter.
                sda.SelectCommand.Parameters.AddWithValue("@NUMERO_PLANILLA", ITEM.SubItems(3).Text)
                sda.Fill(DS_TABLA)
            End Using
        End Using
        Me.Cursor = Cursors.Default


        ' Separate totals for the grouped view, so the general totals filled at load are left
        ' unchanged.
        Dim TOT_REM_AGRUPADO, TOT_DESC_AGRUPADO, TOT_SAC_AGRUPADO, TOT_NOREM_AGRUPADO, TOT_NOREMA_AGRUPADO, TOT_ASIGFAM_AGRUPADO, TOT_RETEN_AGRUPADO, TOT_CONTR_AGRUPADO, TOT_PROV_SAC_AGRUPADO As Decimal

        TOT_REM_AGRUPADO = 0
        TOT_DESC_AGRUPADO = 0
        TOT_SAC_AGRUPADO = 0
        TOT_NOREM_AGRUPADO = 0
        TOT_NOREMA_AGRUPADO = 0
        TOT_ASIGFAM_AGRUPADO = 0
        TOT_RETEN_AGRUPADO = 0
        TOT_CONTR_AGRUPADO = 0
        TOT_PROV_SAC_AGRUPADO = 0

        For Each DR As DataRow In DS_TABLA.Rows
            Dim T_R As DataSetSJ_Listados_movimientos_totales_generales.TOTALES_GENERALESRow
            T_R = DS.TOTALES_GENERALES.NewTOTALES_GENERALESRow
            ' Unlike the load loop, this one uses explicit conversions and typed properties, so a
            ' value that cannot convert throws here instead of at late-bound assignment.
            T_R.CODIGO = CInt(DR("codigo"))
            T_R.DESCRIPCION = DR("descripcion").ToString
            T_R.CANTIDAD = CDec(DR("suma_cantidad"))
            ' CLng makes the order computation Long arithmetic. For example, codigo 15 with tipo 1
            ' gives 10000015.
            T_R.ORDEN = 10000000 * CLng(DR("tipo")) + CLng(DR("codigo"))
            ' CUShort converts the type before it is compared with the enum members in each Case.
            Select Case CUShort(DR("tipo"))
                Case mSJ_TIPOS.SJ_TiposConceptoENUM.REMUNERATIVO
                    T_R.REMUNERATIVO = CDec(DR("suma_monto"))
                    TOT_REM_AGRUPADO = TOT_REM_AGRUPADO + CDec(DR("suma_monto"))
                Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                    T_R.REMUNERATIVO = -CDec(DR("suma_monto"))
                    TOT_DESC_AGRUPADO = TOT_DESC_AGRUPADO + CDec(DR("suma_monto"))
                Case mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
                    ' The "orden" indexer writes the same column as the ORDEN property used in the
                    ' later cases.
                    T_R("orden") = 20000000 + CLng(DR("codigo"))
                    T_R.SAC = CDec(DR("suma_monto"))
                    TOT_SAC_AGRUPADO = TOT_SAC_AGRUPADO + CDec(DR("suma_monto"))
                Case mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
                    T_R("orden") = 30000000 + CLng(DR("codigo"))
                    T_R.NO_REMUNERATIVO = CDec(DR("suma_monto"))
                    TOT_NOREM_AGRUPADO = TOT_NOREM_AGRUPADO + CDec(DR("suma_monto"))
                Case mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo
                    T_R("orden") = 40000000 + CLng(DR("codigo"))
                    T_R.NO_REMUNERATIVO = CDec(DR("suma_monto"))
                    TOT_NOREMA_AGRUPADO = TOT_NOREMA_AGRUPADO + CDec(DR("suma_monto"))
                Case mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar
                    T_R.ORDEN = 50000000 + CLng(DR("codigo"))
                    T_R.ASIGNACION_FAMILIAR = CDec(DR("suma_monto"))
                    TOT_ASIGFAM_AGRUPADO = TOT_ASIGFAM_AGRUPADO + CDec(DR("suma_monto"))
                Case mSJ_TIPOS.SJ_TiposConceptoENUM.RETENCION
                    T_R.ORDEN = 60000000 + CLng(DR("codigo"))
                    T_R.RETENCION = CDec(DR("suma_monto"))
                    TOT_RETEN_AGRUPADO = TOT_RETEN_AGRUPADO + CDec(DR("suma_monto"))
                Case mSJ_TIPOS.SJ_TiposConceptoENUM.CONTRIBUCION
                    T_R.ORDEN = 70000000 + CLng(DR("codigo"))
                    T_R.CONTRIBUCION = CDec(DR("suma_monto"))
                    TOT_CONTR_AGRUPADO = TOT_CONTR_AGRUPADO + CDec(DR("suma_monto"))
                Case mSJ_TIPOS.SJ_TiposConceptoENUM.ProvisionSAC
                    T_R.ORDEN = 80000000 + CLng(DR("codigo"))
                    T_R.PROVISION_SAC = CDec(DR("suma_monto"))
                    TOT_PROV_SAC_AGRUPADO = TOT_PROV_SAC_AGRUPADO + CDec(DR("suma_monto"))
            End Select
            DS.TOTALES_GENERALES.AddTOTALES_GENERALESRow(T_R)
        Next

        ' Bound and sorted the same way as the general grid, so both grids list concepts in the
        ' same block order.
        Dim BS_CONCEPTOS As New BindingSource
        BS_CONCEPTOS.DataSource = DS.TOTALES_GENERALES
        BS_CONCEPTOS.Sort = "ORDEN"

        dgAgrupado.AutoGenerateColumns = False
        dgAgrupado.DataSource = BS_CONCEPTOS

        ' IMPORTES DE TXT DE TOTALES DEL DIA AGRUPADO
        txtTotal_agrupado_remunerativo.Text = Format(TOT_REM_AGRUPADO - TOT_DESC_AGRUPADO, "#,###,##0.00")
        txtTotal_agrupado_sac.Text = Format(TOT_SAC_AGRUPADO, "#,###,##0.00")
        txtTotal_agrupado_no_remunerativo.Text = Format(TOT_NOREM_AGRUPADO + TOT_NOREMA_AGRUPADO, "#,###,##0.00")
        txtTotal_agrupado_asignacion_familiar.Text = Format(TOT_ASIGFAM_AGRUPADO, "#,###,##0.00")
        txtTotal_agrupado_retencion.Text = Format(TOT_RETEN_AGRUPADO, "#,###,##0.00")
        txtTotal_agrupado_contribucion.Text = Format(TOT_CONTR_AGRUPADO, "#,###,##0.00")
        txtTotal_agrupado_provision_sac.Text = Format(TOT_PROV_SAC_AGRUPADO, "#,###,##0.00")
        ' Same net and commitment formulas as the general totals, applied to the planilla subset.
        txtTotal_agrupado_neto.Text = Format((TOT_REM_AGRUPADO - TOT_DESC_AGRUPADO) + TOT_SAC_AGRUPADO + TOT_NOREM_AGRUPADO + TOT_NOREMA_AGRUPADO + TOT_ASIGFAM_AGRUPADO - TOT_RETEN_AGRUPADO, "#,###,##0.00")
        txtTotal_agrupado_compromiso.Text = Format((TOT_REM_AGRUPADO - TOT_DESC_AGRUPADO) + TOT_SAC_AGRUPADO + TOT_NOREM_AGRUPADO + TOT_NOREMA_AGRUPADO + TOT_ASIGFAM_AGRUPADO + TOT_CONTR_AGRUPADO + TOT_PROV_SAC_AGRUPADO, "#,###,##0.00")
        ' The count is the number of grouped concept rows for the planilla, not the number of
        ' receipts.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & DS.TOTALES_GENERALES.Rows.Count.ToString
    End Sub
End Class
