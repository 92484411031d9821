' Builds four fixed-width text files of purchase and sales vouchers for one period from SQL Server
' invoice tables. GRABAR_ARCHIVOS_TXT runs four generators in a fixed order, each filling one of
' the shared typed DataTables: sales vouchers, then sales rate lines read back from the sales
' voucher table, then purchase vouchers, then purchase rate lines read back from the purchase
' voucher table. Only after all four succeed does GrabarArchivosSalida write the tables as ASCII
' files into the chosen folder, one line per row. PB must be assigned before a run, because each
' generator sets its Maximum and Value.
Imports System.IO
Imports GalteMex
Imports System.Text
Public Class oListadosDDJJRG3685

  ''' <summary>
  ''' Shared by all four generators. Each one sets Maximum to the number of rows it walks and sets
  ''' Value to c + 1 after each row, so the bar restarts for every step.
  ''' </summary>
  Public Shared PB As ToolStripProgressBar
  Public Shared ProcesoToolStripStatusLabel3 As ToolStripStatusLabel

  ''' <summary>
  ''' These tables keep their content between calls. Each generator clears its own table first, and
  ''' the rate generators read the voucher tables filled by the earlier steps.
  ''' </summary>
  Public Shared dtREGINFO_CV_VENTAS_CBTE As New DataSetREGINFO_VENTAS_3685.REGINFO_CV_VENTAS_CBTEDataTable
  Public Shared dtREGINFO_CV_VENTAS_ALICUOTAS As New DataSetREGINFO_VENTAS_3685.REGINFO_CV_VENTAS_ALICUOTASDataTable
  Public Shared dtREGINFO_CV_COMPRAS_CBTE As New DataSetREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTEDataTable
  Public Shared dtREGINFO_CV_COMPRAS_ALICUOTAS As New DataSetREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTASDataTable

  ''' <summary>
  ''' Runs the steps in order and stops at the first failure. The order matters because the rate
  ''' steps iterate over the voucher rows built just before them and reuse their REGISTRO, SIGNO and
  ''' RENGLON.
  ''' </summary>
  Public Shared Sub GRABAR_ARCHIVOS_TXT(periodo As String, CarpetaDestino As String)

    '------------------------------
    'dtREGINFO_CV_VENTAS_CBTE
    '------------------------------

    frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas.ProcesoToolStripStatusLabel3.Text = "Comprobantes de venta ...."
    ' Refresh repaints the form so the new status text shows while the next step runs.
    frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas.Refresh()
    Try
      ' When a generator throws, the error is reported and the sub exits before
      ' GrabarArchivosSalida runs, so a failed run writes no files.
      GenerarREGINFO_CV_VENTAS_CBTE(periodo)
    Catch ex As Exception
      Melrilia_Logger.Module1.MostrarExepcion("Error durante el proceso de comprobantes de ventas (REGINFO_CV_VENTAS_CBTE)", "Grabar archivo TXT de Regimen de información", ex, "")
      Exit Sub
    End Try
    frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas.ProcesoToolStripStatusLabel3.Text = "Alícuotas de venta ...."
    frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas.Refresh()
    '------------------------------
    'dtREGINFO_CV_VENTAS_ALICUOTAS
    '------------------------------
    Try
      GenerarREGINFO_CV_VENTAS_ALICUOTAS(periodo)
    Catch ex As Exception
      Melrilia_Logger.Module1.MostrarExepcion("Error durante el proceso de comprobantes de ventas (REGINFO_CV_VENTAS_ALICUOTAS)", "Grabar archivo TXT de Regimen de información", ex, "")
      Exit Sub
    End Try
    'dtREGINFO_CV_COMPRAS_CBTE

    frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas.ProcesoToolStripStatusLabel3.Text = "Comprobantes de compra ...."
    frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas.Refresh()
    Try
      GenerarREGINFO_CV_COMPRAS_CBTE(periodo)
    Catch ex As Exception
      Melrilia_Logger.Module1.MostrarExepcion("Error durante el proceso de comprobantes de ventas (REGINFO_CV_COMPRAS_CBTE)", "Grabar archivo TXT de Regimen de información", ex, "")
      Exit Sub
    End Try

    'dtREGINFO_CV_COMPRAS_ALICUOTAS

    frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas.ProcesoToolStripStatusLabel3.Text = "Alícuotas de compra ...."
    frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas.Refresh()
    Try
      ' Purchase rate lines are built only for purchase vouchers whose rate count is above zero.
      GenerarREGINFO_CV_COMPRS_ALICUOTAS(periodo)
    Catch ex As Exception
      Melrilia_Logger.Module1.MostrarExepcion("Error durante el proceso de comprobantes de ventas (REGINFO_CV_COMPRS_ALICUOTAS)", "Grabar archivo TXT de Regimen de información", ex, "")
      Exit Sub
    End Try

    frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas.ProcesoToolStripStatusLabel3.Text = "Grabando ..."
    frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas.Refresh()
    ' Not wrapped in Try, so an I/O error while writing propagates to the caller. Files already
    ' written by then stay on disk.
    GrabarArchivosSalida(CarpetaDestino)

    ' Clears the status text once all four files are written.
    frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas.ProcesoToolStripStatusLabel3.Text = ""
    frmListados_DDJJ_RG3685_regimen_informativo_compras_y_ventas.Refresh()

  End Sub

  ''' <summary>
  ''' Reads the non-cancelled sales invoices of the period, ordered by date, point of sale, voucher
  ''' type and number. It adds one REGINFO_CV_VENTAS_CBTE row per invoice, with amounts signed by
  ''' SIGNO, an operation code and a count of distinct VAT percentages.
  ''' </summary>
  Private Shared Sub GenerarREGINFO_CV_VENTAS_CBTE(ByVal periodo As String)
    dtREGINFO_CV_VENTAS_CBTE.Rows.Clear()

    Dim AfipComprobanteDatos As New DataTable

    ' The period filter applies to FECHA through YEAR and MONTH, with the values taken apart from
    ' the periodo string by GetAnioPeriodo and GetMesPeriodo.
    Dim SQL As String = oLI_VENTAS_FACTURAS.SQL &
                        " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT" &
                        " AND YEAR(LI_VENTAS_FACTURAS.FECHA)= @ANIO" &
                        " AND MONTH(LI_VENTAS_FACTURAS.FECHA) = @MES" &
                        " AND LI_VENTAS_FACTURAS.ANULADO = 0" &
                        " ORDER BY " &
                        " LI_VENTAS_FACTURAS.FECHA, " &
                        " LI_VENTAS_FACTURAS.NUMERO1, " &
                        " LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, " &
                        " LI_VENTAS_FACTURAS.NUMERO2"

    Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
      da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(periodo)))
      da.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(periodo)))
      da.Fill(AfipComprobanteDatos)
    End Using

    Dim dr As DataRow
    Dim c As Integer

    ' With zero invoices, Maximum becomes 0 and the loop never runs.
    PB.Maximum = AfipComprobanteDatos.Rows.Count
    ' This single open connection serves the per-invoice COUNT command below. The percentage query
    ' inside the loop opens its own connection from the connection string instead.
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()

      For c = 0 To AfipComprobanteDatos.Rows.Count - 1

        dr = AfipComprobanteDatos.Rows(c)

        Dim row As DataSetREGINFO_VENTAS_3685.REGINFO_CV_VENTAS_CBTERow = Nothing
        Dim tablaPorcentajes As New DataTable
        Dim signo As Integer

        ' SIGNO multiplies every amount on the row. For example, IMPORTE_TOTAL 1210 with SIGNO -1
        ' is stored as -1210.
        signo = dr("SIGNO")
        row = dtREGINFO_CV_VENTAS_CBTE.NewREGINFO_CV_VENTAS_CBTERow
        row.REGISTRO = dr("REGISTRO")

        row.SIGNO = dr("SIGNO")

        row.LETRA = dr("LETRA").ToString

        row.FECHA_COMPROBANTE = dr("fecha")

        row.TIPO_COMPROBANTE_CP = dr("TIPO_COMPROBANTE")
        If Not dr("TIPO_COMPROBANTE_AFIP") Is DBNull.Value Then
          row.CODIGO_COMPROBANTE_AFIP = dr("TIPO_COMPROBANTE_AFIP")
        Else
          ' Short.MinValue is stored when the invoice has no TIPO_COMPROBANTE_AFIP value, so the
          ' typed column never receives DBNull.
          row.CODIGO_COMPROBANTE_AFIP = Short.MinValue
        End If

        row.PUNTO_VENTA = dr("NUMERO1")
        row.NUMERO = dr("NUMERO2")
        ' Each invoice is reported as a range of one, so the from and to numbers are both NUMERO2.
        row.NUMERO_HASTA = dr("NUMERO2")

        row.TIPO_DOCUMENTO_CP = dr("TIPO_DOCUMENTO")
        row.CODIGO_DOCUMENTO_AFIP = dr("TIPO_DOCUMENTO_AFIP")

        row.NUMERO_DOCUMENTO = dr("NUMERO_DOCUMENTO").ToString
        row.NOMBRE = dr("NOMBRE").ToString
        row.IMPORTE_TOTAL = CDec(dr("IMPORTE_TOTAL")) * signo
        row.IMPORTE_CONCEPTOS_NO_GRAVADOS = CDec(dr("importe_no_gravado")) * signo

        row.PERCEPCION_NO_CATEGORIAZADOS = CDec(dr("importe_percepcion_iva_no_categorizado")) * signo
        row.PERCEPCION_IMPUESTO_NACIONAL = CDec(dr("importe_percepcion_iva")) * signo

        row.IMPORTE_EXENTO = CDec(dr("importe_exento")) * signo
        row.PERCEPCION_INGRESOS_BRUTOS = CDec(dr("importe_percepcion_iibb")) * signo
        row.PERCEPCION_IMPUESTO_MUNICIPAL = CDec(dr("importe_percepcion_municipal")) * signo
        row.IMPUESTOS_INTERNOS = CDec(dr("importe_impuestos_internos")) * signo
        row.CODIGO_MONEDA = "PES"
        row.TIPO_CAMBIO = 1
        row.CANTIDAD_ALICUITAS_IVA = 0

        row.CODIGO_OPERACION = " "
        row.OTROS_TRIBUTOS = CDec(dr("IMPORTE_OTROS_TRIBUTOS")) * signo
        ' A null FECHA_VENCE is stored as Nothing. GrabarArchivosSalida compares against that same
        ' value to choose how to write field 22.
        If Not dr("FECHA_VENCE") Is DBNull.Value Then
          row.FECHA_VENCIMIENTO_PAGO = dr("FECHA_VENCE")
        Else
          row.FECHA_VENCIMIENTO_PAGO = Nothing
        End If


        '-----------------------------------------------
        If dr("LETRA").ToString <> "C" Then

          ' Lists the distinct TIPO_PORCENTAJE_IVA values among the invoice items. For LETRA "C"
          ' the query is skipped and the table stays empty, so the loop below leaves
          ' CODIGO_OPERACION as a space.
          SQL = vbCrLf &
           " SELECT " & vbCrLf &
           " TIPO_PORCENTAJE_IVA" & vbCrLf &
           " FROM" & vbCrLf &
           " LI_VENTAS_FACTURAS_ITEMS" & vbCrLf &
           " WHERE " & vbCrLf &
           " REGISTRO_CUIT = @REGISTRO_CUIT AND" & vbCrLf &
           " REGISTRO = @REGISTRO " & vbCrLf &
           " GROUP BY TIPO_PORCENTAJE_IVA" & vbCrLf

          Using dap As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            dap.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            dap.SelectCommand.Parameters.AddWithValue("@REGISTRO", row.REGISTRO)
            dap.Fill(tablaPorcentajes)
          End Using
        Else
          tablaPorcentajes.Rows.Clear()

        End If
        '-----------------------------------------------

        row.CODIGO_OPERACION = " "


        ' For any letter other than "E", the first returned percentage type that is Exento,
        ' No_Gravado or P2100 sets the code to "E", "N" or "A". Other types are passed over, and
        ' if none match the code stays a space. LETRA "E" always gets "X".
        If dr("LETRA").ToString <> "E" Then
          For P = 0 To tablaPorcentajes.Rows.Count - 1
            Select Case CType(tablaPorcentajes.Rows(P).Item("TIPO_PORCENTAJE_IVA"), mLI_TIPOS.LI_TiposPorcentajeIVAENUM)
              Case mLI_TIPOS.LI_TiposPorcentajeIVAENUM.Exento
                row.CODIGO_OPERACION = "E"
                Exit For
              Case mLI_TIPOS.LI_TiposPorcentajeIVAENUM.No_Gravado
                row.CODIGO_OPERACION = "N"
                Exit For
              Case mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100
                row.CODIGO_OPERACION = "A"
                Exit For
            End Select

          Next

        Else
          row.CODIGO_OPERACION = "X"

        End If

        Dim C_ALICUOTAS As Integer = 0

        ' Counts distinct PORCENTAJE_IVA values across the invoice items, whatever the letter. For
        ' example, items at two rates plus one at zero give 3. This becomes field 19 of the sales
        ' voucher line.
        Using CD As New SqlClient.SqlCommand("SELECT COUNT(DISTINCT PORCENTAJE_IVA) " & vbCrLf &
                                    " FROM LI_VENTAS_FACTURAS_ITEMS " & vbCrLf &
                                    " WHERE " & vbCrLf &
                                    " REGISTRO_CUIT = @REGISTRO_CUIT AND " & vbCrLf &
                                    " REGISTRO = @REGISTRO", cn)
          CD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
          CD.Parameters.AddWithValue("@REGISTRO", row.REGISTRO)
          C_ALICUOTAS = CD.ExecuteScalar
        End Using
        row.CANTIDAD_ALICUITAS_IVA = C_ALICUOTAS
        ' RENGLON numbers the voucher rows from 1 in query order. The rate rows copy it to tie
        ' each one back to its voucher.
        row.RENGLON = c + 1

        dtREGINFO_CV_VENTAS_CBTE.AddREGINFO_CV_VENTAS_CBTERow(row)
        PB.Value = c + 1
      Next
    End Using
  End Sub

  ''' <summary>
  ''' Builds the sales rate lines by walking the REGINFO_CV_VENTAS_CBTE rows already generated. It
  ''' needs GenerarREGINFO_CV_VENTAS_CBTE to have run first, otherwise it produces nothing. Each
  ''' voucher gets one output row per rate-code group of its items.
  ''' </summary>
  Private Shared Sub GenerarREGINFO_CV_VENTAS_ALICUOTAS(ByVal periodo As String)
    Dim SQL As String
    Dim dr As DataRow
    dtREGINFO_CV_VENTAS_ALICUOTAS.Rows.Clear()
    Dim dt As New DataTable

    PB.Maximum = dtREGINFO_CV_VENTAS_CBTE.Rows.Count
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()

      ' Unlike the purchase step, this loop does not test CANTIDAD_ALICUITAS_IVA, so a voucher
      ' with no items simply yields no rate rows.
      For c = 0 To dtREGINFO_CV_VENTAS_CBTE.Count - 1

        Dim rRE_VEN_CBTE As DataSetREGINFO_VENTAS_3685.REGINFO_CV_VENTAS_CBTERow = dtREGINFO_CV_VENTAS_CBTE(c)

        Dim signo As Integer = rRE_VEN_CBTE.SIGNO
        Dim tb As New DataTable
        ' Groups the voucher's items by rate code. Items with a nonzero PORCENTAJE_IVA use
        ' TIPO_AFIP from the joined percentage type, and zero-percent items are grouped under the
        ' literal code 3. The LEFT JOIN keeps items with no matching type, and their code comes
        ' back null.
        SQL = "SELECT " &
              "CASE WHEN LI_VENTAS_FACTURAS_ITEMS.PORCENTAJE_IVA <> 0 THEN LI_TIPOS_PORCENTAJE_IVA.TIPO_AFIP ELSE " & CByte(3) & " END AS CODIGO_ALICUOTA_IVA, " &
              "SUM(IMPORTE_GRAVADO) AS SUMA_IMPORTE_GRAVADO, " &
              "SUM(IMPORTE_EXENTO) AS SUMA_IMPORTE_EXENTO, " &
              "SUM(IMPORTE_NO_GRAVADO) AS SUMA_IMPORTE_NO_GRAVADO, " &
              "SUM(IMPORTE_IVA) AS SUMA_IMPORTE_IVA, " &
              "SUM(IMPORTE_TOTAL) AS SUMA_IMPORTE_TOTAL" &
              " FROM LI_VENTAS_FACTURAS_ITEMS" &
              " LEFT JOIN LI_TIPOS_PORCENTAJE_IVA ON LI_TIPOS_PORCENTAJE_IVA.TIPO = LI_VENTAS_FACTURAS_ITEMS.TIPO_PORCENTAJE_IVA" &
              " WHERE" &
              " LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT " &
              " AND LI_VENTAS_FACTURAS_ITEMS.REGISTRO = @REGISTRO" &
              " GROUP BY CASE WHEN LI_VENTAS_FACTURAS_ITEMS.PORCENTAJE_IVA <> 0 THEN LI_TIPOS_PORCENTAJE_IVA.TIPO_AFIP ELSE " & CByte(3) & " END"

        Using da As New SqlClient.SqlDataAdapter(SQL, cn)
          da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
          da.SelectCommand.Parameters.AddWithValue("@REGISTRO", rRE_VEN_CBTE.REGISTRO)
          da.Fill(tb)
        End Using
        Dim row As DataSetREGINFO_VENTAS_3685.REGINFO_CV_VENTAS_ALICUOTASRow
        For X = 0 To tb.Rows.Count - 1

          row = dtREGINFO_CV_VENTAS_ALICUOTAS.NewREGINFO_CV_VENTAS_ALICUOTASRow
          row.TIPO_COMPROBANTE_CP = rRE_VEN_CBTE.TIPO_COMPROBANTE_CP
          row.CODIGO_COMPROBANTE_AFIP = rRE_VEN_CBTE.CODIGO_COMPROBANTE_AFIP

          row.PUNTO_VENTA = rRE_VEN_CBTE.PUNTO_VENTA 'DDJJ Reitero
          row.NUMERO = rRE_VEN_CBTE.NUMERO 'DDJJ Reitero
          ' Only the summed taxed amount and the summed VAT are kept. Both take the voucher's
          ' sign, so a voucher with SIGNO -1 and 1000 taxed at one rate stores -1000.
          row.IMPORTE_NETO_GRAVADO = CDec(tb.Rows(X).Item("SUMA_IMPORTE_GRAVADO")) * signo
          If Not tb.Rows(X).Item("CODIGO_ALICUOTA_IVA") Is DBNull.Value Then
            row.CODIGO_ALICUOTA_IVA = tb.Rows(X).Item("CODIGO_ALICUOTA_IVA")
          Else
            ' 99 stands in when the grouped rate code is null, which happens when the item's
            ' TIPO_PORCENTAJE_IVA has no row in LI_TIPOS_PORCENTAJE_IVA.
            row.CODIGO_ALICUOTA_IVA = 99
          End If
          row.IMPUESTO_LIQUIDADO = CDec(tb.Rows(X).Item("SUMA_IMPORTE_IVA")) * signo
          row.RENGLON = rRE_VEN_CBTE.RENGLON
          dtREGINFO_CV_VENTAS_ALICUOTAS.Rows.Add(row)
        Next
        PB.Value = c + 1

      Next

    End Using

  End Sub

  ''' <summary>
  ''' Reads the non-cancelled purchase invoices whose FECHA_CONTABLE falls in the period, so the
  ''' month is decided by the accounting date even though rows are ordered by FECHA. It adds one
  ''' REGINFO_CV_COMPRAS_CBTE row per invoice with signed amounts, broker data, an operation code
  ''' and a rate count.
  ''' </summary>
  Private Shared Sub GenerarREGINFO_CV_COMPRAS_CBTE(ByVal periodo As String)
    Dim SQL As String
    Dim dr As DataRow

    dtREGINFO_CV_COMPRAS_CBTE.Rows.Clear()
    Dim dtComprasCBTE As New DataTable

    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()

      SQL = oLI_COMPRAS_FACTURAS.SQL &
         " 
         WHERE 
         LI_COMPRAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
         ANULADO = 0 AND 
         YEAR(LI_COMPRAS_FACTURAS.FECHA_CONTABLE) = @ANIO AND 
         MONTH(LI_COMPRAS_FACTURAS.FECHA_CONTABLE) = @MES 
         ORDER BY 
         LI_COMPRAS_FACTURAS.FECHA, 
         LI_COMPRAS_FACTURAS.TIPO_DOCUMENTO, 
         LI_COMPRAS_FACTURAS.NUMERO_DOCUMENTO, 
         LI_COMPRAS_FACTURAS.NUMERO1, 
         LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE, 
         LI_COMPRAS_FACTURAS.NUMERO2"

      Using DapComprasCBTE As New SqlClient.SqlDataAdapter(SQL, cn)
        DapComprasCBTE.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        ' Unlike the sales query, year and month are passed without CInt and go through
        ' AddWithValue as whatever type GetAnioPeriodo and GetMesPeriodo return.
        DapComprasCBTE.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(periodo))
        DapComprasCBTE.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(periodo))
        DapComprasCBTE.Fill(dtComprasCBTE)
      End Using

      PB.Maximum = dtComprasCBTE.Rows.Count


      For c = 0 To dtComprasCBTE.Rows.Count - 1

        dr = dtComprasCBTE.Rows(c)
        Dim row As DataSetREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTERow = Nothing
        Dim signo As Integer = dr("SIGNO")

        row = dtREGINFO_CV_COMPRAS_CBTE.NewREGINFO_CV_COMPRAS_CBTERow

        row.REGISTRO = dr("REGISTRO")
        row.SIGNO = dr("SIGNO")

        row.FECHA = dr("FECHA")

        row.TIPO_COMPROBANTE_CP = dr("TIPO_COMPROBANTE")
        row.CODIGO_COMPROBANTE_AFIP = dr("TIPO_COMPROBANTE_AFIP")

        row.LETRA = dr("LETRA").ToString

        row.PUNTO_VENTA = dr("numero1")
        row.NUMERO = dr("numero2")
        ' Field 5 is written as this empty string padded to 16 spaces.
        row.DESPACHO_IMPORTACION = "" '(Dejar espacios)

        row.TIPO_DOCUMENTO_CP = dr("TIPO_DOCUMENTO")
        row.CODIGO_DOCUMENTO_AFIP = dr("TIPO_DOCUMENTO_AFIP")
        row.NUMERO_DOCUMENTO = dr("NUMERO_DOCUMENTO").ToString
        row.NOMBRE = dr("NOMBRE").ToString
        row.IMPORTE_TOTAL = CDec(dr("IMPORTE_TOTAL")) * signo
        row.IMPORTE_CONCEPTOS_NO_GRAVADOS = CDec(dr("importe_no_gravado")) * signo
        row.IMPORTE_EXENTO = CDec(dr("importe_exento")) * signo

        ' VAT perception and VAT payment on account are merged into one field. For example, 100
        ' plus 20 with SIGNO -1 gives -120.
        row.PERCEPCION_IVA = (CDec(dr("importe_percepcion_iva")) + CDec(dr("IMPORTE_PAGO_A_CUENTA_IVA"))) * signo
        row.PERCEPCION_IMPUESTO_NACIONAL = CDec(dr("importe_percepcion_nacional")) * signo
        row.PERCEPCION_INGRESOS_BRUTOS = CDec(dr("importe_percepcion_iibb")) * signo
        row.PERCEPCION_IMPUESTO_MUNICIPAL = CDec(dr("importe_percepcion_municipal")) * signo
        row.IMPUESTOS_INTERNOS = CDec(dr("importe_impuestos_internos")) * signo
        row.CODIGO_MONEDA = "PES"
        row.TIPO_CAMBIO = 1
        row.CANTIDAD_ALICUITAS_IVA = 0

        row.CODIGO_OPERACION = ""



        ' The computable VAT credit is read directly from the invoice and signed like the other
        ' amounts.
        row.CREDITO_FISCAL_COMPUTABLE = CDec(dr("IMPORTE_IVA_COMPUTABLE")) * signo
        row.OTROS_TRIBUTOS = CDec(dr("IMPORTE_OTROS_TRIBUTOS")) * signo
        row.CUIT_EMISIOR_CORREDOR = dr("CUIT_CORREDOR").ToString
        row.DENOMINACION_EMISIOR_CORREDOR = dr("DENOMINACION_CORREDOR").ToString

        row.IMPORTE_IVA_COMISION = dr("IMPORTE_IVA_COMISION")

        Dim C_ALICUOTAS As Integer = 0

        ' When SELECT_DISCRIMINA_IVA returns True, the operation code and the distinct-rate count
        ' come from the items. Otherwise the count is 0 and the code is "0", and that zero count
        ' makes GenerarREGINFO_CV_COMPRS_ALICUOTAS skip the invoice.
        If oLI_TIPOS_COMPROBANTE.SELECT_DISCRIMINA_IVA(dr("TIPO_COMPROBANTE")) Then ' si es factura A o B o M

          Dim dtTiposPorcentaje As New DataTable

          SQL = "SELECT  
                                    TIPO_PORCENTAJE_IVA  
                                    FROM  
                                    LI_COMPRAS_FACTURAS_ITEMS  
                                    WHERE 
                                    REGISTRO_CUIT = @REGISTRO_CUIT AND  
                                    REGISTRO = @REGISTRO  
                                    GROUP BY TIPO_PORCENTAJE_IVA"

          Using DapTP As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            DapTP.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            DapTP.SelectCommand.Parameters.AddWithValue("@REGISTRO", dr("REGISTRO"))
            DapTP.Fill(dtTiposPorcentaje)
          End Using

          Dim TP As mLI_TIPOS.LI_TiposPorcentajeIVAENUM
          row.CODIGO_OPERACION = " "
          ' Same first-match rule as for sales, but a Nulo percentage type also yields "A". Every
          ' path through this branch leaves a one-character code.
          For i = 0 To dtTiposPorcentaje.Rows.Count - 1
            TP = dtTiposPorcentaje.Rows(i).Item("TIPO_PORCENTAJE_IVA")
            Select Case TP
              Case mLI_TIPOS.LI_TiposPorcentajeIVAENUM.Exento
                row.CODIGO_OPERACION = "E"
                Exit For
              Case mLI_TIPOS.LI_TiposPorcentajeIVAENUM.No_Gravado
                row.CODIGO_OPERACION = "N"
                Exit For
              Case mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100
                row.CODIGO_OPERACION = "A"
                Exit For
              Case mLI_TIPOS.LI_TiposPorcentajeIVAENUM.Nulo
                row.CODIGO_OPERACION = "A"
                Exit For
            End Select
          Next

          Using CD As New SqlClient.SqlCommand("
                  SELECT  
                  COUNT(DISTINCT PORCENTAJE_IVA)  
                  FROM  
                  LI_COMPRAS_FACTURAS_ITEMS  
                  WHERE  
                  REGISTRO_CUIT = @REGISTRO_CUIT AND  
                  REGISTRO = @REGISTRO
                  ", cn)
            CD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CD.Parameters.AddWithValue("@REGISTRO", row.REGISTRO)
            C_ALICUOTAS = CD.ExecuteScalar
          End Using
        Else
          C_ALICUOTAS = 0
          row.CODIGO_OPERACION = "0"
        End If
        row.CANTIDAD_ALICUITAS_IVA = C_ALICUOTAS

        ' Purchase rows are numbered from 1 in query order, independently of the sales numbering.
        row.RENGLON = c + 1
        dtREGINFO_CV_COMPRAS_CBTE.AddREGINFO_CV_COMPRAS_CBTERow(row)
        PB.Value = c + 1
      Next
    End Using
  End Sub


  ''' <summary>
  ''' Builds the purchase rate lines from the REGINFO_CV_COMPRAS_CBTE rows, grouping each invoice's
  ''' items by rate code exactly as the sales version does. Vouchers with a rate count of 0 are
  ''' skipped, but the progress bar still advances for them.
  ''' </summary>
  Private Shared Sub GenerarREGINFO_CV_COMPRS_ALICUOTAS(ByVal periodo As String)
    Dim SQL As String
    Dim dr As DataRow
    dtREGINFO_CV_COMPRAS_ALICUOTAS.Rows.Clear()
    Dim dt As New DataTable

    PB.Maximum = dtREGINFO_CV_COMPRAS_CBTE.Count
    For c = 0 To dtREGINFO_CV_COMPRAS_CBTE.Count - 1
      Dim rREGINFO_CV_COMPRAS_CBTE As DataSetREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTERow = dtREGINFO_CV_COMPRAS_CBTE(c)

      If rREGINFO_CV_COMPRAS_CBTE.CANTIDAD_ALICUITAS_IVA > 0 Then
        Dim tb As New DataTable
        ' Zero-percent items share the literal code 3. A null code from the LEFT JOIN becomes 99
        ' below.
        SQL = "SELECT " &
        "CASE WHEN LI_COMPRAS_FACTURAS_ITEMS.PORCENTAJE_IVA <> 0 THEN LI_TIPOS_PORCENTAJE_IVA.TIPO_AFIP ELSE " & CByte(3) & " END AS CODIGO_ALICUOTA_IVA, " &
        "SUM(IMPORTE_GRAVADO) AS SUMA_IMPORTE_GRAVADO, " &
        "SUM(IMPORTE_EXENTO) AS SUMA_IMPORTE_EXENTO, " &
        "SUM(IMPORTE_NO_GRAVADO) AS SUMA_IMPORTE_NO_GRAVADO, " &
        "SUM(IMPORTE_IVA) AS SUMA_IMPORTE_IVA, " &
        "SUM(IMPORTE_TOTAL) AS SUMA_IMPORTE_TOTAL" &
        " FROM " &
        "LI_COMPRAS_FACTURAS_ITEMS LEFT JOIN LI_TIPOS_PORCENTAJE_IVA ON LI_TIPOS_PORCENTAJE_IVA.TIPO = LI_COMPRAS_FACTURAS_ITEMS.TIPO_PORCENTAJE_IVA" &
        " WHERE" &
        " REGISTRO_CUIT = @REGISTRO_CUIT" &
        " AND REGISTRO = @REGISTRO" &
        " GROUP BY CASE WHEN LI_COMPRAS_FACTURAS_ITEMS.PORCENTAJE_IVA <> 0 THEN LI_TIPOS_PORCENTAJE_IVA.TIPO_AFIP ELSE " & CByte(3) & " END"

        Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
          da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
          da.SelectCommand.Parameters.AddWithValue("@REGISTRO", rREGINFO_CV_COMPRAS_CBTE.REGISTRO)
          da.Fill(tb)
        End Using

        Dim row As DataSetREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTASRow
        For X = 0 To tb.Rows.Count - 1
          dr = tb.Rows(X)

          row = dtREGINFO_CV_COMPRAS_ALICUOTAS.NewREGINFO_CV_COMPRAS_ALICUOTASRow
          row.TIPO_COMPROBANTE_CP = rREGINFO_CV_COMPRAS_CBTE.TIPO_COMPROBANTE_CP
          row.CODIGO_COMPROBANTE_AFIP = rREGINFO_CV_COMPRAS_CBTE.CODIGO_COMPROBANTE_AFIP

          row.PUNTO_VENTA = rREGINFO_CV_COMPRAS_CBTE.PUNTO_VENTA
          row.NUMERO_COMPROBANTE = rREGINFO_CV_COMPRAS_CBTE.NUMERO
          ' Every purchase rate row records the document type as the CUIT enum value. Its code is
          ' looked up through oLI_TIPOS_DOCUMENTO.SELECT_TIPO_AFIP, while the number is copied
          ' from the voucher's NUMERO_DOCUMENTO.
          row.TIPO_DOCUMENTO_CP = mLI_TIPOS.LI_TiposDocumentoENUM.CUIT
          row.CODIGO_DOCUMENTO_AFIP = oLI_TIPOS_DOCUMENTO.SELECT_TIPO_AFIP(mLI_TIPOS.LI_TiposDocumentoENUM.CUIT)
          row.NUMERO_DOCUMENTO_VENDEDOR = rREGINFO_CV_COMPRAS_CBTE.NUMERO_DOCUMENTO
          ' Signed with the voucher's SIGNO, as in the voucher row, so the rate lines of a
          ' negative voucher are negative as well.
          row.IMPORTE_NETO_GRAVADO = CDec(dr("SUMA_IMPORTE_GRAVADO")) * rREGINFO_CV_COMPRAS_CBTE.SIGNO
          If Not dr("CODIGO_ALICUOTA_IVA") Is DBNull.Value Then
            row.CODIGO_ALICUOTA_IVA = dr("CODIGO_ALICUOTA_IVA")
          Else
            row.CODIGO_ALICUOTA_IVA = 99
          End If
          row.IMPUESTO_LIQUIDADO = CDec(dr("SUMA_IMPORTE_IVA")) * rREGINFO_CV_COMPRAS_CBTE.SIGNO
          row.RENGLON = rREGINFO_CV_COMPRAS_CBTE.RENGLON

          dtREGINFO_CV_COMPRAS_ALICUOTAS.Rows.Add(row)

        Next
      End If
      PB.Value = c + 1
    Next

  End Sub

  ''' <summary>
  ''' Writes the four tables as fixed-width ASCII lines, overwriting any existing files in
  ''' CarpetaDestino. Characters outside ASCII, such as accented letters in NOMBRE, are replaced by
  ''' '?' when encoded. Every field is padded or cut to a fixed width except the rate count, which
  ''' is written as its plain digits.
  ''' </summary>
  Private Shared Sub GrabarArchivosSalida(ByVal CarpetaDestino As String)
    Dim sw As StreamWriter
    ''''''''''''''''''''''''''''''''''''''
    ' REGINFO_CV_VENTAS_CBTE 5255-6691
    ''''''''''''''''''''''''''''''''''''''
    If dtREGINFO_CV_VENTAS_CBTE.Rows.Count > 0 Then
      ' The sales voucher file is always created, even with no rows. With zero rows, the Else
      ' branch writes an empty file, which is what the other three sections also produce for an
      ' empty table.
      sw = New StreamWriter(CarpetaDestino & "\" & NOMBRE_ARCHIVO_REGINFO_CV_VENTAS_CBTE(), False, System.Text.Encoding.ASCII)

      For c = 0 To dtREGINFO_CV_VENTAS_CBTE.Rows.Count - 1
        Dim RE_VEN_CBT As DataSetREGINFO_VENTAS_3685.REGINFO_CV_VENTAS_CBTERow = dtREGINFO_CV_VENTAS_CBTE(c)
        ' The trailing numbers mark the field positions on the line. Numbers use VB Format
        ' patterns, so "000" on 5 gives "005".
        sw.Write(Format(RE_VEN_CBT.FECHA_COMPROBANTE, "yyyyMMdd")) '1
        sw.Write(Format(RE_VEN_CBT.CODIGO_COMPROBANTE_AFIP, "000")) '2
        sw.Write(Format(RE_VEN_CBT.PUNTO_VENTA, "00000")) '3
        ' A pattern of 20 zeros left-pads the number to 20 digits. For example, 123 becomes 17
        ' zeros followed by 123.
        sw.Write(Format(RE_VEN_CBT.NUMERO, New String("0", 20))) '4
        sw.Write(Format(RE_VEN_CBT.NUMERO_HASTA, New String("0", 20))) '5
        sw.Write(Format(RE_VEN_CBT.CODIGO_DOCUMENTO_AFIP, "00")) '6
        ' Right-aligns the document number in 20 characters with leading zeros. A longer value
        ' would keep only its last 20 characters.
        sw.Write(Right(New String("0", 20) & RE_VEN_CBT.NUMERO_DOCUMENTO, 20)) '7
        ' Left-aligns the name in 30 characters, padding with spaces or cutting anything beyond
        ' 30.
        sw.Write(Left(RE_VEN_CBT.NOMBRE & New String(" ", 30), 30)) '8
        sw.Write(DecimalFormateado(RE_VEN_CBT.IMPORTE_TOTAL, 15)) '9
        sw.Write(DecimalFormateado(RE_VEN_CBT.IMPORTE_CONCEPTOS_NO_GRAVADOS, 15)) '10
        sw.Write(DecimalFormateado(RE_VEN_CBT.PERCEPCION_NO_CATEGORIAZADOS, 15)) '11
        sw.Write(DecimalFormateado(RE_VEN_CBT.IMPORTE_EXENTO, 15)) '12
        sw.Write(DecimalFormateado(RE_VEN_CBT.PERCEPCION_IMPUESTO_NACIONAL, 15)) '13
        sw.Write(DecimalFormateado(RE_VEN_CBT.PERCEPCION_INGRESOS_BRUTOS, 15)) '14
        sw.Write(DecimalFormateado(RE_VEN_CBT.PERCEPCION_IMPUESTO_MUNICIPAL, 15)) '15
        sw.Write(DecimalFormateado(RE_VEN_CBT.IMPUESTOS_INTERNOS, 15)) '16
        sw.Write(Left(RE_VEN_CBT.CODIGO_MONEDA & New String(" ", 3), 3)) '17
        ' Formats the exchange rate with six decimals, passes it through SinSeparadorDecimal, then
        ' keeps the last 10 characters of the zero-padded result.
        sw.Write(Right(New String("0", 10) & SinSeparadorDecimal(Format(RE_VEN_CBT.TIPO_CAMBIO, "0.000000")), 10)) '18
        ' Written without padding, so it takes one character only while the distinct-rate count is
        ' below 10.
        sw.Write(RE_VEN_CBT.CANTIDAD_ALICUITAS_IVA.ToString) '19 
        sw.Write(RE_VEN_CBT.CODIGO_OPERACION) '20 
        sw.Write(DecimalFormateado(RE_VEN_CBT.OTROS_TRIBUTOS, 15)) '21
        ' The comparison is against Nothing, the same value stored in
        ' GenerarREGINFO_CV_VENTAS_CBTE when FECHA_VENCE was null.
        If RE_VEN_CBT.FECHA_VENCIMIENTO_PAGO <> Nothing Then
          sw.WriteLine(Format(RE_VEN_CBT.FECHA_VENCIMIENTO_PAGO, "yyyyMMdd")) '22 - con fin de linea
        Else
          sw.WriteLine(Format(RE_VEN_CBT.FECHA_VENCIMIENTO_PAGO, "00000000")) '22 - con fin de linea
        End If

      Next
      sw.Close()
    Else
      sw = New StreamWriter(CarpetaDestino & "\" & NOMBRE_ARCHIVO_REGINFO_CV_VENTAS_CBTE(), False, System.Text.Encoding.ASCII)
      sw.Close()
    End If

    ''''''''''''''''''''''''''''''''''''''
    ' REGINFO_CV_VENTAS_ALICUOTAS 5255-6691
    ''''''''''''''''''''''''''''''''''''''
    sw = New StreamWriter(CarpetaDestino & "\" & NOMBRE_ARCHIVO_REGINFO_CV_VENTAS_ALICUOTAS(), False, System.Text.Encoding.ASCII)
    For c = 0 To dtREGINFO_CV_VENTAS_ALICUOTAS.Rows.Count - 1
      Dim REGINFO_CV_VENTAS_ALICUOTAS As DataSetREGINFO_VENTAS_3685.REGINFO_CV_VENTAS_ALICUOTASRow = dtREGINFO_CV_VENTAS_ALICUOTAS(c)

      sw.Write(Format(REGINFO_CV_VENTAS_ALICUOTAS.CODIGO_COMPROBANTE_AFIP, "000")) '1
      sw.Write(Format(REGINFO_CV_VENTAS_ALICUOTAS.PUNTO_VENTA, "00000")) '2
      sw.Write(Format(REGINFO_CV_VENTAS_ALICUOTAS.NUMERO, New String("0", 20))) '3
      sw.Write(DecimalFormateado(REGINFO_CV_VENTAS_ALICUOTAS.IMPORTE_NETO_GRAVADO, 15)) '4
      ' The rate code is padded to four digits. For example, 99 is written as "0099".
      sw.Write(Format(REGINFO_CV_VENTAS_ALICUOTAS.CODIGO_ALICUOTA_IVA, "0000")) '5
      sw.WriteLine(DecimalFormateado(REGINFO_CV_VENTAS_ALICUOTAS.IMPUESTO_LIQUIDADO, 15)) '6 -con fin de linea
    Next
    sw.Close()
    ''''''''''''''''''''''''''''''''''''''
    ' REGINFO_CV_COMPRAS_CBTE 5255-6691
    ''''''''''''''''''''''''''''''''''''''
    sw = New StreamWriter(CarpetaDestino & "\" & NOMBRE_ARCHIVO_REGINFO_CV_COMPRAS_CBTE(), False, System.Text.Encoding.ASCII)
    For c = 0 To dtREGINFO_CV_COMPRAS_CBTE.Rows.Count - 1

      Dim REGINFO_CV_COMPRAS_CBTE As DataSetREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTERow = dtREGINFO_CV_COMPRAS_CBTE(c)
      sw.Write(Format(REGINFO_CV_COMPRAS_CBTE.FECHA, "yyyyMMdd")) '1
      sw.Write(Format(REGINFO_CV_COMPRAS_CBTE.CODIGO_COMPROBANTE_AFIP, "000")) '2
      sw.Write(Format(REGINFO_CV_COMPRAS_CBTE.PUNTO_VENTA, "00000")) '3
      sw.Write(Format(REGINFO_CV_COMPRAS_CBTE.NUMERO, New String("0", 20))) '4
      sw.Write(Left(REGINFO_CV_COMPRAS_CBTE.DESPACHO_IMPORTACION & New String(" ", 16), 16)) '5
      sw.Write(Format(REGINFO_CV_COMPRAS_CBTE.CODIGO_DOCUMENTO_AFIP, "00")) '6
      sw.Write(Right(New String("0", 20) & REGINFO_CV_COMPRAS_CBTE.NUMERO_DOCUMENTO, 20)) '7
      sw.Write(Left(REGINFO_CV_COMPRAS_CBTE.NOMBRE & New String(" ", 30), 30)) '8
      sw.Write(DecimalFormateado(REGINFO_CV_COMPRAS_CBTE.IMPORTE_TOTAL, 15)) '9
      sw.Write(DecimalFormateado(REGINFO_CV_COMPRAS_CBTE.IMPORTE_CONCEPTOS_NO_GRAVADOS, 15)) '10
      sw.Write(DecimalFormateado(REGINFO_CV_COMPRAS_CBTE.IMPORTE_EXENTO, 15)) '11

      sw.Write(DecimalFormateado(REGINFO_CV_COMPRAS_CBTE.PERCEPCION_IVA, 15)) '12

      sw.Write(DecimalFormateado(REGINFO_CV_COMPRAS_CBTE.PERCEPCION_IMPUESTO_NACIONAL, 15)) '13 
      sw.Write(DecimalFormateado(REGINFO_CV_COMPRAS_CBTE.PERCEPCION_INGRESOS_BRUTOS, 15)) '14
      sw.Write(DecimalFormateado(REGINFO_CV_COMPRAS_CBTE.PERCEPCION_IMPUESTO_MUNICIPAL, 15)) '15
      sw.Write(DecimalFormateado(REGINFO_CV_COMPRAS_CBTE.IMPUESTOS_INTERNOS, 15)) '16
      sw.Write(Left(REGINFO_CV_COMPRAS_CBTE.CODIGO_MONEDA & New String(" ", 3), 3)) '17
      sw.Write(Right(New String("0", 10) & SinSeparadorDecimal(Format(REGINFO_CV_COMPRAS_CBTE.TIPO_CAMBIO, "0.000000")), 10)) '18
      ' Same unpadded count as in the sales file. Vouchers that skipped the discrimination branch
      ' write "0" here and "0" again as the operation code in field 20.
      sw.Write(LTrim(REGINFO_CV_COMPRAS_CBTE.CANTIDAD_ALICUITAS_IVA.ToString)) '19
      sw.Write(REGINFO_CV_COMPRAS_CBTE.CODIGO_OPERACION) '20
      sw.Write(DecimalFormateado(REGINFO_CV_COMPRAS_CBTE.CREDITO_FISCAL_COMPUTABLE, 15)) '21
      sw.Write(DecimalFormateado(REGINFO_CV_COMPRAS_CBTE.OTROS_TRIBUTOS, 15)) '22
      ' Pads the broker CUIT on the right with zeros to 11 characters. An empty value becomes
      ' eleven zeros.
      sw.Write(Left(REGINFO_CV_COMPRAS_CBTE.CUIT_EMISIOR_CORREDOR & "00000000000", 11)) '23
      sw.Write(Left(REGINFO_CV_COMPRAS_CBTE.DENOMINACION_EMISIOR_CORREDOR & New String(" ", 30), 30)) '24
      sw.WriteLine(DecimalFormateado(REGINFO_CV_COMPRAS_CBTE.IMPORTE_IVA_COMISION, 15)) '25 con fin de linea
    Next
    sw.Close()
    ''''''''''''''''''''''''''''''''''''''
    ' REGINFO_CV_COMPRAS_ALICUOTAS 5255-6691
    ''''''''''''''''''''''''''''''''''''''
    sw = New StreamWriter(CarpetaDestino & "\" & NOMBRE_ARCHIVO_REGINFO_CV_COMPRAS_ALICUOTAS(), False, System.Text.Encoding.ASCII)
    ' Rows come out in the order they were added, so each voucher's rate lines stay grouped and
    ' follow voucher order.
    For c = 0 To dtREGINFO_CV_COMPRAS_ALICUOTAS.Rows.Count - 1
      Dim REGINFO_CV_COMPRAS_ALICUOTAS As DataSetREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTASRow = dtREGINFO_CV_COMPRAS_ALICUOTAS(c)
      sw.Write(Format(REGINFO_CV_COMPRAS_ALICUOTAS.CODIGO_COMPROBANTE_AFIP, "000")) '1
      sw.Write(Format(REGINFO_CV_COMPRAS_ALICUOTAS.PUNTO_VENTA, "00000")) '2
      sw.Write(Format(REGINFO_CV_COMPRAS_ALICUOTAS.NUMERO_COMPROBANTE, New String("0", 20))) '3
      sw.Write(Format(REGINFO_CV_COMPRAS_ALICUOTAS.CODIGO_DOCUMENTO_AFIP, "00")) '4
      sw.Write(Right(New String("0", 20) & REGINFO_CV_COMPRAS_ALICUOTAS.NUMERO_DOCUMENTO_VENDEDOR, 20)) '5
      sw.Write(DecimalFormateado(REGINFO_CV_COMPRAS_ALICUOTAS.IMPORTE_NETO_GRAVADO, 15)) '6
      sw.Write(Format(REGINFO_CV_COMPRAS_ALICUOTAS.CODIGO_ALICUOTA_IVA, "0000")) '7
      sw.WriteLine(DecimalFormateado(REGINFO_CV_COMPRAS_ALICUOTAS.IMPUESTO_LIQUIDADO, 15)) '8 con fin de linea
    Next
    sw.Close()

  End Sub




  ''' <summary>
  ''' These four functions give fixed file names. The writer uses them, and they are public, so
  ''' other code can find the output files in the chosen folder.
  ''' </summary>
  Public Shared Function NOMBRE_ARCHIVO_REGINFO_CV_VENTAS_CBTE() As String
    Return "REGINFO_CV_VENTAS_CBT.TXT"
  End Function
  Public Shared Function NOMBRE_ARCHIVO_REGINFO_CV_VENTAS_ALICUOTAS() As String
    Return "REGINFO_CV_VENTAS_ALICUOTAS.TXT"
  End Function
  Public Shared Function NOMBRE_ARCHIVO_REGINFO_CV_COMPRAS_CBTE() As String
    Return "REGINFO_CV_COMPRAS_CBT.TXT"
  End Function
  Public Shared Function NOMBRE_ARCHIVO_REGINFO_CV_COMPRAS_ALICUOTAS() As String
    Return "REGINFO_CV_COMPRAS_ALICUOTAS.TXT"
  End Function

  ''' <summary>
  ''' Turns an amount into a fixed-width field of two implied decimals with no separator. For
  ''' example, 1234.5 with longitud 15 gives "000000000123450", and -1234.5 gives "-" followed by
  ''' "00000000123450", so the minus sign takes one of the 15 characters.
  ''' </summary>
  Private Shared Function DecimalFormateado(ByVal valor As Decimal, ByVal longitud As Integer) As String
    ' The culture's decimal separator is removed first, then any "." or ",", so the result is the
    ' same whether Format used a dot or a comma.
    Dim ssd As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    ' The absolute value is formatted, so the sign is added only once, by the branch below.
    Dim S As String = Format(Math.Abs(valor), "0.00")
    While InStr(S, ssd) <> 0
      S = Replace(S, ssd, "")
    End While
    While InStr(S, ".") <> 0
      S = Replace(S, ".", "")
    End While
    While InStr(S, ",") <> 0
      S = Replace(S, ",", "")
    End While

    ' Zero counts as non-negative and is written as all zeros. When the digits exceed the width,
    ' Right keeps only the rightmost ones.
    If valor >= 0 Then
      Return Right(New String("0", longitud) & S, longitud)
    Else
      Return "-" & Right(New String("0", longitud - 1) & S, longitud - 1)
    End If
  End Function

End Class
