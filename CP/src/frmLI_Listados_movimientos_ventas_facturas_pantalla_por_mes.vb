Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.Module1

''' <summary>
''' Shows sales-invoice amounts summed by month for the periods checked in a ListView supplied by
''' the caller, plus a final TOTAL row, and lists the invoices of whichever month row the user
''' enters. The caller must set PARAMETRO_LISTVIEW, SQL_WHERE, fecha_desde and fecha_hasta before
''' the form loads, because both Load and RowEnter read them. Load runs one aggregate query per
''' checked period into dtPERIODOS, which is bound to dg1. Entering a dg1 row refills dtFACTURAS,
''' which is bound to dg2, and Totaliza shows its row count. Escape closes the form.
''' </summary>
Public Class frmLI_Listados_movimientos_ventas_facturas_pantalla_por_mes


    ''' <summary>
    ''' SubItems(1) of each checked item must hold period text in the form the SQL builds: a
    ''' two-digit month, a slash, then the year without padding, so month 3 becomes "03/" followed
    ''' by the year.
    ''' </summary>
    Public PARAMETRO_LISTVIEW As ListView
    ''' <summary>
    ''' Appended verbatim after a trailing "AND" in both queries, so it must be a non-empty SQL
    ''' condition that is valid in each. In RowEnter it is followed by ORDER BY.
    ''' </summary>
    Public SQL_WHERE As String
    Public fecha_desde As Date
    Public fecha_hasta As Date

    ''' <summary>
    ''' Column 0 is PERIODO. The TOTAL loops treat every later column as numeric.
    ''' </summary>
    Private dtPERIODOS As New DataSetLI_Listados_movimientos_ventas_facturas_por_mes.PERIODOSDataTable
    ''' <summary>
    ''' Reused across row changes. Only its rows are cleared, so the columns from the first fill
    ''' stay in place.
    ''' </summary>
    Private dtFACTURAS As New DataTable


    Private Sub frmListadosMovimientosMovimientoValores_pantalla_pantalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim rowNew As DataSetLI_Listados_movimientos_ventas_facturas_por_mes.PERIODOSRow

        dg1.AutoGenerateColumns = False
        dg1.DataSource = dtPERIODOS

        ' Runs one query per checked period. With none checked, the grid holds only a TOTAL row of
        ' zeros.
        For i As Integer = 0 To PARAMETRO_LISTVIEW.CheckedItems.Count - 1


            Dim dtTEMPORAL As New DataTable
            Dim row As DataRow
            Using oSqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                oSqlConnection.Open()

                ' Voided invoices (ANULADO <> 0) still match but add 0. An aggregate without GROUP
                ' BY always returns one row, and ISNULL turns the NULL SUM of an empty month into
                ' 0, so Rows(0) below always exists.
                Dim sql As String = "SELECT " & _
                                 "ISNULL(SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_GRAVADO ELSE 0 END), 0) As SUM_GRAVADO," & _
                                 "ISNULL(SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_EXENTO ELSE 0 END), 0) As SUM_EXENTO," & _
                                 "ISNULL(SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IVA ELSE 0 END), 0) As SUM_IVA," & _
                                 "ISNULL(SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_NO_GRAVADO ELSE 0 END), 0) As SUM_NO_GRAVADO," & _
                                 "ISNULL(SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA ELSE 0 END), 0) As SUM_PERCEPCION_IVA," & _
                                 "ISNULL(SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IIBB ELSE 0 END), 0) As SUM_PERCEPCION_IIBB," & _
                                 "ISNULL(SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_MUNICIPAL ELSE 0 END), 0) As SUM_PERCEPCION_MUNICIPAL," & _
                                 "ISNULL(SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_NACIONAL ELSE 0 END), 0) AS SUM_PERCEPCION_NACIONAL, " & _
                                 "ISNULL(SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IMPUESTOS_INTERNOS ELSE 0 END), 0) As SUM_IMPUESTO_INTERNO," & _
                                 "ISNULL(SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO ELSE 0 END), 0) As SUM_PERCEPCION_IVA_NO_CATEGORIZADO," & _
                                 "ISNULL(SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_OTROS_TRIBUTOS ELSE 0 END), 0) AS SUM_OTROS_TRIBUTOS," & _
                                 "ISNULL(SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_TOTAL ELSE 0 END), 0) As SUM_TOTAL" & _
                                 " FROM LI_VENTAS_FACTURAS " & _
                                 " WHERE " & _
                                 "REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                 "RIGHT('00' + LTRIM(STR(MONTH(LI_VENTAS_FACTURAS.FECHA))), 2) + '/' + LTRIM(STR(YEAR(LI_VENTAS_FACTURAS.FECHA))) = @PERIODO AND " & _
                                 "FECHA >= @FECHA_DESDE AND " & _
                                 "FECHA <= @FECHA_HASTA AND " & SQL_WHERE

                Using oSqlDataAdapter As New SqlDataAdapter(sql, oSqlConnection)
                    oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@PERIODO", PARAMETRO_LISTVIEW.CheckedItems(i).SubItems(1).Text)
                    ' yyyyMMdd strings are read by SQL Server as dates regardless of the session
                    ' language.
                    oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(Me.fecha_desde, "yyyyMMdd"))
                    oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(Me.fecha_hasta, "yyyyMMdd"))
                    oSqlDataAdapter.Fill(dtTEMPORAL)
                    row = dtTEMPORAL.Rows(0)
                End Using
            End Using

            rowNew = dtPERIODOS.NewPERIODOSRow
            rowNew.PERIODO = PARAMETRO_LISTVIEW.CheckedItems(i).SubItems(1).Text
            ' DataRow lookup by name falls back to a case-insensitive match, so the lower-case
            ' names find the SQL aliases.
            rowNew.SUM_GRAVADO = row.Item("sum_gravado")
            rowNew.SUM_EXENTO = row.Item("sum_exento")
            rowNew.SUM_IVA = row.Item("sum_iva")
            rowNew.SUM_NO_GRAVADO = row.Item("sum_no_gravado")
            rowNew.SUM_PERCEPCION_IVA = row.Item("sum_percepcion_iva")
            rowNew.SUM_PERCEPCION_IIBB = row.Item("sum_percepcion_iibb")
            rowNew.SUM_PERCEPCION_MUNICIPAL = row.Item("sum_percepcion_municipal")
            rowNew.SUM_PERCEPCION_NACIONAL = row.Item("sum_percepcion_nacional")
            rowNew.SUM_IMPUESTO_INTERNO = row.Item("sum_impuesto_interno")
            rowNew.SUM_PERCEPCION_IVA_NO_CATEGORIZADO = row.Item("sum_percepcion_iva_no_categorizado")
            rowNew.SUM_OTROS_TRIBUTOS = row.Item("sum_otros_tributos")
            rowNew.SUM_TOTAL = row.Item("sum_total")
            dtPERIODOS.AddPERIODOSRow(rowNew)

        Next

        ' Built separately and added last, so the summing loop never adds TOTAL into itself.
        rowNew = dtPERIODOS.NewPERIODOSRow
        rowNew.PERIODO = "TOTAL"
        ' Starts at 1 to skip PERIODO. Zeroing first keeps CDec from meeting DBNull.
        For i As Integer = 1 To dtPERIODOS.Columns.Count - 1
            rowNew(i) = 0
        Next

        ' For example, two periods with SUM_IVA 100 and 50 leave 150 in TOTAL's SUM_IVA.
        For Each periodo As DataSetLI_Listados_movimientos_ventas_facturas_por_mes.PERIODOSRow In dtPERIODOS
            For i As Integer = 1 To dtPERIODOS.Columns.Count - 1
                rowNew(i) = CDec(rowNew(i)) + CDec(periodo(i))
            Next
        Next

        dtPERIODOS.AddPERIODOSRow(rowNew)

        dg1.AutoGenerateColumns = False
        dg1.DataSource = dtPERIODOS
        ' Sorting is disabled so TOTAL stays the last row, which the styling below and RowEnter
        ' rely on.
        For Each columna As DataGridViewColumn In dg1.Columns
            columna.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL

        ' Setting CurrentCell raises RowEnter for row 0, which loads the first period's invoices
        ' into dg2.
        dg1.CurrentCell = dg1.Rows(0).Cells(0)

    End Sub

    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter

        ' More than one row means at least one period plus TOTAL. Otherwise dg2 is shown empty.
        If dg1.Rows.Count > 1 Then

            ' The last row is TOTAL, which has no single period, so dg2 is unbound instead.
            If e.RowIndex < dg1.Rows.Count - 1 Then

                Using oSqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oSqlConnection.Open()

                    ' oLI_VENTAS_FACTURAS.SQL supplies the select list and source. The period
                    ' expression is the same as in Load, but voided invoices are listed here even
                    ' though the sums exclude them.
                    Dim sql As String = oLI_VENTAS_FACTURAS.SQL & " " & _
                                 "WHERE " & _
                                 "LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                 "LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND " & _
                                 "LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA AND " & _
                                 "RIGHT('00' + LTRIM(STR(MONTH(LI_VENTAS_FACTURAS.FECHA))), 2) + '/' + LTRIM(STR(YEAR(LI_VENTAS_FACTURAS.FECHA))) = @PERIODO AND " & SQL_WHERE & " " & _
                                 "ORDER BY " & _
                                 "LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, " & _
                                 "LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, " & _
                                 "LI_VENTAS_FACTURAS.NUMERO2"

                    Using oSqlDataAdapter As New SqlDataAdapter(sql, oSqlConnection)
                        oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(Me.fecha_desde, "yyyyMMdd"))
                        oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(Me.fecha_hasta, "yyyyMMdd"))
                        ' The period text in the entered row's dgc1Mes cell picks which month's
                        ' invoices are loaded.
                        oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@PERIODO", dg1.Rows(e.RowIndex).Cells("dgc1Mes").Value.ToString)
                        ' Fill appends rows, so the previous row's invoices must be cleared first.
                        dtFACTURAS.Rows.Clear()
                        oSqlDataAdapter.Fill(dtFACTURAS)

                        dg2.AutoGenerateColumns = False
                        dg2.DataSource = dtFACTURAS

                        Totaliza()
                    End Using
                End Using
            Else
                ' The rows are still cleared so that Totaliza reports zero for the TOTAL row.
                dtFACTURAS.Rows.Clear()

                dg2.AutoGenerateColumns = False
                dg2.DataSource = Nothing
                Totaliza()
            End If
        Else

            dtFACTURAS.Rows.Clear()

            dg2.AutoGenerateColumns = False
            dg2.DataSource = dtFACTURAS

            Totaliza()
        End If

    End Sub

    ''' <summary>
    ''' Counts every loaded invoice, voided ones included.
    ''' </summary>
    Private Sub Totaliza()
        RegistrosToolStripStatusLabel2.Text = "REGISTROS: " & dtFACTURAS.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Keys pressed while a child control has focus reach this handler only when the form's
    ''' KeyPreview is enabled.
    ''' </summary>
    Private Sub frmLI_Listados_movimientos_ventas_facturas_pantalla_por_mes_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyClass.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

End Class
