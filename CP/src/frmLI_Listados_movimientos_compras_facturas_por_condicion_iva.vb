' Sums the amount columns of a caller-supplied query per VAT condition code, adds a grand-total
' row, and shows the detail rows for whichever summary row is selected. The caller must set
' lvPorCondicionIVA and PARAMETRO_SQL before the form loads, because Load reads both.
' PARAMETRO_SQL is wrapped as a derived table in every query, so it must expose TIPO_CONDICION_IVA
' and the IMPORTE_ columns. Load fills a typed table bound to dg1. Entering a dg1 row re-runs the
' base query filtered by that row's code into dg2.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmLI_Listados_movimientos_compras_facturas_por_condicion_iva
    ''' <summary>
    ''' Each checked item supplies the condition code in SubItems(1) and its description in
    ''' SubItems(2).
    ''' </summary>
    Public lvPorCondicionIVA As ListView
    Public PARAMETRO_SQL As String

    Private Sub frmLI_Listados_movimientos_compras_facturas_por_condicion_iva_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim ds As DataSetListados_movimientos_compras_facturas_por_condicion_iva
        ds = New DataSetListados_movimientos_compras_facturas_por_condicion_iva()

        Dim registro As DataSetListados_movimientos_compras_facturas_por_condicion_iva.CONDICION_IVARow

        Dim dt As DataTable
        Dim dr As DataRow
        Dim sql As String

        For i As Integer = 0 To lvPorCondicionIVA.CheckedItems.Count - 1
            dt = New DataTable

            ' An aggregate without GROUP BY normally returns one row even when nothing matches.
            ' HAVING COUNT(*) > 0 turns that case into zero rows, so a code with no movements gets
            ' no summary row.
            sql = "SELECT 
             COUNT(*) AS CANTIDAD_REGISTROS, 
             SUM(IMPORTE_GRAVADO) AS SUM_GRAVADO, 
             SUM(IMPORTE_IVA) AS SUM_IVA, 
             SUM(IMPORTE_EXENTO) AS SUM_EXENTO, 
             SUM(IMPORTE_NO_GRAVADO) AS SUM_NO_GRAVADO, 
             SUM(IMPORTE_PERCEPCION_IVA) AS SUM_PERCEPCION_IVA, 
             SUM(IMPORTE_PERCEPCION_IIBB) AS SUM_PERCEPCION_IIBB, 
             SUM(IMPORTE_PERCEPCION_MUNICIPAL) AS SUM_PERCEPCION_MUNICIPAL, 
             SUM(IMPORTE_PERCEPCION_NACIONAL) AS SUM_PERCEPCION_NACIONAL, 
             SUM(IMPORTE_IMPUESTOS_INTERNOS) AS SUM_IMPUESTO_INTERNO, 
             SUM(IMPORTE_PAGO_A_CUENTA_IVA) AS SUM_PAGO_A_CUENTA_IVA, 
             SUM(IMPORTE_OTROS_TRIBUTOS) AS SUM_OTROS_TRIBUTOS, 
             SUM(IMPORTE_TOTAL) AS SUM_TOTAL 
             FROM (" & PARAMETRO_SQL & ") AS T 
             WHERE 
             TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA 
             HAVING COUNT(*) > 0"

            Using da As New SqlDataAdapter(sql, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@TIPO_CONDICION_IVA", lvPorCondicionIVA.CheckedItems(i).SubItems(1).Text)
                da.Fill(dt)

                ' Continue For leaves the Using block, which still disposes the adapter.
                If dt.Rows.Count = 0 Then Continue For

                ' The row stays readable after the adapter is disposed because it belongs to dt.
                dr = dt.Rows(0)
            End Using

            registro = ds.CONDICION_IVA.NewCONDICION_IVARow()

            ' Short.Parse throws if the code text is not numeric.
            registro.TIPO = Short.Parse(lvPorCondicionIVA.CheckedItems(i).SubItems(1).Text)
            registro.DESCRIPCION = lvPorCondicionIVA.CheckedItems(i).SubItems(2).Text
            registro.SUM_GRAVADO = CDec(dr("sum_gravado"))
            registro.SUM_IVA = CDec(dr("sum_iva"))
            registro.SUM_EXENTO = CDec(dr("sum_exento"))
            registro.SUM_NO_GRAVADO = CDec(dr("sum_no_gravado"))
            registro.SUM_PERCEPCION_IVA = CDec(dr("sum_percepcion_iva"))
            registro.SUM_PERCEPCION_IIBB = CDec(dr("sum_percepcion_iibb"))
            registro.SUM_PERCEPCION_MUNICIPAL = CDec(dr("sum_percepcion_municipal"))
            registro.SUM_PERCEPCION_NACIONAL = CDec(dr("sum_percepcion_nacional"))
            registro.SUM_IMPUESTO_INTERNO = CDec(dr("sum_impuesto_interno"))
            registro.SUM_PAGO_A_CUENTA_IVA = CDec(dr("sum_pago_a_cuenta_iva"))
            registro.SUM_OTROS_TRIBUTOS = CDec(dr("sum_otros_tributos"))
            registro.SUM_TOTAL = CDec(dr("sum_total"))

            ds.CONDICION_IVA.AddCONDICION_IVARow(registro)

        Next

        ' The total row is added only after the sums, so it never adds itself.
        registro = ds.CONDICION_IVA.NewCONDICION_IVARow()
        registro.TIPO = ""
        registro.DESCRIPCION = "TOTAL"

        ' Columns from index 2 on are the numeric sums; the first two are TIPO and DESCRIPCION.
        ' They are zeroed so the first CDec addition has a number to start from. For example, two
        ' rows with SUM_IVA 10 and 5 give a total of 0+10+5=15.
        For i As Integer = 2 To ds.CONDICION_IVA.Columns.Count - 1
            registro(i) = 0
        Next

        For Each reg As DataSetListados_movimientos_compras_facturas_por_condicion_iva.CONDICION_IVARow In ds.CONDICION_IVA
            For i As Integer = 2 To ds.CONDICION_IVA.Columns.Count - 1
                registro(i) = CDec(registro(i)) + CDec(reg(i))
            Next
        Next

        ds.CONDICION_IVA.AddCONDICION_IVARow(registro)

        dg1.AutoGenerateColumns = False
        dg1.DataSource = ds.CONDICION_IVA

        For Each col As DataGridViewColumn In dg1.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' The last grid row is the total row added above.
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = GalteMex.Module1.CONST_COLOR_BACKCOLOR_TOTAL
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = GalteMex.Module1.CONST_COLOR_FORECOLOR_TOTAL

        ' Setting CurrentCell raises RowEnter, so the detail grid loads for the first row as soon
        ' as the form opens.
        dg1.CurrentCell = dg1.Rows(0).Cells(0)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter
        Dim dt As DataTable
        Dim sql As String

        dt = New DataTable

        ' With only the total row, dg2 gets an empty table. On the total row (the last index), dg2
        ' is unbound. Any other row is queried by its code.
        If dg1.Rows.Count > 1 Then
            If e.RowIndex < dg1.Rows.Count - 1 Then
                Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                    cn.Open()

                    sql = "SELECT * FROM (" & PARAMETRO_SQL & ") AS T WHERE TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA"

                    Using da As New SqlDataAdapter(sql, cn)
                        ' dgc1Tipo is the grid cell that shows the row's condition code.
                        da.SelectCommand.Parameters.AddWithValue("@TIPO_CONDICION_IVA", dg1.Rows(e.RowIndex).Cells("dgc1Tipo").Value.ToString)
                        dt.Rows.Clear()
                        da.Fill(dt)

                        dg2.AutoGenerateColumns = False
                        dg2.DataSource = dt
                    End Using
                End Using
            Else
                dt.Rows.Clear()

                dg2.AutoGenerateColumns = False
                dg2.DataSource = Nothing
            End If
        Else
            dt.Rows.Clear()

            dg2.AutoGenerateColumns = False
            dg2.DataSource = dt
        End If

        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg2.Rows.Count
    End Sub

End Class
