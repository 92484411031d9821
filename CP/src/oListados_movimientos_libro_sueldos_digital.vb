' Builds the Crystal Reports salary book of one liquidation and hands it back unprinted, so the
' caller decides whether to print, export or show it. The main report and its CONCEPTOS subreport
' are first pointed at the program's SQL Server database. The report is then given the data of the
' company in REGISTRO_CUIT, the period, the letterhead choice and the starting page number. The
' company's salary-book format sets the paper orientation.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports GalteMex

''' <summary>
''' The printed digital salary book of a liquidation: the salary book report of the liquidation,
''' one employee after another, with the letterhead and first page the user chose.
''' </summary>
Public Class oListados_movimientos_libro_sueldos_digital

    Public Shared Function CrearReportDocumentPorLegajo(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal conMembrete As Boolean, ByVal conLogo As Boolean, ByVal numero As Integer) As ReportDocument
        Dim cr As New crLibro_sueldos_liquidacion_no_agrupado

        ' The main report and the CONCEPTOS subreport each keep their own connection.
        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cr.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        cr.Subreports("CONCEPTOS").DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cr.Subreports("CONCEPTOS").DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        ' Refresh and VerifyDatabase run before any SetParameterValue call, because refreshing a
        ' Crystal report drops parameter values it already holds.
        cr.Refresh()
        cr.VerifyDatabase()

        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        cr.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        cr.SetParameterValue("ANIO", anio)
        cr.SetParameterValue("MES", mes)
        cr.SetParameterValue("LIQUIDACION", liquidacion)
        ' The month total is always requested here; callers cannot turn it off.
        cr.SetParameterValue("IMPRIMIR_TOTAL_MES", True)
        cr.SetParameterValue("MEMBRETE", conMembrete)
        ' numero becomes the first page number the book prints, so a caller can continue numbering
        ' after an earlier book.
        cr.SetParameterValue("PAGINA_INICIAL", numero)
        cr.SetParameterValue("TITULO_LIBRO_SUELDOS", oTABLA_CUIT.SELECT_TITULO_LIBRO_SUELDOS(REGISTRO_CUIT))
        cr.SetParameterValue("NOMBRE_SOFTWARE", Windows.Forms.Application.ProductName)

        ' Only the Vertical format gives portrait; any other value stored for the company gives
        ' landscape.
        If oTABLA_CUIT.SELECT_SJ_TIPO_FORMATO_LIBRO_SUELDOS(REGISTRO_CUIT) = mSJ_TIPOS.SJ_TiposFormatoLibroSueldosENUM.Vertical Then
            cr.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Else
            cr.PrintOptions.PaperOrientation = PaperOrientation.Landscape
        End If

        Return cr
    End Function

End Class
