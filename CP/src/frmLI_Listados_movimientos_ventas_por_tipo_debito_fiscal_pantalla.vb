' Shows, for a date range, the sales invoice item amounts grouped by fiscal debit type in dg1,
' with a trailing total row, and the items of the selected type in dg2. Load fills dt1 once, adds
' the total row and selects the first row. Selecting that row raises RowEnter, which queries the
' matching items into dt2. The two date fields must be set before the form loads, because both
' queries read them as inclusive bounds on the invoice date.
Imports GalteMex

Public Class frmLI_Listados_movimientos_ventas_por_tipo_debito_fiscal_pantalla

    Public PARAMETRO_FECHA_DESDE As Date
    Public PARAMETRO_FECHA_HASTA As Date

    ''' <summary>
    ''' dt1 backs dg1 and holds one row per type plus the total row; dt2 backs dg2 and is emptied
    ''' and refilled on every row change in dg1.
    ''' </summary>
    Dim dt1 As New DataTable
    Dim dt2 As New DataTable

    Private Sub frmLI_Listados_movimientos_ventas_facturas_por_tipo_debito_fiscal_pantalla_Load(sender As Object, e As EventArgs) Handles Me.Load

        '---------------------------------------------------------------------------------------------------------
        ' CARGA EL GRID DE TIPOS DE DEBITO FISCAL 
        ' CON SUS TOTALES
        '---------------------------------------------------------------------------------------------------------
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim sql As String

            ' The LEFT JOIN puts items whose type has no entry in LI_TIPOS_DEBITO_FISCAL_IVA into
            ' one group with null TIPO and DESCRIPCION; ORDER BY TIPO places that group first,
            ' because SQL Server sorts nulls first.
            sql = "
         SELECT 
         LI_TIPOS_DEBITO_FISCAL_IVA.TIPO, 
         LI_TIPOS_DEBITO_FISCAL_IVA.DESCRIPCION, 
         SUM(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO) AS SUM_NETO, 
         SUM(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA) AS SUM_IVA, 
         SUM(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA) AS SUM_TOTAL 
         FROM LI_VENTAS_FACTURAS_ITEMS 
         INNER JOIN 
         LI_VENTAS_FACTURAS ON 
         LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
         LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO 
         LEFT JOIN 
         LI_TIPOS_DEBITO_FISCAL_IVA ON 
         LI_TIPOS_DEBITO_FISCAL_IVA.TIPO = LI_VENTAS_FACTURAS_ITEMS.TIPO_DEBITO_FISCAL_IVA 
         WHERE 
         LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT AND
         FECHA >= @FECHA_DESDE AND 
         FECHA <= @FECHA_HASTA 
         GROUP BY 
         LI_TIPOS_DEBITO_FISCAL_IVA.TIPO, 
         LI_TIPOS_DEBITO_FISCAL_IVA.DESCRIPCION 
         ORDER BY 
         LI_TIPOS_DEBITO_FISCAL_IVA.TIPO"

            Using da As New SqlClient.SqlDataAdapter(sql, cn)
                da.SelectCommand.Parameters.AddWithValue("REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", PARAMETRO_FECHA_DESDE)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", PARAMETRO_FECHA_HASTA)

                ' Fill appends rather than replaces, which is fine here since Load runs once per
                ' form instance.
                da.Fill(dt1)


                ' With automatic columns off, only the designer columns are shown, and they find
                ' their data through the SUM_NETO, SUM_IVA and SUM_TOTAL aliases of the query.
                dg1.AutoGenerateColumns = False

                dg1.DataSource = dt1

            End Using
        End Using

        ' AGREGA UNA FILA AL GRID 1 CON LOS TOTALES
        Dim t_sum_neto As Decimal = 0
        Dim t_sum_iva As Decimal = 0
        Dim t_sum_total As Decimal = 0
        ' Null sums are skipped instead of converted; for example, groups with SUM_NETO of 100.00,
        ' NULL and 21.00 give t_sum_neto = 121.00.
        For Each dr As DataRow In dt1.Rows
            If dr("SUM_NETO") IsNot DBNull.Value Then t_sum_neto += Convert.ToDecimal(dr("SUM_NETO"))
            If dr("SUM_IVA") IsNot DBNull.Value Then t_sum_iva += Convert.ToDecimal(dr("SUM_IVA"))
            If dr("SUM_TOTAL") IsNot DBNull.Value Then t_sum_total += Convert.ToDecimal(dr("SUM_TOTAL"))
        Next

        ' The total row is recognised later by its position as the last row, not by its null TIPO,
        ' so a type group with a null TIPO is not mistaken for it.
        Dim dr_total As DataRow = dt1.NewRow
        dr_total("TIPO") = DBNull.Value
        dr_total("DESCRIPCION") = "TOTAL"
        dr_total("SUM_NETO") = Format(t_sum_neto, "###,###,##0.00")
        dr_total("SUM_IVA") = Format(t_sum_iva, "###,###,##0.00")
        dr_total("SUM_TOTAL") = Format(t_sum_total, "###,###,##0.00")
        ' Adding to the bound table after binding makes the grid show this row last, and both the
        ' colouring below and RowEnter depend on that.
        dt1.Rows.Add(dr_total)

        ' DESABILITA ORDENAR LAS COLUMNAS 
        For Each dgc As DataGridViewColumn In dg1.Columns
            ' Sorting is blocked so the total row cannot move away from the last position.
            dgc.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' PINTA EL ULTIMO RENGLON CON LOS COLORES DE TOTAL 
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL

        ' SELECCIONA LA PRIMERA FILA 
        dg1.CurrentCell = dg1.Rows(0).Cells(1)

    End Sub
    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter

        '---------------------------------------------------------------------------------------------------------
        ' LIMPIA EL GRID 2 
        '---------------------------------------------------------------------------------------------------------
        dt2.Rows.Clear()

        '---------------------------------------------------------------------------------------------------------
        ' CARGA EL DG2 SEGUN DG1 
        '---------------------------------------------------------------------------------------------------------
        If dg1.Rows.Count > 1 Then  ' AL MENOS UN DATO
            ' The last index is the total row, which has no items of its own.
            If e.RowIndex < dg1.Rows.Count - 1 Then  ' SI NO ES ULTIMA, ES TOTAL 
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                    cn.Open()

                    Dim sql As String

                    ' When the selected TIPO is null, CAST(@TIPO_DEBITO_FISCAL_IVA AS INT) IS NULL
                    ' is true, and the NOT EXISTS branch returns every item whose type, null or
                    ' not, has no match in the types table. This is the same set that the LEFT
                    ' JOIN grouped under the null row in Load.
                    sql = "
               SELECT  
               LI_VENTAS_FACTURAS_ITEMS.CODIGO,  
               LI_VENTAS_FACTURAS_ITEMS.DESCRIPCION,  
               LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO AS IMPORTE_NETO,  
               LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA,  
               LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA AS IMPORTE_TOTAL,  
               LI_VENTAS_FACTURAS.FECHA,  
               LI_VENTAS_FACTURAS.LETRA,  
               LI_VENTAS_FACTURAS.NUMERO1,  
               LI_VENTAS_FACTURAS.NUMERO2,  
               LI_VENTAS_FACTURAS.NOMBRE,  
               LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_TIPO_COMPROBANTE  
               FROM LI_VENTAS_FACTURAS_ITEMS  
               INNER JOIN 
               LI_VENTAS_FACTURAS ON 
               LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
               LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO  
               LEFT JOIN 
               LI_TIPOS_COMPROBANTE ON 
               LI_TIPOS_COMPROBANTE.TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE  
               WHERE  
               LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT AND  
               (LI_VENTAS_FACTURAS_ITEMS.TIPO_DEBITO_FISCAL_IVA = @TIPO_DEBITO_FISCAL_IVA OR  
               (CAST(@TIPO_DEBITO_FISCAL_IVA AS INT) IS NULL AND NOT EXISTS (SELECT 1 FROM LI_TIPOS_DEBITO_FISCAL_IVA WHERE LI_TIPOS_DEBITO_FISCAL_IVA.TIPO = LI_VENTAS_FACTURAS_ITEMS.TIPO_DEBITO_FISCAL_IVA))) AND  
               LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND  
               LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA 
               ORDER BY LI_VENTAS_FACTURAS.FECHA"

                    Using da As New SqlClient.SqlDataAdapter(sql, cn)
                        da.SelectCommand.Parameters.AddWithValue("REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The type comes from the dgc1Tipo cell of the entered row, so the null
                        ' group passes DBNull and takes the NOT EXISTS branch of the query.
                        da.SelectCommand.Parameters.AddWithValue("@TIPO_DEBITO_FISCAL_IVA", dg1.Rows(e.RowIndex).Cells(dgc1Tipo.Name).Value)
                        ' The dates go as eight-digit year-month-day text, a form that SQL Server
                        ' reads as a date whatever the language setting.
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(PARAMETRO_FECHA_DESDE, "yyyyMMdd"))
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(PARAMETRO_FECHA_HASTA, "yyyyMMdd"))

                        dt2.Rows.Clear()
                        da.Fill(dt2)

                        dg2.AutoGenerateColumns = False
                        dg2.DataSource = dt2

                    End Using
                End Using
            End If  ' SI NO ES ULTIMA, ES TOTAL 
        End If  ' AL MENOS UN DATO
    End Sub
    Private Sub frmLI_Listados_movimientos_ventas_facturas_por_tipo_debito_fiscal_pantalla_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without any confirmation.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
