' Shows, for each person in a caller-supplied table, the summed sales invoice amounts in a date
' range, with a grand total row, and lists that person's individual invoices when their row is
' selected. The caller must fill the public fields before the form loads. On Load, one aggregate
' query runs per person, and each result becomes a row of the summary grid. A total row, built by
' summing the numeric columns, is then added last. Entering a summary row runs a second query that
' fills the detail grid. The status bar shows the detail row count.
Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.Module1

Public Class frmLI_Listados_movimientos_ventas_facturas_pantalla_por_persona

    ''' <summary>
    ''' Input list of persons. Each row supplies the name and the document type and number that the
    ''' queries filter on.
    ''' </summary>
    Public PARAMETRO_DATATABLE_PERSONAS As DataSetLI_Listados_movimientos_ventas_facturas_por_persona.PERSONASDataTable
    ''' <summary>
    ''' Extra condition appended after a trailing AND in both queries, so it must hold a complete
    ''' boolean SQL expression.
    ''' </summary>
    Public SQL_WHERE As String
    ''' <summary>
    ''' Both dates are formatted as yyyyMMdd and compared inclusively, so any time of day is
    ''' dropped.
    ''' </summary>
    Public fecha_desde As Date
    Public fecha_hasta As Date

    Private dtDATAGRID1 As New DataSetLI_Listados_movimientos_ventas_facturas_por_persona.DATAGRID1DataTable
    ''' <summary>
    ''' Untyped, so its columns come from whatever the detail query returns. It is reused for every
    ''' selected person.
    ''' </summary>
    Private dtDATAGRID2 As New DataTable

    Private Sub frmListadosMovimientosMovimientoValores_pantalla_pantalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.dg1.AutoGenerateColumns = False
        Me.dg1.DataSource = Me.PARAMETRO_DATATABLE_PERSONAS

        ' Creo la fila de totales al final del datatable
        Dim drTOTAL1 As DataSetLI_Listados_movimientos_ventas_facturas_por_persona.DATAGRID1Row = dtDATAGRID1.NewDATAGRID1Row()

        ' One summary row per input person, in input order. A person with no matching invoices
        ' still gets a row, all zeros.
        For Each FILA As DataSetLI_Listados_movimientos_ventas_facturas_por_persona.PERSONASRow In PARAMETRO_DATATABLE_PERSONAS

            Dim dtOPTION1 As New DataTable
            Dim DATAROW_SELECT As DataRow
            ' A new connection per person. The adapter opens and closes it around Fill.
            Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                Dim SQL As String
                SQL = "" _
                & "SELECT " _
                & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_GRAVADO ELSE 0 END) AS SUM_GRAVADO, " _
                & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_EXENTO ELSE 0 END) AS SUM_EXENTO, " _
                & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IVA ELSE 0 END) AS SUM_IVA, " _
                & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_NO_GRAVADO ELSE 0 END) AS SUM_NO_GRAVADO, " _
                & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA ELSE 0 END) AS SUM_PERCEPCION_IVA, " _
                & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IIBB ELSE 0 END) AS SUM_PERCEPCION_IIBB, " _
                & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_MUNICIPAL ELSE 0 END) AS SUM_PERCEPCION_MUNICIPAL, " _
                & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_NACIONAL ELSE 0 END) AS SUM_PERCEPCION_NACIONAL, " _
                & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IMPUESTOS_INTERNOS ELSE 0 END) AS SUM_IMPUESTO_INTERNO, " _
                & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO ELSE 0 END) AS SUM_PERCEPCION_IVA_NO_CATEGORIZADO, " _
                & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_OTROS_TRIBUTOS ELSE 0 END) AS SUM_OTROS_TRIBUTOS, " _
                & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_TOTAL ELSE 0 END) AS SUM_TOTAL " _
                & "FROM LI_VENTAS_FACTURAS " _
                & "WHERE " _
                & "REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " _
                & "TIPO_DOCUMENTO = " & FILA.TIPO_DOCUMENTO & " AND " _
                & "NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO AND " _
                & "FECHA >= '" & Format(fecha_desde, "yyyyMMdd") & "' AND " _
                & "FECHA <= '" & Format(fecha_hasta, "yyyyMMdd") & "' AND " _
                & Me.SQL_WHERE
                Using ADAPTER As New SqlDataAdapter(SQL, CONEXION)
                    ADAPTER.SelectCommand.Parameters.AddWithValue("@NUMERO_DOCUMENTO", FILA.NUMERO_DOCUMENTO)
                    ADAPTER.Fill(dtOPTION1)
                    ' An aggregate query without GROUP BY always returns exactly one row, even
                    ' when nothing matches.
                    DATAROW_SELECT = dtOPTION1.Rows(0)
                    For Each COLUMNA_SUMA As DataColumn In dtOPTION1.Columns
                        ' SUM over zero rows yields NULL, so a person with no invoices in range
                        ' would otherwise carry DBNull into the typed decimal columns below.
                        If IsDBNull(DATAROW_SELECT(COLUMNA_SUMA)) Then DATAROW_SELECT(COLUMNA_SUMA) = 0
                    Next
                End Using
            End Using

            Dim DATAROW_DATAGRID1 As DataSetLI_Listados_movimientos_ventas_facturas_por_persona.DATAGRID1Row = dtDATAGRID1.NewDATAGRID1Row()

            DATAROW_DATAGRID1.NOMBRE = FILA.NOMBRE
            DATAROW_DATAGRID1.TIPO_DOCUMENTO = FILA.TIPO_DOCUMENTO
            DATAROW_DATAGRID1.DESCRIPCION_TIPO_DOCUMENTO = FILA.DESCRIPCION_TIPO_DOCUMENTO
            DATAROW_DATAGRID1.NUMERO_DOCUMENTO = FILA.NUMERO_DOCUMENTO


            ' Column names are looked up without regard to case, so lowercase names match the
            ' uppercase aliases in the query.
            DATAROW_DATAGRID1.SUM_GRAVADO = DATAROW_SELECT("sum_gravado")
            DATAROW_DATAGRID1.SUM_EXENTO = DATAROW_SELECT("sum_exento")
            DATAROW_DATAGRID1.SUM_IVA = DATAROW_SELECT("sum_iva")
            DATAROW_DATAGRID1.SUM_NO_GRAVADO = DATAROW_SELECT("sum_no_gravado")
            DATAROW_DATAGRID1.SUM_PERCEPCION_IVA = DATAROW_SELECT("sum_percepcion_iva")
            DATAROW_DATAGRID1.SUM_PERCEPCION_IIBB = DATAROW_SELECT("sum_percepcion_iibb")
            DATAROW_DATAGRID1.SUM_PERCEPCION_MUNICIPAL = DATAROW_SELECT("sum_percepcion_municipal")
            DATAROW_DATAGRID1.SUM_PERCEPCION_NACIONAL = DATAROW_SELECT("sum_percepcion_nacional")
            DATAROW_DATAGRID1.SUM_IMPUESTO_INTERNO = DATAROW_SELECT("sum_impuesto_interno")
            DATAROW_DATAGRID1.SUM_PERCEPCION_IVA_NO_CATEGORIZADO = DATAROW_SELECT("sum_percepcion_iva_no_categorizado")
            DATAROW_DATAGRID1.SUM_OTROS_TRIBUTOS = DATAROW_SELECT("sum_otros_tributos")
            DATAROW_DATAGRID1.SUM_TOTAL = DATAROW_SELECT("sum_total")

            dtDATAGRID1.Rows.Add(DATAROW_DATAGRID1)

        Next

        ' Creo la fila de totales al final de registros
        drTOTAL1 = dtDATAGRID1.NewDATAGRID1Row()

        ' Pongo el texto TOTAL al comienzo de la fila
        drTOTAL1.NOMBRE = "TOTAL"

        ' Inicializo totales a cero
        For NuevaColumna As Int32 = 4 To (dtDATAGRID1.Columns.Count - 1)
            ' Only positions 4 through the last column are zeroed and summed. This relies on the
            ' typed table keeping its sum columns from index 4 on, after the identifying fields.
            drTOTAL1(NuevaColumna) = 0
        Next

        ' CALCUL LA FILA DE LOS TOTALES
        For Each Fila As DataSetLI_Listados_movimientos_ventas_facturas_por_persona.DATAGRID1Row In dtDATAGRID1.Rows
            For NuevaColumna As Int32 = 4 To (dtDATAGRID1.Columns.Count - 1)
                drTOTAL1(NuevaColumna) = CDec(drTOTAL1(NuevaColumna)) + CDec(Fila(NuevaColumna))
            Next
        Next

        ' AGREGO LA FILA DE LOS TOTALES AL FINAL DE LOS REGISTROS
        dtDATAGRID1.Rows.Add(drTOTAL1)

        Me.dg1.AutoGenerateColumns = False
        Me.dg1.DataSource = dtDATAGRID1

        For Each Columna As DataGridViewColumn In Me.dg1.Columns
            ' Sorting is disabled so the total row stays at the bottom, where the styling below
            ' expects it.
            Columna.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' The last grid row is taken to be the total row just added.
        Me.dg1.Rows(Me.dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        Me.dg1.Rows(Me.dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL

        ' The total row is always present, so row 0 exists even with no persons. Moving the
        ' current cell to the first row lets RowEnter load that row's details.
        Me.dg1.CurrentCell = Me.dg1.Rows(0).Cells(0)
    End Sub

    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        ' Fill appends rows, so the previous person's rows are cleared first.
        dtDATAGRID2.Rows.Clear()

        ' A single row means only the total row exists, so there is no person to look up.
        If Me.dg1.Rows.Count > 1 Then

            ' The last index is the total row, which has no invoices of its own.
            If e.RowIndex < (Me.dg1.Rows.Count - 1) Then

                ' Instancio conexion sql server
                Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                    ' The connection is opened explicitly here, and Using closes it after the one
                    ' Fill.
                    CONEXION.Open()

                    ' Obtengo datos
                    Dim TIPO_DOCUMENTO As Int16 = Me.dg1.Rows(e.RowIndex).Cells("dgc1Tipo_documento").Value
                    ' Read as text and passed as a parameter, matching the parameterised
                    ' comparison used in the summary query.
                    Dim NUMERO_DOCUMENTO As String = Me.dg1.Rows(e.RowIndex).Cells("dgc1Numero_documento").Value.ToString

                    ' Same company, date, document and SQL_WHERE filters as the summary query. The
                    ' base SELECT comes from oLI_VENTAS_FACTURAS.SQL. Rows are ordered by date and
                    ' then by the voucher number fields.
                    Dim SQL As String = _
                    oLI_VENTAS_FACTURAS.SQL & " " _
                    & "WHERE " _
                    & "LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " _
                    & "LI_VENTAS_FACTURAS.FECHA >= '" & Format(Me.fecha_desde, "yyyyMMdd") & "' AND " _
                    & "LI_VENTAS_FACTURAS.FECHA <= '" & Format(Me.fecha_hasta, "yyyyMMdd") & "' AND " _
                    & "LI_VENTAS_FACTURAS.TIPO_DOCUMENTO = " & TIPO_DOCUMENTO & " AND " _
                    & "LI_VENTAS_FACTURAS.NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO AND " _
                    & Me.SQL_WHERE & " " _
                    & "ORDER BY " _
                    & "LI_VENTAS_FACTURAS.FECHA, " _
                    & "LI_VENTAS_FACTURAS.NUMERO1, " _
                    & "LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, " _
                    & "LI_VENTAS_FACTURAS.NUMERO2"

                    ' Instancio DataAdapter para el select de la consulta
                    Using ADAPTER As New SqlDataAdapter(SQL, CONEXION)

                        ADAPTER.SelectCommand.Parameters.AddWithValue("@NUMERO_DOCUMENTO", NUMERO_DOCUMENTO)

                        ' Dispara la consulta y la asigna al datatable
                        ADAPTER.Fill(dtDATAGRID2)

                        Me.dg2.AutoGenerateColumns = False
                        Me.dg2.DataSource = Me.dtDATAGRID2

                        ' Totaliza los registros obtenidos
                        Call Totaliza()

                    End Using
                End Using
            Else

                dtDATAGRID2.Rows.Clear()

                Me.dg2.AutoGenerateColumns = False
                ' The detail grid is unbound while the total row is selected, and the count shows
                ' zero.
                Me.dg2.DataSource = Nothing

                ' Totaliza los registros obtenidos
                Call Totaliza()

            End If
        Else

            dtDATAGRID2.Rows.Clear()

            Me.dg2.AutoGenerateColumns = False
            Me.dg2.DataSource = dtDATAGRID2

            ' Totaliza los registros obtenidos
            Call Totaliza()
        End If
    End Sub

    Private Sub Totaliza()
        ' Counts the detail rows currently loaded, not the summary rows.
        RegistrosToolStripStatusLabel2.Text = "REGISTROS: " & Me.dtDATAGRID2.Rows.Count.ToString
    End Sub

    Private Sub frmLI_Listados_movimientos_ventas_facturas_pantalla_por_persona_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form whichever row is selected.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
