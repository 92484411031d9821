' Shows a monthly IIBB sales summary for one year and month, with the invoice items behind the
' selected summary row. On load it takes the summary table from oDDJJIIBB and binds it to dg1. It
' then totals net and tax over rows with a nonzero activity and subtracts the perceptions suffered
' to get the amount to pay. Entering a dg1 row runs RowEnter, which refills dt2 from a
' parameterized SQL Server query for that row's activity and condition type. PARAMETRO_ANIO and
' PARAMETRO_MES must be set before the form loads, because Load, RowEnter and printing all read
' them.
Imports System.Windows.Forms
Imports GalteMex
Public Class frmListados_movimientos_ddjj_iibb_facturacion

    ''' <summary>
    ''' Period the form works on; RowEnter builds its date range from these, and the print button
    ''' passes them to the report builders.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short

    ''' <summary>
    ''' Load replaces this instance with the table returned by oDDJJIIBB, so the initial empty table
    ''' is never shown.
    ''' </summary>
    Dim dtRESUMEN As New DataSetLI_Listados_ddjj_iibb_facturacion.RESUMENDataTable
    Dim bsRESUMEN As New BindingSource

    ''' <summary>
    ''' Untyped table whose columns come from the first Fill; each RowEnter clears its rows but
    ''' keeps those columns.
    ''' </summary>
    Dim dt2 As New DataTable
    Dim bs2 As New BindingSource

    Public Sub New()
        InitializeComponent()

        ' Only the designer's columns are shown, matched to dt2 by their DataPropertyName.
        dg2.AutoGenerateColumns = False
        bs2.DataSource = dt2
    End Sub

    Private Sub frmListados_movimientos_ddjj_iibb_facturacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtRESUMEN = oDDJJIIBB.DATATABLE_RESUMEN(PARAMETRO_ANIO, PARAMETRO_MES)

        dg1.AutoGenerateColumns = False
        bsRESUMEN.DataSource = dtRESUMEN
        dg1.DataSource = bsRESUMEN

        Dim impuesto As Decimal = 0
        Dim neto As Decimal = 0
        For Each r As DataRow In dtRESUMEN.Rows
            ' Zero-activity rows are left out of the sums: activity rows with tax 30 and 20 plus a
            ' row with activity 0 give a tax total of 50.
            If CInt(r("REGISTRO_ACTIVIDAD")) <> 0 Then
                neto += CType(r("TOTAL_NETO"), Decimal)
                impuesto += CType(r("TOTAL_IMPUESTO"), Decimal)
            End If

        Next r
        txtImporte_neto.Text = Format(neto, "###,###,##0.00")
        txtImporte_impuesto.Text = Format(impuesto, "###,###,##0.00")

        Dim percepciones_sufridas As Decimal = 0
        Dim dtPERCEPCIONES_SUFRIDAS As DataTable = oDDJJIIBB.DATATABLE_PERCEPCIONES_SUFRIDAS(PARAMETRO_ANIO, PARAMETRO_MES)
        For Each r As DataRow In dtPERCEPCIONES_SUFRIDAS.Rows
            percepciones_sufridas += CType(r("IMPORTE_PERCEPCION_IIBB"), Decimal)
        Next r
        txtImporte_percepciones_sufridas.Text = Format(percepciones_sufridas, "###,###,##0.00")

        ' Tax minus perceptions: 50 - 12 shows 38, and the result goes negative when perceptions
        ' exceed the tax.
        txtImporte_a_ingresar.Text = Format(impuesto - percepciones_sufridas, "###,###,##0.00")

        For Each col As DataGridViewColumn In dg1.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next col

        ' The last grid row is painted as the total row, which requires dtRESUMEN to have at least
        ' one row; with none the index is -1 and out of range.
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL

        ' Setting the current cell on row 0 raises RowEnter, so the detail grid opens filled for
        ' the first summary row.
        dg1.CurrentCell = dg1.Rows(0).Cells("dgc1Descripcion")

    End Sub

    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter

        ' Clearing first means that a row which returns early leaves an empty detail grid and a
        ' bare count label.
        dt2.Rows.Clear()
        RegistrosToolStripStatusLabel.Text = "REGISTROS:"

        ' The last row is the total row and has no detail, so only indexes 0 to Count - 2 go on to
        ' the query.
        If dg1.Rows.Count <= 1 OrElse e.RowIndex > dg1.Rows.Count - 2 Then Return

        Dim registro_actividad As Integer = dg1.Rows(e.RowIndex).Cells("dgc1Registro_actividad").Value
        ' The cell value is converted implicitly to the enum and is later sent as the
        ' @TIPO_CONDICION_IIBB parameter.
        Dim tipo_condicion_iibb As LI_TiposCondicionIIBBENUM = dg1.Rows(e.RowIndex).Cells("dgc1Tipo_condicion_iibb").Value

        If dg1.Rows.Count <= 1 OrElse e.RowIndex >= dg1.Rows.Count - 1 Then Exit Sub

        'DETALLE
        Dim SQL_2 As String = "SELECT LI_TIPOS_COMPROBANTE.DESCRIPCION AS DESCRIPCION_TIPO_COMPROBANTE, " & _
                                    "LI_VENTAS_FACTURAS.FECHA, " & _
                                    "LI_VENTAS_FACTURAS.NUMERO1, " & _
                                    "LI_VENTAS_FACTURAS.NUMERO2, " & _
                                    "LI_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, " & _
                                    "LI_VENTAS_FACTURAS.NUMERO_DOCUMENTO, " & _
                                    "LI_VENTAS_FACTURAS.NOMBRE, " & _
                                    "LI_TIPOS_CONDICION_IIBB.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IIBB, " & _
                                    "LI_VENTAS_FACTURAS_ITEMS.CODIGO, LI_VENTAS_FACTURAS_ITEMS.DESCRIPCION, " & _
                                    "LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO AS IMPORTE_VENTA, " & _
                                    "CASE WHEN LI_VENTAS_FACTURAS.TIPO_CONDICION_IIBB = @INSCRIPTO THEN LI_PERIODOS_ACTIVIDADES.PORCENTAJE_IIBB_INSCRIPTO Else LI_PERIODOS_ACTIVIDADES.PORCENTAJE_IIBB_OTRO End As PORCENTAJE_INGRESOS_BRUTOS, " & _
                                    "(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO) * (CASE WHEN LI_VENTAS_FACTURAS.TIPO_CONDICION_IIBB = @INSCRIPTO THEN LI_PERIODOS_ACTIVIDADES.PORCENTAJE_IIBB_INSCRIPTO ELSE LI_PERIODOS_ACTIVIDADES.PORCENTAJE_IIBB_OTRO END) / 100 AS IMPORTE_IMPUESTO " & _
                               "FROM LI_VENTAS_FACTURAS_ITEMS " & _
                                "INNER JOIN LI_VENTAS_FACTURAS ON LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT And LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO " & _
                                "LEFT JOIN LI_TABLA_ACTIVIDADES ON LI_TABLA_ACTIVIDADES.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT And LI_TABLA_ACTIVIDADES.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_ACTIVIDAD " & _
                                "LEFT JOIN LI_PERIODOS_ACTIVIDADES ON LI_PERIODOS_ACTIVIDADES.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT And LI_PERIODOS_ACTIVIDADES.ANIO = LI_VENTAS_FACTURAS.ANIO And LI_PERIODOS_ACTIVIDADES.MES = LI_VENTAS_FACTURAS.MES And LI_PERIODOS_ACTIVIDADES.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_ACTIVIDAD " & _
                                "INNER JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE " & _
                                "INNER JOIN LI_TIPOS_DOCUMENTO ON LI_TIPOS_DOCUMENTO.TIPO = LI_VENTAS_FACTURAS.TIPO_DOCUMENTO " & _
                                "LEFT JOIN LI_TIPOS_CONDICION_IIBB ON LI_TIPOS_CONDICION_IIBB.TIPO = LI_VENTAS_FACTURAS.TIPO_CONDICION_IIBB " & _
                                "WHERE " & _
                                      "LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                      "AND LI_VENTAS_FACTURAS.ANULADO = 0 And LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA " & _
                                      "AND LI_VENTAS_FACTURAS_ITEMS.REGISTRO_ACTIVIDAD = @CODIGO_ACTIVIDAD " & _
                                      "AND LI_VENTAS_FACTURAS.TIPO_CONDICION_IIBB = @TIPO_CONDICION_IIBB " & _
                               "ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.NUMERO2"

        ' A new connection is opened for each row entered, and the Using blocks close it even when
        ' Fill throws.
        Using Cn2 As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            Cn2.Open()

            Using cmd2 As New SqlClient.SqlDataAdapter(SQL_2, Cn2)
                cmd2.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The CASE in the query uses this to choose the inscribed rate or the other rate;
                ' tax is sale amount × rate / 100, so 1000 at 3.5 gives 35.
                cmd2.SelectCommand.Parameters.AddWithValue("@INSCRIPTO", LI_TiposCondicionIIBBENUM.INSCRIPTO)
                ' The range runs from the first day of the month to day 0 of the next month, which
                ' is the last day: month 4 ends on April 30, and month 12 rolls month 13 back to
                ' December 31.
                cmd2.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", DateSerial(PARAMETRO_ANIO, PARAMETRO_MES, 1))
                cmd2.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", DateSerial(PARAMETRO_ANIO, PARAMETRO_MES + 1, 0))
                cmd2.SelectCommand.Parameters.AddWithValue("@CODIGO_ACTIVIDAD", registro_actividad)
                cmd2.SelectCommand.Parameters.AddWithValue("@TIPO_CONDICION_IIBB", tipo_condicion_iibb)
                ' Fill adds rows to dt2, and bs2 already wraps dt2, so binding dg2 to bs2 shows
                ' them.
                cmd2.Fill(dt2)
                dg2.DataSource = bs2

                RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dt2.Rows.Count.ToString
                Return
            End Using
        End Using
    End Sub

    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        ' Both reports use the same period; the detailed one is given True and the summary one
        ' False, and each goes to its own viewer control.
        frmReportesViewerConResumen.crv1.ReportSource = oDDJJIIBB.CREATE_REPORT_IIBB_DETALLADO(PARAMETRO_ANIO, PARAMETRO_MES, True)
        frmReportesViewerConResumen.crv2.ReportSource = oDDJJIIBB.CREATE_REPORT_IIBB_RESUMIDO(PARAMETRO_ANIO, PARAMETRO_MES, False)
        frmReportesViewerConResumen.Text = Me.Text
        ' Uses the project's default instance of the viewer form, so its two viewer controls are
        ' set before it is shown.
        frmReportesViewerConResumen.Show()

    End Sub


    ''' <summary>
    ''' Both the button and the toolbar item simply close the form.
    ''' </summary>
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
End Class
