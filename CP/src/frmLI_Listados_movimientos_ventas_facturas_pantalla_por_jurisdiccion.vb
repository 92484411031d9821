' Shows, on screen, invoice amounts per province taken from a query that the caller supplies, and
' lets the user open the invoices of one province. The caller must set PARAMETRO_SQL and
' lvPorJurisdicciones before the form loads. Load runs one aggregate query for each checked list
' item, fills a typed dataset table, adds a TOTAL row at the end and binds the table to dg1.
' Entering a row in dg1 runs PARAMETRO_SQL again, filtered by that row's code, and binds the
' matching rows to dg2. Totaliza then shows how many records dg2 holds, and Escape closes the
' form.
Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class frmLI_Listados_movimientos_ventas_facturas_pantalla_por_jurisdiccion

    ''' <summary>
    ''' Each checked item is one province: subitem 1 holds the code passed to both queries and
    ''' subitem 2 the displayed name.
    ''' </summary>
    Public lvPorJurisdicciones As ListView
    ''' <summary>
    ''' The query is wrapped as derived table T, so it must return CODIGO_PROVINCIA, ANULADO, every
    ''' IMPORTE_* column summed below, and FECHA, NUMERO1, TIPO_COMPROBANTE and NUMERO2 for the
    ''' detail ordering.
    ''' </summary>
    Public PARAMETRO_SQL As String

    Private Sub frmListadosMovimientosMovimientoValores_pantalla_pantalla_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' DATA SET PARA EL REPORTE
        Dim OrigenDatos1 As New DataSetLI_Listados_movimientos_ventas_facturas_por_jurisdiccion()
        ' DECLARA LA FILA DEL DATA SET
        Dim fila As DataSetLI_Listados_movimientos_ventas_facturas_por_jurisdiccion.JURISDICCIONESRow
        ' RECORRE LA LISTA DE PROVINCIAS SELECCIONADAS
        For i As Integer = 0 To lvPorJurisdicciones.CheckedItems.Count - 1
            ' DECLARA EL DATA TABLE
            Dim dt As New DataTable
            Dim DR As DataRow
            ' Voided rows (ANULADO not 0) stay in the query but add 0. ISNULL maps rows that have
            ' no province to 0, so a list item whose code is 0 collects them.
            Dim SQL As String = "SELECT 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_GRAVADO ELSE 0 END) AS SUM_GRAVADO, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_EXENTO ELSE 0 END) AS SUM_EXENTO, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IVA ELSE 0 END) AS SUM_IVA, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_NO_GRAVADO ELSE 0 END) AS SUM_NO_GRAVADO, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA ELSE 0 END) AS SUM_PERCEPCION_IVA, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IIBB ELSE 0 END) AS SUM_PERCEPCION_IIBB, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_MUNICIPAL ELSE 0 END) AS SUM_PERCEPCION_MUNICIPAL, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_NACIONAL ELSE 0 END) AS SUM_PERCEPCION_NACIONAL, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IMPUESTOS_INTERNOS ELSE 0 END) AS SUM_IMPUESTO_INTERNO, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO ELSE 0 END) AS SUM_PERCEPCION_IVA_NO_CATEGORIZADO, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_OTROS_TRIBUTOS ELSE 0 END) AS SUM_OTROS_TRIBUTOS, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_TOTAL ELSE 0 END) AS SUM_TOTAL 
                              FROM (" & PARAMETRO_SQL & ") AS T 
                              WHERE ISNULL(CODIGO_PROVINCIA, 0) = @CODIGO_PROVINCIA"

            Using da As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_PROVINCIA", lvPorJurisdicciones.CheckedItems.Item(i).SubItems(1).Text)
                da.Fill(dt)
                ' An aggregate with no GROUP BY returns exactly one row, so Rows(0) exists even
                ' when no invoice matches.
                DR = dt.Rows(0)
                ' With no matching invoices each SUM is NULL, so those values are taken as 0.
                For Each col As DataColumn In dt.Columns
                    If IsDBNull(DR(col)) Then DR(col) = 0
                Next
            End Using
            fila = OrigenDatos1.JURISDICCIONES.NewJURISDICCIONESRow()
            fila.CODIGO = lvPorJurisdicciones.CheckedItems.Item(i).SubItems(1).Text
            fila.NOMBRE = lvPorJurisdicciones.CheckedItems.Item(i).SubItems(2).Text
            ' Lookup by column name ignores case, so these lowercase names match the SQL aliases.
            ' CDec depends on the NULL-to-0 step above.
            fila.SUM_GRAVADO = CDec(DR("sum_gravado"))
            fila.SUM_EXENTO = CDec(DR("sum_exento"))
            fila.SUM_IVA = CDec(DR("sum_iva"))
            fila.SUM_NO_GRAVADO = CDec(DR("sum_no_gravado"))
            fila.SUM_PERCEPCION_IVA = CDec(DR("sum_percepcion_iva"))
            fila.SUM_PERCEPCION_IIBB = CDec(DR("sum_percepcion_iibb"))
            fila.SUM_PERCEPCION_MUNICIPAL = CDec(DR("sum_percepcion_municipal"))
            fila.SUM_PERCEPCION_NACIONAL = CDec(DR("sum_percepcion_nacional"))
            fila.SUM_IMPUESTO_INTERNO = CDec(DR("sum_impuesto_interno"))
            fila.SUM_PERCEPCION_IVA_NO_CATEGORIZADO = CDec(DR("sum_percepcion_iva_no_categorizado"))
            fila.SUM_OTROS_TRIBUTOS = CDec(DR("sum_otros_tributos"))
            fila.SUM_TOTAL = CDec(DR("sum_total"))
            OrigenDatos1.JURISDICCIONES.Rows.Add(fila)
        Next
        ' Columns from index 2 onward are zeroed and summed, so the typed table must keep CODIGO
        ' and NOMBRE in the first two positions. CODIGO of this row is left unset.
        fila = OrigenDatos1.JURISDICCIONES.NewJURISDICCIONESRow
        fila.NOMBRE = "TOTAL"
        For index2 = 2 To OrigenDatos1.JURISDICCIONES.Columns.Count - 1
            fila(index2) = 0
        Next

        ' The TOTAL row has not been added yet, so only province rows are summed. For example,
        ' SUM_IVA values of 100 and 50 give 150.
        For Each row As DataSetLI_Listados_movimientos_ventas_facturas_por_jurisdiccion.JURISDICCIONESRow In OrigenDatos1.JURISDICCIONES
            For index2 = 2 To OrigenDatos1.JURISDICCIONES.Columns.Count - 1
                fila(index2) = CDec(fila(index2)) + CDec(row(index2))
            Next
        Next

        ' Added last so it becomes the final grid row, which the colouring below and the check in
        ' RowEnter both rely on.
        OrigenDatos1.JURISDICCIONES.AddJURISDICCIONESRow(fila)

        ' DEFINO EL DATAGRID
        dg1.AutoGenerateColumns = False
        ' LO ASOCIO AL ORIGEN DE DATOS
        dg1.DataSource = OrigenDatos1.JURISDICCIONES
        ' DESPUES POR CADA COLUMNA
        For Each c As DataGridViewColumn In dg1.Columns
            ' DESHABILITO LA POSIBILIDAD DE ORDENAR AL HACER CLICK EN EL HEADER DE CADA COLUMNA
            c.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' PINTA EL COLOR 
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        ' The last grid row is taken to be the TOTAL row and gets the shared total colours.
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL

        ' DETERMINA LA PRIMER CELDA
        dg1.CurrentCell = dg1.Rows(0).Cells(0)

    End Sub

    Private Sub frmLI_Listados_movimientos_ventas_facturas_pantalla_por_condicion_iva_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' SI PRESIONO ESCAPE
        If e.KeyCode = Keys.Escape Then
            ' SALGO
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Count &gt; 1 means at least one province row exists besides TOTAL. Otherwise, or when the
    ''' TOTAL row is entered, dg2 is cleared.
    ''' </summary>
    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter

        ' DECLARA EL DATATABLE
        Dim dt As New DataTable

        ' SI NO ESTA CARGADA LA GRILLA DEJA PASAR ESTA PARTE
        If dg1.Rows.Count > 1 Then

            ' CONTROLO QUE NO ESTE EN LA FILA DEL TOTAL
            If e.RowIndex < dg1.Rows.Count - 1 Then

                ' DECLARA EL SQL 
                Dim SQL As String = "SELECT * FROM (" & PARAMETRO_SQL & ") AS T
                                 WHERE 
                                 ISNULL(CODIGO_PROVINCIA, 0) = @CODIGO_PROVINCIA 
                                 ORDER BY 
                                 FECHA, 
                                 NUMERO1, 
                                 TIPO_COMPROBANTE, 
                                 NUMERO2"
                ' EVITAR SQL INJECTION

                Using da As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)

                    ' The code cell of the entered row filters the detail rows, using the same
                    ' ISNULL rule as the totals, so the details match that row's sums.
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO_PROVINCIA", dg1.Rows(e.RowIndex).Cells("dgc1Codigo").Value.ToString)
                    da.Fill(dt)

                    dg2.AutoGenerateColumns = False

                    dg2.DataSource = dt
                    Totaliza()

                End Using
            Else
                dg2.AutoGenerateColumns = False

                ' Entering the TOTAL row clears the detail grid instead of listing every province.
                dg2.DataSource = Nothing
                Totaliza()

            End If
        Else
            dg2.AutoGenerateColumns = False

            dg2.DataSource = Nothing
            Totaliza()
        End If

    End Sub
    Private Sub Totaliza()
        ' Counts rows currently in dg2, so it shows 0 after the source is set to Nothing.
        RegistrosToolStripStatusLabel2.Text = "REGISTROS: " & dg2.Rows.Count.ToString
    End Sub
End Class
