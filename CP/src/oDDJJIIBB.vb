' Gathers one company's monthly gross-income data from SQL Server and turns it into Crystal
' Reports documents, delimited text files and the file names they are saved under. Every query
' filters on GalteMex.Module1.REGISTRO_CUIT, so the company must be selected there before any
' call, and the reports also take their server and logon from Module1. Data moves from a
' DATATABLE_ or TABLA_ method that loads a period's rows to the matching EXPORTAR_ method that
' writes them, which in most cases numbers each written row in its RENGLON column. The exporters
' share the ERRORR field: each clears it on entry and one fills it when it rejects the data.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports GalteMex
Imports GalteMex.Module1

''' <summary>
''' Builds the monthly gross-income data, reports and fixed-layout TXT files for the company
''' selected in GalteMex.Module1.REGISTRO_CUIT. Every query is restricted to that company.
''' </summary>
Public Class oDDJJIIBB


    ''' <summary>
    ''' Holds the last error message from an exporter. Each EXPORTAR_ call clears it to "" on entry,
    ''' and only EXPORTAR_ARCHIVO_PERCEPCIONES_PRACTICADAS_MISIONES_TXT sets it. Being Shared, one
    ''' value serves every caller, so read it right after the call that set it.
    ''' </summary>
    Public Shared ERRORR As String = ""

    ''' <summary>
    ''' Builds the PDF name from the year and month that GetAnioPeriodo and GetMesPeriodo read out
    ''' of periodo, padded to four and two digits. A year of 2023 and a month of 5 give
    ''' INGRESOS_BRUTOS_DETALLADO_2023-05.pdf.
    ''' </summary>
    Public Shared Function NOMBRE_ARCHIVO_REPORTE_DETALLADO_PDF(periodo As String) As String
        Return "INGRESOS_BRUTOS_DETALLADO_" & Format(GetAnioPeriodo(periodo), "0000") & "-" & Format(GetMesPeriodo(periodo), "00") & ".pdf"
    End Function
    ''' <summary>
    ''' Uses the same scheme as the detailed name, so both PDFs of one period differ only in
    ''' DETALLADO versus RESUMIDO.
    ''' </summary>
    Public Shared Function NOMBRE_ARCHIVO_REPORTE_RESUMIDO_PDF(periodo As String) As String
        Return "INGRESOS_BRUTOS_RESUMIDO_" & Format(GetAnioPeriodo(periodo), "0000") & "-" & Format(GetMesPeriodo(periodo), "00") & ".pdf"
    End Function
    Public Shared Function NOMBRE_ARCHIVO_REPORTE_PERCEPCIONES_SUFRIDAS_PDF(periodo As String) As String
        Return "INGRESOS_BRUTOS_LOCAL_PERCEPCIONES_SUFRIDAS_" & Format(GetAnioPeriodo(periodo), "0000") & "-" & Format(GetMesPeriodo(periodo), "00") & ".pdf"
    End Function
    ''' <summary>
    ''' Unlike the PDF names, this cuts periodo directly: the four characters from index 3 come
    ''' first, an underscore follows, then the first two characters. A periodo shorter than seven
    ''' characters makes Substring throw. A value shaped like 05/2023 yields a name ending in
    ''' 2023_05.txt.
    ''' </summary>
    Public Shared Function NOMBRE_ARCHIVO_PERCEPCIONES_SUFRIDAS_TXT(periodo As String) As String
        Return "INGRESOS_BRUTOS_PERCEPCIONES_SUFRIDAS_" & periodo.Substring(3, 4) & "_" & periodo.Substring(0, 2) & ".txt"
    End Function
    ''' <summary>
    ''' Takes a numeric year and month instead of a periodo string, and Format pads them, so anio
    ''' 2024 and mes 3 give INGRESOS_BRUTOS_RETENCIONES_SUFRIDAS_2024_03.txt.
    ''' </summary>
    Public Shared Function NOMBRE_ARCHIVO_RETENCIONES_SUFRIDAS_TXT(anio As Int16, mes As Int16) As String
        Return "INGRESOS_BRUTOS_RETENCIONES_SUFRIDAS_" & Format(anio, "0000") & "_" & Format(mes, "00") & ".txt"
    End Function
    ''' <summary>
    ''' Uses the same Substring cut as the perceptions-suffered TXT name, with the same
    ''' seven-character minimum, as do the two names below.
    ''' </summary>
    Public Shared Function NOMBRE_ARCHIVO_RETENCIONES_PRACTICADAS_TXT(periodo As String) As String
        Return "INGRESOS_BRUTOS_RETENCIONES_PRACTICADAS_" & periodo.Substring(3, 4) & "_" & periodo.Substring(0, 2) & ".txt"
    End Function
    Public Shared Function NOMBRE_ARCHIVO_PERCEPCIONES_PRACTICADAS_TXT(periodo As String) As String
        Return "INGRESOS_BRUTOS_PERCEPCIONES_PRACTICADAS_" & periodo.Substring(3, 4) & "_" & periodo.Substring(0, 2) & ".txt"
    End Function
    Public Shared Function NOMBRE_ARCHIVO_REGIMEN_INFORMACION_COMPRA_MEDICAMENTOS_TXT(periodo As String) As String
        Return "REGIMEN_INFORMACION_COMPRA_MEDICAMENTOS_" & periodo.Substring(3, 4) & "_" & periodo.Substring(0, 2) & ".txt"
    End Function

    ''' <summary>
    ''' Loads the selected company's purchase invoices whose accounting date falls in the given year
    ''' and month and that carry a nonzero gross-income perception. The inner join with
    ''' TIPOS_PROVINCIA drops invoices whose CODIGO_JURISDICCION has no match. The left join keeps
    ''' invoices of an unknown voucher type, leaving DESCRIPCION_TIPO_COMPROBANTE null. An empty
    ''' RENGLON column is added after filling so that EXPORTAR_PERCEPCIONES_SUFRIDAS_MISIONES_TXT
    ''' can number rows into it.
    ''' </summary>
    Public Shared Function DATATABLE_PERCEPCIONES_SUFRIDAS(anio As Int32, mes As Int32) As DataTable
        Dim dt As DataTable = New DataTable()
        ' Rows come sorted by date, voucher type and both number parts, and the exporter writes
        ' and numbers them in that order.
        Dim SQL As String = "SELECT LI_COMPRAS_FACTURAS.*, LI_TIPOS_COMPROBANTE.DESCRIPCION AS DESCRIPCION_TIPO_COMPROBANTE, TIPOS_PROVINCIA.NOMBRE AS NOMBRE_JURISDICCION" & _
                        " FROM LI_COMPRAS_FACTURAS" & _
                        " LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE" & _
                        " INNER JOIN TIPOS_PROVINCIA ON TIPOS_PROVINCIA.CODIGO = LI_COMPRAS_FACTURAS.CODIGO_JURISDICCION" & _
                        " WHERE LI_COMPRAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(LI_COMPRAS_FACTURAS.FECHA_CONTABLE) = @ANIO AND MONTH(LI_COMPRAS_FACTURAS.FECHA_CONTABLE) = @MES AND LI_COMPRAS_FACTURAS.IMPORTE_PERCEPCION_IIBB <> 0" & _
                        " ORDER BY LI_COMPRAS_FACTURAS.FECHA_CONTABLE, LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE, LI_COMPRAS_FACTURAS.NUMERO1, LI_COMPRAS_FACTURAS.NUMERO2"
        Using cnn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter(SQL, cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
                da.SelectCommand.Parameters.AddWithValue("@MES", mes)
                da.Fill(dt)
                dt.Columns.Add("RENGLON", GetType(Int32))
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Loads the selected company's withholding certificates filed under the given ANIO and MES
    ''' columns rather than by date, with the province name joined from LI_TIPOS_PROVINCIA. The
    ''' inner join leaves out certificates whose jurisdiction code has no match there. As with
    ''' perceptions, an empty RENGLON column is appended for
    ''' EXPORTAR_ARCHIVO_RETENCIONES_SUFRIDAS_TXT to fill.
    ''' </summary>
    Public Shared Function DATATABLE_RETENCIONES_SUFRIDAS(anio As Int16, mes As Int16) As DataTable
        Dim dt As DataTable = New DataTable()
        Dim SQL As String = "SELECT LI_RETENCIONES_SUFRIDAS_IIBB.*, LI_TIPOS_PROVINCIA.NOMBRE AS NOMBRE_JURISDICCION" & _
                       " FROM LI_RETENCIONES_SUFRIDAS_IIBB" & _
                       " INNER JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_RETENCIONES_SUFRIDAS_IIBB.CODIGO_JURISDICCION" & _
                       " WHERE LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_RETENCIONES_SUFRIDAS_IIBB.ANIO = @ANIO AND LI_RETENCIONES_SUFRIDAS_IIBB.MES = @MES" & _
                       " ORDER BY FECHA, NOMBRE, REGISTRO"
        Using cnn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter(SQL, cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
                da.SelectCommand.Parameters.AddWithValue("@MES", mes)
                da.Fill(dt)
                dt.Columns.Add("RENGLON", GetType(Int32))
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Summarises the month's non-voided sales into a typed RESUMEN table, one row per activity,
    ''' IIBB condition and rate, then computes each group's tax and appends one TOTAL row. Because
    ''' the condition is part of the grouping, an activity sold under two conditions appears twice.
    ''' </summary>
    Public Shared Function DATATABLE_RESUMEN(anio As Int16, mes As Int16) As DataSetLI_Listados_ddjj_iibb_facturacion.RESUMENDataTable
        Dim dt As New DataSetLI_Listados_ddjj_iibb_facturacion.RESUMENDataTable
        Dim fila_total As DataSetLI_Listados_ddjj_iibb_facturacion.RESUMENRow
        ' These are running sums of the rows' net amounts and rounded taxes, and they become the
        ' TOTAL row. Its tax is therefore the sum of already rounded row taxes, not a tax computed
        ' on the summed net.
        Dim ACUM_TOTAL_NETO As Decimal = 0
        Dim ACUM_TOTAL_IMPUESTO As Decimal = 0

        ' TOTAL_NETO adds the taxed, exempt and non-taxed item amounts. The left join to
        ' LI_PERIODOS_ACTIVIDADES, together with ISNULL, makes the rate 0 when the activity has no
        ' entry for that year and month, instead of dropping those sales. The CASE is repeated in
        ' GROUP BY because SQL Server cannot group by a column alias.
        Dim SQL As String = "SELECT " & _
                         " LI_VENTAS_FACTURAS.TIPO_CONDICION_IIBB, " & _
                         " LI_VENTAS_FACTURAS_ITEMS.REGISTRO_ACTIVIDAD, " & _
                         " CASE WHEN LI_VENTAS_FACTURAS.TIPO_CONDICION_IIBB = @INSCRIPTO THEN ISNULL(LI_PERIODOS_ACTIVIDADES.PORCENTAJE_IIBB_INSCRIPTO, 0) ELSE ISNULL(LI_PERIODOS_ACTIVIDADES.PORCENTAJE_IIBB_OTRO, 0) END AS PORCENTAJE_IIBB, " & _
                         " SUM(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO) AS TOTAL_NETO " & _
                         " FROM LI_VENTAS_FACTURAS_ITEMS " & _
                         " INNER JOIN LI_VENTAS_FACTURAS ON LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO " & _
                         " LEFT JOIN LI_PERIODOS_ACTIVIDADES ON LI_PERIODOS_ACTIVIDADES.REGISTRO_CUIT = LI_VENTAS_FACTURAS.REGISTRO_CUIT AND LI_PERIODOS_ACTIVIDADES.ANIO = LI_VENTAS_FACTURAS.ANIO AND LI_PERIODOS_ACTIVIDADES.MES = LI_VENTAS_FACTURAS.MES AND LI_PERIODOS_ACTIVIDADES.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_ACTIVIDAD " & _
                         " WHERE " & _
                         " LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                         " LI_VENTAS_FACTURAS.ANIO = @ANIO AND " & _
                         " LI_VENTAS_FACTURAS.MES = @MES AND " & _
                         " LI_VENTAS_FACTURAS.ANULADO = 0 " & _
                         " GROUP BY " & _
                         " LI_VENTAS_FACTURAS_ITEMS.REGISTRO_ACTIVIDAD, " & _
                         " LI_VENTAS_FACTURAS.TIPO_CONDICION_IIBB, " & _
                         " CASE WHEN LI_VENTAS_FACTURAS.TIPO_CONDICION_IIBB = @INSCRIPTO THEN ISNULL(LI_PERIODOS_ACTIVIDADES.PORCENTAJE_IIBB_INSCRIPTO, 0) ELSE ISNULL(LI_PERIODOS_ACTIVIDADES.PORCENTAJE_IIBB_OTRO, 0) END " & _
                         " ORDER BY LI_VENTAS_FACTURAS_ITEMS.REGISTRO_ACTIVIDAD"
        ' The adapter is given the connection string rather than an open connection, so Fill opens
        ' and closes its own connection.
        Using da As New SqlClient.SqlDataAdapter(SQL, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            da.SelectCommand.Parameters.AddWithValue("@MES", mes)
            ' @INSCRIPTO holds the value 1 of LI_TiposCondicionIIBBENUM. The CASE compares each
            ' invoice's condition against it to choose which rate column applies.
            da.SelectCommand.Parameters.AddWithValue("@INSCRIPTO", CType(1, mLI_TIPOS.LI_TiposCondicionIIBBENUM))
            Dim dtConsulta As New DataTable
            da.Fill(dtConsulta)
            For Each row As DataRow In dtConsulta.Rows
                Dim fila = dt.NewRESUMENRow
                fila.REGISTRO_CUIT = GalteMex.Module1.REGISTRO_CUIT
                fila.ANIO = anio
                fila.MES = mes
                fila.REGISTRO_ACTIVIDAD = row.Item("registro_actividad")
                ' Each grouped row makes two extra lookup calls, one for the activity description
                ' and one for the condition description.
                fila.DESCRIPCION = oLI_TABLA_ACTIVIDADES.SELECT_DESCRIPCION(fila.REGISTRO_ACTIVIDAD)
                fila.TIPO_CONDICION_IIBB = row.Item("tipo_condicion_iibb")
                fila.DESCRIPCION_TIPO_CONDICION_IIBB = oLI_TIPOS_CONDICION_IIBB.SELECT_DESCRIPCION(row.Item("tipo_condicion_iibb"))
                fila.PORCENTAJE_IIBB = row.Item("PORCENTAJE_IIBB")
                fila.TOTAL_NETO = row.Item("total_neto")
                ' The rate is fetched again through oLI_PERIODOS_ACTIVIDADES rather than taken
                ' from the query's PORCENTAJE_IIBB column. The net times the rate, divided by 100,
                ' is passed to Redondeo with 2. For example, a net of 1000.00 at a rate of 3.5
                ' gives 1000.00 * 3.5 / 100 = 35.00.
                If fila.TIPO_CONDICION_IIBB = CType(1, mLI_TIPOS.LI_TiposCondicionIIBBENUM) Then
                    fila.TOTAL_IMPUESTO = Redondeo((fila.TOTAL_NETO * oLI_PERIODOS_ACTIVIDADES.SELECT_PORCENTAJE_INSCRIPTO(anio, mes, fila.REGISTRO_ACTIVIDAD)) / 100, 2)
                Else
                    fila.TOTAL_IMPUESTO = Redondeo((fila.TOTAL_NETO * oLI_PERIODOS_ACTIVIDADES.SELECT_PORCENTAJE_OTROS(anio, mes, fila.REGISTRO_ACTIVIDAD)) / 100, 2)
                End If
                ACUM_TOTAL_NETO += fila.TOTAL_NETO
                ACUM_TOTAL_IMPUESTO += fila.TOTAL_IMPUESTO
                dt.Rows.Add(fila)
            Next
        End Using
        ' The total row is appended even when the query returned nothing, and then it holds zeros.
        ' Its activity and condition are 0 and its DESCRIPCION is TOTAL, while ANIO, MES and the
        ' rate are left unset, so readers of the table can pick it out by its DESCRIPCION.
        fila_total = dt.NewRESUMENRow
        fila_total.REGISTRO_CUIT = GalteMex.Module1.REGISTRO_CUIT
        fila_total.REGISTRO_ACTIVIDAD = 0
        fila_total.TIPO_CONDICION_IIBB = 0
        fila_total.DESCRIPCION = "TOTAL"
        fila_total.TOTAL_IMPUESTO = ACUM_TOTAL_IMPUESTO
        fila_total.TOTAL_NETO = ACUM_TOTAL_NETO
        dt.Rows.Add(fila_total)
        Return dt
    End Function

    ''' <summary>
    ''' Builds the detailed IIBB return report. The month's suffered perceptions and suffered
    ''' withholdings are summed here in code and passed in as parameters, while the report reads its
    ''' other data from the database once its first data source points at the server from Module1.
    ''' An empty month gives 0 for each sum.
    ''' </summary>
    Public Shared Function CREATE_REPORT_IIBB_DETALLADO(anio As Int16, mes As Int16, imprimir_detallado As Boolean) As ReportDocument
        Dim REPORT = New crLI_Listados_ddjj_iibb_facturacion_detallado
        Dim PERCEPCIONES_SUFRIDAS_IIBB As Decimal = 0

        Dim dt_percepciones_sufridas As DataTable = oDDJJIIBB.DATATABLE_PERCEPCIONES_SUFRIDAS(anio, mes)
        For Each row As DataRow In dt_percepciones_sufridas.Rows
            ' Every row here holds a number, because the query's IMPORTE_PERCEPCION_IIBB <> 0
            ' filter also drops nulls: a comparison with NULL is never true.
            PERCEPCIONES_SUFRIDAS_IIBB += row("importe_percepcion_iibb")
        Next

        Dim RETENCIONES_SUFRIDAS_IIBB As Decimal = 0
        Dim dt_retenciones_sufridas As DataTable = oDDJJIIBB.DATATABLE_RETENCIONES_SUFRIDAS(anio, mes)
        For Each row As DataRow In dt_retenciones_sufridas.Rows
            RETENCIONES_SUFRIDAS_IIBB += row("importe")
        Next

        ' The connection and logon must be set before VerifyDatabase checks the report against
        ' that database, and the parameters are set only after that check.
        REPORT.DataSourceConnections.Item(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, GalteMex.Module1.INTEGRATED_SECURITY)
        REPORT.DataSourceConnections.Item(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        REPORT.VerifyDatabase()
        ' The company name, CUIT and address come from three separate oTABLA_CUIT lookups on the
        ' same REGISTRO_CUIT.
        REPORT.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(GalteMex.Module1.REGISTRO_CUIT))
        REPORT.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(GalteMex.Module1.REGISTRO_CUIT))
        REPORT.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(GalteMex.Module1.REGISTRO_CUIT))
        REPORT.SetParameterValue("REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
        REPORT.SetParameterValue("ANIO", anio)
        REPORT.SetParameterValue("MES", mes)
        REPORT.SetParameterValue("PERCEPCIONES_SUFRIDAS", PERCEPCIONES_SUFRIDAS_IIBB)
        REPORT.SetParameterValue("RETENCIONES_SUFRIDAS", RETENCIONES_SUFRIDAS_IIBB)
        ' Application.ProductName comes from the attributes of the running executable's assembly.
        REPORT.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        Return REPORT
    End Function

    ''' <summary>
    ''' Computes the same sums and sets the same parameters as CREATE_REPORT_IIBB_DETALLADO, but
    ''' binds them to the summarised report class. SetParameterValue needs each name to exist in the
    ''' report, so any change to this parameter list must match the parameters both reports define.
    ''' </summary>
    Public Shared Function CREATE_REPORT_IIBB_RESUMIDO(anio As Int16, mes As Int16, imprimir_detallado As Boolean) As ReportDocument
        Dim REPORT = New crLI_Listados_ddjj_iibb_facturacion_resumido
        Dim PERCEPCIONES_SUFRIDAS_IIBB As Decimal = 0

        Dim dt_percepciones_sufridas As DataTable = oDDJJIIBB.DATATABLE_PERCEPCIONES_SUFRIDAS(anio, mes)
        For Each row As DataRow In dt_percepciones_sufridas.Rows
            PERCEPCIONES_SUFRIDAS_IIBB += row("importe_percepcion_iibb")
        Next

        Dim RETENCIONES_SUFRIDAS_IIBB As Decimal = 0
        Dim dt_retenciones_sufridas As DataTable = oDDJJIIBB.DATATABLE_RETENCIONES_SUFRIDAS(anio, mes)
        For Each row As DataRow In dt_retenciones_sufridas.Rows
            RETENCIONES_SUFRIDAS_IIBB += row("importe")
        Next

        REPORT.DataSourceConnections.Item(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, GalteMex.Module1.INTEGRATED_SECURITY)
        REPORT.DataSourceConnections.Item(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        REPORT.VerifyDatabase()
        REPORT.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(GalteMex.Module1.REGISTRO_CUIT))
        REPORT.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(GalteMex.Module1.REGISTRO_CUIT))
        REPORT.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(GalteMex.Module1.REGISTRO_CUIT))
        REPORT.SetParameterValue("REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
        REPORT.SetParameterValue("ANIO", anio)
        REPORT.SetParameterValue("MES", mes)
        REPORT.SetParameterValue("PERCEPCIONES_SUFRIDAS", PERCEPCIONES_SUFRIDAS_IIBB)
        REPORT.SetParameterValue("RETENCIONES_SUFRIDAS", RETENCIONES_SUFRIDAS_IIBB)
        REPORT.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        Return REPORT
    End Function

    ''' <summary>
    ''' Builds the suffered-withholdings listing. Unlike the IIBB reports, it passes no company
    ''' details or totals, only REGISTRO_CUIT, year and month, and leaves row selection to the
    ''' report's own data source.
    ''' </summary>
    Public Shared Function CREATE_REPORT_RETENCIONES_SUFRIDAS(anio As Int16, mes As Int16) As ReportDocument
        Dim REPORT = New cListados_movimientos_ddjj_iibb_retenciones_sufridas
        REPORT.DataSourceConnections.Item(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, GalteMex.Module1.INTEGRATED_SECURITY)
        REPORT.DataSourceConnections.Item(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        REPORT.VerifyDatabase()
        REPORT.SetParameterValue("REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
        REPORT.SetParameterValue("ANIO", anio)
        REPORT.SetParameterValue("MES", mes)
        REPORT.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        Return REPORT
    End Function

    ''' <summary>
    ''' Takes a periodo string and passes the year and month that GetAnioPeriodo and GetMesPeriodo
    ''' extract from it, whereas the withholdings report takes them as numbers.
    ''' </summary>
    Public Shared Function CREATE_REPORT_PERCEPCIONES_SUFRIDAS(periodo As String) As ReportDocument
        Dim REPORT = New cListados_movimientos_ddjj_iibb_percepciones_sufridas
        REPORT.DataSourceConnections.Item(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, GalteMex.Module1.INTEGRATED_SECURITY)
        REPORT.DataSourceConnections.Item(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        REPORT.VerifyDatabase()
        REPORT.SetParameterValue("REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
        REPORT.SetParameterValue("ANIO", GalteMex.Module1.GetAnioPeriodo(periodo))
        REPORT.SetParameterValue("MES", GalteMex.Module1.GetMesPeriodo(periodo))
        REPORT.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        Return REPORT
    End Function

    ''' <summary>
    ''' Uses the same setup as the suffered-perceptions report, applied to the practiced-perceptions
    ''' report class.
    ''' </summary>
    Public Shared Function CREATE_REPORT_PERCEPCIONES_PRACTICADAS(periodo As String) As ReportDocument
        Dim REPORT = New crLI_Listados_movimientos_ddjj_iibb_percepciones_practicadas
        REPORT.DataSourceConnections.Item(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, GalteMex.Module1.INTEGRATED_SECURITY)
        REPORT.DataSourceConnections.Item(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        REPORT.VerifyDatabase()
        REPORT.SetParameterValue("REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
        REPORT.SetParameterValue("ANIO", GalteMex.Module1.GetAnioPeriodo(periodo))
        REPORT.SetParameterValue("MES", GalteMex.Module1.GetMesPeriodo(periodo))
        REPORT.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        Return REPORT
    End Function

    ''' <summary>
    ''' Writes one comma-separated line per row of a table from DATATABLE_PERCEPCIONES_SUFRIDAS:
    ''' date, voucher label, voucher number, name, CUIT, total and perception amount. The file is
    ''' created or overwritten, never appended. It is written as ASCII, so characters outside ASCII,
    ''' such as accented letters, come out as question marks. Each row's RENGLON is set to its
    ''' 1-based position, which requires that column to exist in the table.
    ''' </summary>
    Public Shared Sub EXPORTAR_PERCEPCIONES_SUFRIDAS_MISIONES_TXT(dtPercepciones_sufridas As DataTable, NombreArchivo As String)
        ERRORR = ""
        Dim cant_error As Integer = 0

        Dim cant_filas As Integer = dtPercepciones_sufridas.Rows.Count
        Dim renglon As Integer = 0
        Using sw As New System.IO.StreamWriter(NombreArchivo, False, System.Text.Encoding.ASCII)

        For Each row As DataRow In dtPercepciones_sufridas.Rows
            renglon = renglon + 1
            row("renglon") = renglon

            sw.Write(Format(row("fecha_contable"), "dd-MM-yyyy") & ",")
            sw.Write(TipoComprobanteCompra(row("tipo_comprobante")) & ",")
            ' NUMERO1 is padded to four digits and NUMERO2 to eight, joined by a hyphen, so 3 and
            ' 1234 become 0003-00001234.
            sw.Write(Format(row("numero1"), "0000") & "-" & Format(row("numero2"), "00000000") & ",")
            ' Fields are joined by commas without quoting, so text placed in a field must hold no
            ' comma of its own; names pass through Sincomas first.
            sw.Write(Sincomas(row("nombre").ToString) & ",")
            sw.Write(FormatoCuit(row("numero_documento").ToString) & ",")
            sw.Write(FormatSeparadorDecimalPunto(row("importe_total")) & ",")
            sw.WriteLine(FormatSeparadorDecimalPunto(row("importe_percepcion_iibb")))
        Next
        sw.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Loads the selected company's sales-invoice tax lines of LI_TiposImpuestosENUM value 1 for
    ''' LI_TiposJurisdiccionENUM value 914, dated in the month that periodo names. It then copies
    ''' them into the typed PERCEPCIONES table with validation flags. The left join to associated
    ''' vouchers returns one row per associated voucher, so an invoice linked to two vouchers
    ''' appears twice, and one with none appears once with null associated columns.
    ''' </summary>
    Public Shared Function TABLA_PERCEPCIONES_PRACTICADAS_MISIONES(ByVal Periodo As String) As DataSetListados_movimientos_agentes_ingresos_brutos
        Dim dt As New DataTable

        Dim SQL As String = "
      SELECT  
      LI_VENTAS_FACTURAS.FECHA, 
      LI_VENTAS_FACTURAS.NUMERO1,  
      LI_VENTAS_FACTURAS.TIPO_COMPROBANTE,  
      LI_TIPOS_COMPROBANTE.DESCRIPCION AS DESCRIPCION_TIPO_COMPROBANTE,  
      LI_VENTAS_FACTURAS.NUMERO2,  
      LI_VENTAS_FACTURAS.NOMBRE,  
      LI_VENTAS_FACTURAS.TIPO_DOCUMENTO,  
      LI_VENTAS_FACTURAS.NUMERO_DOCUMENTO,  
      LI_VENTAS_FACTURAS_IMPUESTOS.BASE_IMPONIBLE,  
      LI_VENTAS_FACTURAS_IMPUESTOS.ALICUOTA,  
      LI_VENTAS_FACTURAS_IMPUESTOS.IMPORTE,  
      TIPOS_PROVINCIA.NOMBRE AS NOMBRE_JURISDICCION, 
      LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.TIPO AS TIPO_ASOCIADO,
      LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.NUMERO1 AS NUMERO1_ASOCIADO,
      LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.NUMERO2 AS NUMERO2_ASOCIADO,
      LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.FECHA AS FECHA_ASOCIADO,
      LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.CUIT AS NUMERO_DOCUMENTO_ASOCIADO,
      TIPOS_COMPROBANTE_ASOCIADOS.DESCRIPCION AS DESCRIPCION_TIPO_COMPROBANTE_ASOCIADO
      FROM  
      LI_VENTAS_FACTURAS_IMPUESTOS  
      INNER JOIN LI_VENTAS_FACTURAS ON  
      LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_IMPUESTOS.REGISTRO_CUIT AND  
      LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_IMPUESTOS.REGISTRO  
      LEFT JOIN LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS ON
      LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.REGISTRO_CUIT = LI_VENTAS_FACTURAS.REGISTRO_CUIT AND
      LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.REGISTRO = LI_VENTAS_FACTURAS.REGISTRO
      LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE  
      LEFT JOIN LI_TIPOS_COMPROBANTE AS TIPOS_COMPROBANTE_ASOCIADOS ON TIPOS_COMPROBANTE_ASOCIADOS.TIPO = LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.TIPO
      LEFT JOIN TIPOS_PROVINCIA ON 
      TIPOS_PROVINCIA.CODIGO = LI_VENTAS_FACTURAS_IMPUESTOS.TIPO_JURISDICCION_IIBB  
      WHERE  
      LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND  
      YEAR(LI_VENTAS_FACTURAS.FECHA) = @ANIO AND  
      MONTH(LI_VENTAS_FACTURAS.FECHA) = @MES AND  
      LI_VENTAS_FACTURAS_IMPUESTOS.TIPO = @TIPO AND  
      LI_VENTAS_FACTURAS_IMPUESTOS.TIPO_JURISDICCION_IIBB = @TIPO_JURISDICCION_IIBB  
      ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2
      "
        Using cnn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter(SQL, cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Periodo))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(Periodo))
                da.SelectCommand.Parameters.AddWithValue("@TIPO", CType(1, mLI_TIPOS.LI_TiposImpuestosENUM))
                da.SelectCommand.Parameters.AddWithValue("@TIPO_JURISDICCION_IIBB", CType(914, mLI_TIPOS.LI_TiposJurisdiccionENUM))
                da.Fill(dt)
            End Using
        End Using
        ' renglon counts the rows already added. Each new row gets renglon + 1 before the
        ' increment, so numbering starts at 1.
        Dim renglon As Int32 = 0
        Dim ds As New DataSetListados_movimientos_agentes_ingresos_brutos
        For Each r As DataRow In dt.Rows
            Dim fila = ds.PERCEPCIONES.NewPERCEPCIONESRow
            fila.RENGLON = renglon + 1
            fila.FECHA = r("FECHA")
            fila.TIPO_COMPROBANTE = CType(r("TIPO_COMPROBANTE"), Int16)
            fila.DESCRIPCION_TIPO_COMPROBANTE = oLI_TIPOS_COMPROBANTE.SELECT_DESCRIPCION(CType(r("TIPO_COMPROBANTE"), Int16))
            fila.NUMERO1 = CType(r("NUMERO1"), Int32)
            fila.NUMERO2 = CType(r("NUMERO2"), Int32)
            fila.NOMBRE = r("NOMBRE").ToString
            fila.TIPO_DOCUMENTO = CType(r("TIPO_DOCUMENTO"), Int16)
            fila.NUMERO_DOCUMENTO = r("NUMERO_DOCUMENTO").ToString
            fila.BASE_IMPONIBLE = CType(r("BASE_IMPONIBLE"), Decimal)
            fila.ALICUOTA = CType(r("ALICUOTA"), Decimal)
            fila.IMPORTE = CType(r("IMPORTE"), Decimal)
            ' A null TIPO_ASOCIADO comes from the left join finding no associated voucher, and in
            ' that case the associated fields are cleared instead of copied.
            If Not r("TIPO_ASOCIADO") Is DBNull.Value Then
                fila.TIPO_ASOCIADO = CType(r("TIPO_ASOCIADO"), Int16)
                fila.DESCRIPCION_TIPO_COMPROBANTE_ASOCIADO = r("DESCRIPCION_TIPO_COMPROBANTE_ASOCIADO").ToString()
                fila.NUMERO1_ASOCIADO = CType(r("NUMERO1_ASOCIADO"), Int32)
                fila.NUMERO2_ASOCIADO = CType(r("NUMERO2_ASOCIADO"), Int32)
                fila.FECHA_ASOCIADO = CType(r("FECHA_ASOCIADO"), DateTime)
                fila.NUMERO_DOCUMENTO_ASOCIADO = r("NUMERO_DOCUMENTO_ASOCIADO").ToString()
            Else
                fila.TIPO_ASOCIADO = Nothing
                fila.DESCRIPCION_TIPO_COMPROBANTE_ASOCIADO = Nothing
                fila.NUMERO1_ASOCIADO = Nothing
                fila.NUMERO2_ASOCIADO = Nothing
                fila.FECHA_ASOCIADO = Nothing
                fila.NUMERO_DOCUMENTO_ASOCIADO = Nothing
            End If
            ' Every row starts out valid, and only the check below can flag it.
            fila.VALIDO = True
            fila.ERRORR = ""
            ' A voucher type whose SELECT_SIGNO is negative, such as a credit note, that has no
            ' associated voucher is kept but marked invalid with a message.
            ' EXPORTAR_ARCHIVO_PERCEPCIONES_PRACTICADAS_MISIONES_TXT leaves such rows out of the
            ' newer file layout.
            If oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(CType(r("TIPO_COMPROBANTE"), Int16)) < 0 AndAlso r("TIPO_ASOCIADO") Is DBNull.Value Then
                fila.VALIDO = False
                fila.ERRORR = "Nota de crédito con comprobante asociado no establecido."
            End If
            ds.PERCEPCIONES.AddPERCEPCIONESRow(fila)
            renglon = renglon + 1
        Next
        Return ds
    End Function

    ''' <summary>
    ''' Writes one comma-separated line per withholding certificate from
    ''' DATATABLE_RETENCIONES_SUFRIDAS: day, certificate number, name, address, CUIT, total and
    ''' withheld amount. Like the other exporters, it overwrites the file in ASCII and stores each
    ''' row's 1-based position in RENGLON.
    ''' </summary>
    Public Shared Sub EXPORTAR_ARCHIVO_RETENCIONES_SUFRIDAS_TXT(dt As DataTable, NombreArchivo As String)
        ERRORR = ""

        Dim cant_registros As Integer = dt.Rows.Count
        Dim renglon As Integer = 0
        Using sw As New System.IO.StreamWriter(NombreArchivo, False, System.Text.Encoding.ASCII)
        For Each row As DataRow In dt.Rows
            renglon = renglon + 1
            row("renglon") = renglon
            ' Only the day of the month is written, unpadded, so a date of March 7 gives 7.
            sw.Write(CType(row("fecha"), Date).Day.ToString & ",")
            ' Left keeps at most the first eight characters of the certificate number and passes
            ' shorter values unchanged, so 1234567890 is written as 12345678.
            sw.Write(Left(row("numero_constancia").ToString, 8) & ",")
            sw.Write(Sincomas(row("nombre").ToString) & ",")
            sw.Write(Sincomas(row("domicilio").ToString) & ",")
            sw.Write(FormatoCuit(row("numero_documento").ToString) & ",")
            sw.Write(FormatSeparadorDecimalPunto(row("importe_total")) & ",")
            sw.WriteLine(FormatSeparadorDecimalPunto(row("importe")))

        Next
        sw.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Loads the selected company's practiced withholdings dated from the first to the last day of
    ''' the month that periodo names. The WHERE clause is appended to
    ''' oLI_RETENCIONES_PRACTICADAS_IIBB.SQL, so that text must end where a WHERE can follow and
    ''' carry no WHERE or ORDER BY of its own.
    ''' </summary>
    Public Shared Function TABLA_RETENCIONES_PRACTICADAS_MISIONES(periodo As String) As DataTable
        Dim dt As New DataTable
        Dim SQL As String = oLI_RETENCIONES_PRACTICADAS_IIBB.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT And FECHA >= @FECHA_DESDE AND FECHA <= @FECHA_HASTA ORDER BY FECHA"
        Using cnn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter(SQL, cnn)
                ' REGISTRO_CUIT here is the Module1 field reached through the Imports, the same
                ' value the other queries use.
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", DateSerial(GetAnioPeriodo(periodo), GetMesPeriodo(periodo), 1))
                ' Day 0 of the next month is the last day of this one. For February 2024,
                ' DateSerial(2024, 3, 0) gives February 29, and for December, DateSerial(year, 13,
                ' 0) rolls over to December 31.
                da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", DateSerial(GetAnioPeriodo(periodo), GetMesPeriodo(periodo) + 1, 0))
                da.Fill(dt)
                dt.Columns.Add("RENGLON", GetType(Int32))
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Builds the practiced-withholdings report with REGISTRO_CUIT, year and month parameters, like
    ''' the other listing reports.
    ''' </summary>
    Public Shared Function CREATE_REPORT_RETENCIONES_PRACTICADAS(periodo As String) As ReportDocument
        Dim REPORT = New cLI_Listados_movimientos_ddjj_iibb_retenciones_practicadas_misiones
        REPORT.DataSourceConnections.Item(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, GalteMex.Module1.INTEGRATED_SECURITY)
        REPORT.DataSourceConnections.Item(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        REPORT.VerifyDatabase()
        REPORT.SetParameterValue("REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
        REPORT.SetParameterValue("ANIO", GalteMex.Module1.GetAnioPeriodo(periodo))
        REPORT.SetParameterValue("MES", GalteMex.Module1.GetMesPeriodo(periodo))
        REPORT.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        Return REPORT
    End Function

    ''' <summary>
    ''' Writes one comma-separated line per practiced withholding from
    ''' TABLA_RETENCIONES_PRACTICADAS_MISIONES: date, certificate, name, address, CUIT, net amount
    ''' and percentage, numbering RENGLON in written order. Every column read here must exist in the
    ''' rows that oLI_RETENCIONES_PRACTICADAS_IIBB.SQL returns, alongside the RENGLON column the
    ''' loader adds.
    ''' </summary>
    Public Shared Sub EXPORTAR_ARCHIVO_RETENCIONES_PRACTICADAS_MISIONES_TXT(dtRetenciones_practicadas As DataTable, NombreArchivo As String)
        ERRORR = ""

        Dim cant_error As Integer = 0
        Dim cant_filas As Integer = dtRetenciones_practicadas.Rows.Count
        Dim renglon As Integer = 0
        Using sw As New System.IO.StreamWriter(NombreArchivo, False, System.Text.Encoding.ASCII)
        For Each row As DataRow In dtRetenciones_practicadas.Rows
            renglon = renglon + 1
            row("RENGLON") = renglon
            sw.Write(Format(row("FECHA"), "dd-MM-yyyy") & ",")
            sw.Write(row("NUMERO_CERTIFICADO").ToString() & ",")
            sw.Write(Sincomas(row("NOMBRE").ToString) & ",")
            sw.Write(Sincomas(row("DOMICILIO").ToString) & ",")
            sw.Write(FormatoCuit(row("NUMERO_DOCUMENTO").ToString) & ",")
            sw.Write(FormatSeparadorDecimalPunto(row("IMPORTE_NETO")) & ",")
            sw.WriteLine(FormatSeparadorDecimalPunto(row("PORCENTAJE")))
        Next
        sw.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Writes the practiced-perceptions file from the PERCEPCIONES table built by
    ''' TABLA_PERCEPCIONES_PRACTICADAS_MISIONES, in one of two layouts chosen by periodo. Before any
    ''' file is opened, every row must have a CUIT document type. The first row that does not stops
    ''' the method, setting ERRORR to name its renglon, so no file is created or overwritten.
    ''' </summary>
    Public Shared Sub EXPORTAR_ARCHIVO_PERCEPCIONES_PRACTICADAS_MISIONES_TXT(ds As DataSetListados_movimientos_agentes_ingresos_brutos, NombreArchivo As String, periodo As String)
        ERRORR = ""
        For Each row As DataSetListados_movimientos_agentes_ingresos_brutos.PERCEPCIONESRow In ds.PERCEPCIONES
            If row.TIPO_DOCUMENTO <> mLI_TIPOS.LI_TiposDocumentoENUM.CUIT Then
                ERRORR = "Se encontró un error en la línea " & row("renglon").ToString() & ", el tipo de documento distinto a CUIT no es válido."
                Exit Sub
            End If
        Next

        ' This is a string comparison, not a date comparison, so the order only holds when periodo
        ' has the same shape as 2023/05. For example, 2023/06 and 2024/01 compare as later and
        ' take the eleven-field layout with associated vouchers, while earlier values take the
        ' seven-field layout.
        If periodo >= "2023/05" Then
            Dim cant_error As Integer = 0
            Dim cant_filas As Integer = ds.PERCEPCIONES.Count
            Dim renglon As Integer = 0
            Using sw As New System.IO.StreamWriter(NombreArchivo, False, System.Text.Encoding.ASCII)
            For Each row As DataSetListados_movimientos_agentes_ingresos_brutos.PERCEPCIONESRow In ds.PERCEPCIONES
                ' Invalid rows are skipped and get RENGLON 0. RENGLON therefore counts only
                ' written lines, and an invalid row between two valid ones leaves no gap in the
                ' numbering.
                If row.VALIDO Then
                    renglon += 1
                    row.RENGLON = renglon
                    sw.Write(Format(row.FECHA, "dd-MM-yyyy") & ",")
                    sw.Write(TipoComprobanteCompra(row.TIPO_COMPROBANTE) & ",")
                    ' This layout pads NUMERO1 to five digits and joins it to NUMERO2 without a
                    ' hyphen, so 12 and 345 become 0001200000345. The associated voucher below
                    ' uses four digits for its first part.
                    sw.Write(Format(row.NUMERO1, "00000") & Format(row.NUMERO2, "00000000") & ",")
                    sw.Write(Sincomas(row.NOMBRE.ToString) & ",")
                    sw.Write(FormatoCuit(row.NUMERO_DOCUMENTO) & ",")
                    ' The base is written without its sign: -500.00 is written as 500.00, and 0
                    ' stays 0.
                    If row.BASE_IMPONIBLE > 0 Then
                        sw.Write(FormatSeparadorDecimalPunto(row.BASE_IMPONIBLE) & ",")
                    Else
                        sw.Write(FormatSeparadorDecimalPunto(-1 * row.BASE_IMPONIBLE) & ",")
                    End If
                    sw.Write(FormatSeparadorDecimalPunto(row.ALICUOTA) & ",")
                    If Not row.TIPO_ASOCIADO Is DBNull.Value Then
                        sw.Write(TipoComprobanteCompra(CType(row.TIPO_ASOCIADO, Short)) & ",")
                        sw.Write(Format(row.NUMERO1_ASOCIADO, "0000") & Format(row("NUMERO2_ASOCIADO"), "00000000") & ",")
                        sw.Write(Format(row.FECHA_ASOCIADO, "dd-MM-yyyy") & ",")
                        sw.WriteLine(FormatoCuit(row.NUMERO_DOCUMENTO_ASOCIADO))
                    Else
                        ' With no associated voucher, three bare commas and the line end leave the
                        ' four associated fields empty, so every line keeps eleven fields.
                        sw.Write(",")
                        sw.Write(",")
                        sw.Write(",")
                        sw.WriteLine("")
                    End If
                Else
                    row.RENGLON = 0
                End If

            Next
            sw.Close()
            End Using
        Else
            ' The older layout writes every row, valid or not, keeps the sign of the base, pads
            ' NUMERO1 to four digits and leaves RENGLON untouched.
            Dim cant_error As Integer = 0
            Dim cant_filas As Integer = ds.PERCEPCIONES.Count
            Dim renglon As Integer = 0
            Using sw As New System.IO.StreamWriter(NombreArchivo, False, System.Text.Encoding.ASCII)
            For Each row As DataSetListados_movimientos_agentes_ingresos_brutos.PERCEPCIONESRow In ds.PERCEPCIONES
                renglon = renglon + 1
                sw.Write(Format(row.FECHA, "dd-MM-yyyy") & ",")
                sw.Write(TipoComprobanteCompra(row.TIPO_COMPROBANTE) & ",")
                sw.Write(Format(row.NUMERO1, "0000") & Format(row.NUMERO2, "00000000") & ",")
                sw.Write(Sincomas(row.NOMBRE) & ",")
                sw.Write(FormatoCuit(row.NUMERO_DOCUMENTO) & ",")
                sw.Write(FormatSeparadorDecimalPunto(row.BASE_IMPONIBLE) & ",")
                sw.WriteLine(FormatSeparadorDecimalPunto(row.ALICUOTA))
            Next
            sw.Close()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Writes the purchase-invoice information file using @ as the separator instead of a comma and
    ''' dd/MM/yyyy for the date, starting each line with the supplier CUIT. The table must have the
    ''' columns read here plus a RENGLON column, which is filled with each row's 1-based position.
    ''' </summary>
    Public Shared Sub EXPORTAR_REGIMEN_INFORMACION_COMPRA_MEDICAMENTOS_MISIONES_TXT(dtFacturasCompra As DataTable, NombreArchivo As String)
        ERRORR = ""
        Dim cant_error As Integer = 0
        Dim cant_filas As Integer = dtFacturasCompra.Rows.Count
        Dim renglon As Integer = 0
        Using sw As New System.IO.StreamWriter(NombreArchivo, False, System.Text.Encoding.ASCII)
        For Each row As DataRow In dtFacturasCompra.Rows
            renglon = renglon + 1
            row("RENGLON") = renglon
            sw.Write(FormatoCuit(row("NUMERO_DOCUMENTO").ToString) & "@")
            sw.Write(Sincomas(row("NOMBRE").ToString) & "@")
            ' The voucher number has no separator between its parts, so 1 and 42 give
            ' 000100000042.
            sw.Write(Format(row("NUMERO1"), "0000") & Format(row("NUMERO2"), "00000000") & "@")
            sw.Write(TipoComprobanteCompra(row("TIPO_COMPROBANTE")) & "@")
            sw.Write(Format(row("FECHA_CONTABLE"), "dd/MM/yyyy") & "@")
            sw.Write(FormatSeparadorDecimalPunto(row("IMPORTE_TOTAL")) & "@")
            sw.WriteLine(FormatSeparadorDecimalPunto(row("IMPORTE_NETO")))
        Next
        sw.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Maps a voucher type code to the label the text files use. Codes 5, 6 and 1 give FA_A, FA_B
    ''' and FA_C; 9, 10 and 3 give NC_A, NC_B and NC_C; 7, 8 and 2 give ND_A, ND_B and ND_C. Any
    ''' other code, such as 11, is written as OTRO, so a new voucher type needs its own case here to
    ''' get a distinct label.
    ''' </summary>
    Private Shared Function TipoComprobanteCompra(tipo_comprobante As Int16) As String
        Select Case tipo_comprobante
            Case 5
                Return "FA_A"
            Case 6
                Return "FA_B"
            Case 1
                Return "FA_C"
            Case 9
                Return "NC_A"
            Case 10
                Return "NC_B"
            Case 3
                Return "NC_C"
            Case 7
                Return "ND_A"
            Case 8
                Return "ND_B"
            Case 2
                Return "ND_C"
            Case Else
                Return "OTRO"
        End Select
    End Function

    ''' <summary>
    ''' Returns the letter when it equals A, B, M or E and an empty string otherwise, so an empty or
    ''' Nothing input also gives "". Unlike the rest of the class, it is an instance method and
    ''' needs an oDDJJIIBB object to be called.
    ''' </summary>
    Private Function LetraFactura(letra As String) As String
        If letra = "A" Or letra = "B" Or letra = "M" Or letra = "E" Then
            Return letra
        Else
            Return ""
        End If
    End Function

End Class
