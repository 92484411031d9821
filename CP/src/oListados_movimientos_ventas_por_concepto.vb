Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports GalteMex
Imports GalteMex.Module1

''' <summary>
''' Data and reports of the sales listing by concept and by tax-debit type: the company's sales invoices
''' dated between two days feed the detailed and the summary report of each grouping.
''' </summary>
Public Class oListados_movimientos_ventas_por_concepto

    ''' <summary>
    ''' Both bounds are reduced to midnight by .Date, so a desde of 10:00 on the 1st and a hasta of
    ''' 18:00 on the 31st are sent as 00:00 on the 1st and 00:00 on the 31st. The dataset is filled
    ''' in full before it is returned. A hasta earlier than desde returns no rows, and the reports
    ''' built from it then have no invoices.
    ''' </summary>
    Public Shared Function GetRegistros(desde As Date, hasta As Date) As DataSetLI_Listados_movimientos_ventas_conceptos
        Dim ds As New DataSetLI_Listados_movimientos_ventas_conceptos
        Dim SQL As String = "SELECT REGISTRO_CUIT, REGISTRO FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND FECHA >= @FECHA_DESDE AND FECHA <= @FECHA_HASTA"
        Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", desde.Date)
            da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", hasta.Date)
            da.Fill(ds.REGISTROS_VENTAS_FACTURAS)
        End Using
        Return ds
    End Function

    ''' <summary>
    ''' The four Get functions differ only in the report class they create, and each one runs the
    ''' same Preparar. A single dataset from GetRegistros can therefore feed every grouping,
    ''' detailed or summary, without another query.
    ''' </summary>
    Public Shared Function GetLI_Listados_movimientos_ventas_por_concepto_detallado(ds As DataSetLI_Listados_movimientos_ventas_conceptos, desde As Date, hasta As Date) As crLI_Listados_movimientos_ventas_por_concepto_detallado
        Dim cr As New crLI_Listados_movimientos_ventas_por_concepto_detallado
        Preparar(cr, ds, desde, hasta)
        Return cr
    End Function

    Public Shared Function GetLI_Listados_movimientos_ventas_por_concepto_resumido(ds As DataSetLI_Listados_movimientos_ventas_conceptos, desde As Date, hasta As Date) As crLI_Listados_movimientos_ventas_por_concepto_resumido
        Dim cr As New crLI_Listados_movimientos_ventas_por_concepto_resumido
        Preparar(cr, ds, desde, hasta)
        Return cr
    End Function

    Public Shared Function GetLI_Listados_movimientos_ventas_por_tipo_debito_detallado(ds As DataSetLI_Listados_movimientos_ventas_conceptos, desde As Date, hasta As Date) As crLI_Listados_movimientos_ventas_por_tipo_debito_fiscal_detallado
        Dim cr As New crLI_Listados_movimientos_ventas_por_tipo_debito_fiscal_detallado
        Preparar(cr, ds, desde, hasta)
        Return cr
    End Function

    Public Shared Function GetLI_Listados_movimientos_ventas_por_tipo_debito_resumido(ds As DataSetLI_Listados_movimientos_ventas_conceptos, desde As Date, hasta As Date) As crLI_Listados_movimientos_ventas_por_tipo_debito_fiscal_resumido
        Dim cr As New crLI_Listados_movimientos_ventas_por_tipo_debito_fiscal_resumido
        Preparar(cr, ds, desde, hasta)
        Return cr
    End Function

    ''' <summary>
    ''' Connects the report to the database, gives it the selected invoices and the company's heading.
    ''' </summary>
    Private Shared Sub Preparar(cr As ReportDocument, ds As DataSetLI_Listados_movimientos_ventas_conceptos, desde As Date, hasta As Date)
        ' Only REGISTROS_VENTAS_FACTURAS is replaced by the dataset below, and any other table the
        ' report reads uses this connection and logon.
        cr.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cr.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        cr.Database.Tables.Item("REGISTROS_VENTAS_FACTURAS").SetDataSource(ds.REGISTROS_VENTAS_FACTURAS)
        ' VerifyDatabase runs after the table is swapped for the dataset, so the check covers the
        ' table the report will actually read.
        cr.VerifyDatabase()
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        ' The address is built as "street - locality - province". The province name is looked up
        ' from the province code stored for the company.
        cr.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT)))
        cr.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ' The heading gets desde and hasta as passed in, time included, while GetRegistros
        ' filtered on their .Date values.
        cr.SetParameterValue("FECHA_DESDE", desde)
        cr.SetParameterValue("FECHA_HASTA", hasta)
        cr.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
    End Sub

End Class
