' Reads one month of type-1 tax amounts from purchase invoices and turns them into a fixed-layout
' text export and a set of ready-to-print Crystal reports. Both the query and every report read
' the SQL Server settings and REGISTRO_CUIT from GalteMex.Module1, so they always work on the same
' registered taxpayer. The DataTable returned by DATATABLE_PERCEPCIONES is the expected input of
' EXPORTAR_PERCEPCIONES_SUFRIDAS_CM_TXT, which needs its RENGLON column and the selected field
' names. The report builders are independent of the export and only attach connection data and
' parameters; the report files do their own querying.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Text
Imports GalteMex
Class oDDJJ_CM

    ''' <summary>
    ''' Returns the rows ordered by FECHA_CONTABLE and then F_ALTA, which is the order the export
    ''' writes them in; a month with no matches yields a table with all columns and zero rows.
    ''' </summary>
    Public Shared Function DATATABLE_PERCEPCIONES(ByVal anio As Short, ByVal mes As Short) As DataTable
        Dim dtTemp As New DataTable
        ' RENGLON is added before Fill, so the query columns are appended after it and it stays
        ' DBNull until the export numbers the rows; without it, the export's drFila("RENGLON")
        ' assignment throws.
        dtTemp.Columns.Add("RENGLON", GetType(Integer))
        ' The concatenated 1 makes the text "TIPO = 1". The INNER JOIN to LI_TIPOS_PROVINCIA drops
        ' invoices whose CODIGO_JURISDICCION has no match, while the LEFT JOIN keeps rows with no
        ' voucher-type description. EXISTS keeps only tax lines whose jurisdiction is listed in
        ' LI_TABLA_JURISDICCIONES_CM for the same REGISTRO_CUIT.
        Dim cadenaSQL As String = "SELECT 
                           LI_COMPRAS_FACTURAS_IMPUESTOS.TIPO,
                           LI_COMPRAS_FACTURAS_IMPUESTOS.DESCRIPCION,
                           LI_COMPRAS_FACTURAS_IMPUESTOS.TIPO_JURISDICCION_IIBB,
                           LI_COMPRAS_FACTURAS_IMPUESTOS.IMPORTE,
                           LI_COMPRAS_FACTURAS.FECHA_CONTABLE,
                           LI_COMPRAS_FACTURAS.FECHA,
                           LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE,
                           LI_COMPRAS_FACTURAS.LETRA,
                           LI_COMPRAS_FACTURAS.NUMERO1,
                           LI_COMPRAS_FACTURAS.NUMERO2,
                           LI_COMPRAS_FACTURAS.NUMERO_DOCUMENTO,
                           LI_COMPRAS_FACTURAS.NOMBRE,
                           LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_CORTA_TIPO_COMPROBANTE, 
                           LI_TIPOS_PROVINCIA.NOMBRE AS NOMBRE_JURISDICCION 
                           FROM LI_COMPRAS_FACTURAS_IMPUESTOS 
                           INNER JOIN LI_COMPRAS_FACTURAS ON 
                           LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS_IMPUESTOS.REGISTRO_CUIT AND 
                           LI_COMPRAS_FACTURAS.REGISTRO = LI_COMPRAS_FACTURAS_IMPUESTOS.REGISTRO 
                           LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE 
                           INNER JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_COMPRAS_FACTURAS.CODIGO_JURISDICCION 
                           WHERE 
                           LI_COMPRAS_FACTURAS_IMPUESTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                           LI_COMPRAS_FACTURAS_IMPUESTOS.TIPO = " & 1 & " AND 
                           LI_COMPRAS_FACTURAS.ANIO = @ANIO AND 
                           LI_COMPRAS_FACTURAS.MES = @MES AND 
                           EXISTS (SELECT * FROM LI_TABLA_JURISDICCIONES_CM WHERE REGISTRO_CUIT = LI_COMPRAS_FACTURAS_IMPUESTOS.REGISTRO_CUIT AND CODIGO = LI_COMPRAS_FACTURAS_IMPUESTOS.TIPO_JURISDICCION_IIBB)
                           ORDER BY FECHA_CONTABLE, F_ALTA"
        ' Fill opens and closes the connection by itself, and Using disposes the adapter even if
        ' the query fails.
        Using dataAdapterTemp As New SqlClient.SqlDataAdapter(cadenaSQL, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            ' The taxpayer comes from shared module state rather than a parameter, so changing
            ' Module1.REGISTRO_CUIT before the call changes which company is read.
            dataAdapterTemp.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
            dataAdapterTemp.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            dataAdapterTemp.SelectCommand.Parameters.AddWithValue("@MES", mes)
            dataAdapterTemp.Fill(dtTemp)
        End Using
        Return dtTemp
    End Function

    ''' <summary>
    ''' Overwrites NombreArchivo (append is False) with one line per row and no separators between
    ''' fields, so each field's width fixes the layout. It also writes RENGLON into the caller's
    ''' table. ASCII encoding turns any non-ASCII character in the data into "?".
    ''' </summary>
    Public Shared Sub EXPORTAR_PERCEPCIONES_SUFRIDAS_CM_TXT(ByVal dtPercepciones_sufridas As DataTable, ByVal NombreArchivo As String)
        Dim cantidadRenglones As Integer = dtPercepciones_sufridas.Rows.Count

        Using objWriter As New StreamWriter(NombreArchivo, False, Encoding.ASCII)
        Dim Nrorenglon As Integer = 0
        For Each drFila As DataRow In dtPercepciones_sufridas.Rows
            Nrorenglon += 1
            ' Numbers rows 1..n in table order, so after the export RENGLON matches each row's
            ' line position in the file.
            drFila("RENGLON") = Nrorenglon
            objWriter.Write(drFila("TIPO_JURISDICCION_IIBB").ToString)
            ' The document number is written in whatever form FormatoCuit returns, with no padding
            ' added here.
            objWriter.Write(FormatoCuit(drFila("NUMERO_DOCUMENTO").ToString))
            ' In a custom date format "/" is the current culture's date separator; day 5 of month
            ' 3 gives "05/03/" followed by the four-digit year.
            objWriter.Write(Format(drFila("FECHA"), "dd/MM/yyyy"))
            ' Pads to four digits, for example 12 gives "0012"; values above 9999 keep all their
            ' digits and lengthen the line.
            objWriter.Write(Format(drFila("NUMERO1"), "0000"))
            ' Pads to eight digits, for example 345 gives "00000345".
            objWriter.Write(Format(drFila("NUMERO2"), "00000000"))
            ' The stored type is converted to Short for the lookup and becomes a single letter.
            objWriter.Write(TipoFacturaCompraCM(drFila("TIPO_COMPROBANTE")))
            objWriter.Write(drFila("LETRA").ToString)
            ' Eight integer digits and two rounded decimals, then any "." becomes ",": 1234.5
            ' gives "00001234.50" and then "00001234,50". Negative amounts get a leading "-",
            ' which makes the line one character longer.
            objWriter.WriteLine(Replace(Format(drFila("IMPORTE"), "00000000.00"), ".", ",", Compare:=vbBinaryCompare))
        Next
        objWriter.Close()
        End Using

    End Sub

    'CREAR REPORTES
    Public Shared Function Crear_crListados_movimientos_ddjj_cm_datos_comunes_detallado(ByVal anio As Short, ByVal mes As Short) As crListados_movimientos_ddjj_cm_datos_comunes_detallado

        ' Builds a new report object each call; the caller owns it and is responsible for closing
        ' it.
        Dim cReporte As New crListados_movimientos_ddjj_cm_datos_comunes_detallado
        ' Points the report's first data connection at the module's server and database. The
        ' INTEGRATED_SECURITY flag decides whether Windows authentication is used, and the logon
        ' below supplies the SQL credentials.
        cReporte.DataSourceConnections.Item(0).SetConnection(
        SERVIDOR_INSTANCIA_SQLSERVER,
        NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER,
        PASSWORD_SQLSERVER)

        ' Runs after the connection is set, so the report's tables are checked against the
        ' configured database before parameters are filled.
        cReporte.VerifyDatabase()
        cReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cReporte.SetParameterValue("ANIO", anio)
        cReporte.SetParameterValue("MES", mes)
        ' Application.ProductName comes from the assembly's product attribute and is passed for
        ' display in the report.
        cReporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return cReporte
    End Function

    ''' <summary>
    ''' Same connection and parameter sequence as the detailed builder above; only the report class
    ''' differs.
    ''' </summary>
    Public Shared Function Crear_crListados_movimientos_ddjj_cm_datos_comunes_resumido(ByVal anio As Short, ByVal mes As Short) As crListados_movimientos_ddjj_cm_datos_comunes_resumido

        Dim cReporte As New crListados_movimientos_ddjj_cm_datos_comunes_resumido
        cReporte.DataSourceConnections.Item(0).SetConnection(
        SERVIDOR_INSTANCIA_SQLSERVER,
        NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER,
        PASSWORD_SQLSERVER)

        cReporte.VerifyDatabase()
        cReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cReporte.SetParameterValue("ANIO", anio)
        cReporte.SetParameterValue("MES", mes)
        cReporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return cReporte
    End Function

    ''' <summary>
    ''' Connects and parameterizes the detailed report class for this section exactly like the other
    ''' builders. Parameter names must exist in the report, or SetParameterValue fails.
    ''' </summary>
    Public Shared Function Crear_crListados_movimientos_ddjj_cm_art14_detallado(ByVal anio As Short, ByVal mes As Short) As crListados_movimientos_ddjj_cm_art14_detallado

        Dim cReporte As New crListados_movimientos_ddjj_cm_art14_detallado
        cReporte.DataSourceConnections.Item(0).SetConnection(
        SERVIDOR_INSTANCIA_SQLSERVER,
        NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER,
        PASSWORD_SQLSERVER)

        cReporte.VerifyDatabase()
        cReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cReporte.SetParameterValue("ANIO", anio)
        cReporte.SetParameterValue("MES", mes)
        cReporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return cReporte
    End Function

    ''' <summary>
    ''' Summary counterpart of the builder above, with identical setup steps.
    ''' </summary>
    Public Shared Function Crear_crListados_movimientos_ddjj_cm_art14_resumido(ByVal anio As Short, ByVal mes As Short) As crListados_movimientos_ddjj_cm_art14_resumido

        Dim cReporte As New crListados_movimientos_ddjj_cm_art14_resumido
        cReporte.DataSourceConnections.Item(0).SetConnection(
        SERVIDOR_INSTANCIA_SQLSERVER,
        NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER,
        PASSWORD_SQLSERVER)

        cReporte.VerifyDatabase()
        cReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cReporte.SetParameterValue("ANIO", anio)
        cReporte.SetParameterValue("MES", mes)
        cReporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return cReporte
    End Function

    ''' <summary>
    ''' Detailed builder for this section. REGISTRO_CUIT again comes from module state, not from an
    ''' argument.
    ''' </summary>
    Public Shared Function Crear_crListados_movimientos_ddjj_cm_regimenes_especiales_detallado(ByVal anio As Short, ByVal mes As Short) As crListados_movimientos_ddjj_cm_regimenes_especiales_detallado

        Dim cReporte As New crListados_movimientos_ddjj_cm_regimenes_especiales_detallado
        cReporte.DataSourceConnections.Item(0).SetConnection(
        SERVIDOR_INSTANCIA_SQLSERVER,
        NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER,
        PASSWORD_SQLSERVER)

        cReporte.VerifyDatabase()
        cReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cReporte.SetParameterValue("ANIO", anio)
        cReporte.SetParameterValue("MES", mes)
        cReporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return cReporte
    End Function

    ''' <summary>
    ''' Summary counterpart, with the same connection, verification and four parameters.
    ''' </summary>
    Public Shared Function Crear_crListados_movimientos_ddjj_cm_regimenes_especiales_resumido(ByVal anio As Short, ByVal mes As Short) As crListados_movimientos_ddjj_cm_regimenes_especiales_resumido

        Dim cReporte As New crListados_movimientos_ddjj_cm_regimenes_especiales_resumido
        cReporte.DataSourceConnections.Item(0).SetConnection(
        SERVIDOR_INSTANCIA_SQLSERVER,
        NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER,
        PASSWORD_SQLSERVER)

        cReporte.VerifyDatabase()
        cReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cReporte.SetParameterValue("ANIO", anio)
        cReporte.SetParameterValue("MES", mes)
        cReporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return cReporte
    End Function

    ''' <summary>
    ''' Detailed builder; anio and mes are passed unchanged as the report's ANIO and MES.
    ''' </summary>
    Public Shared Function Crear_crListados_movimientos_ddjj_cm_regimen_general_detallado(ByVal anio As Short, ByVal mes As Short) As crListados_movimientos_ddjj_cm_regimen_general_detallado

        Dim cReporte As New crListados_movimientos_ddjj_cm_regimen_general_detallado
        cReporte.DataSourceConnections.Item(0).SetConnection(
        SERVIDOR_INSTANCIA_SQLSERVER,
        NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER,
        PASSWORD_SQLSERVER)

        cReporte.VerifyDatabase()
        cReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cReporte.SetParameterValue("ANIO", anio)
        cReporte.SetParameterValue("MES", mes)
        cReporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return cReporte
    End Function

    ''' <summary>
    ''' Summary counterpart of the preceding builder, with identical setup.
    ''' </summary>
    Public Shared Function Crear_crListados_movimientos_ddjj_cm_regimen_general_resumido(ByVal anio As Short, ByVal mes As Short) As crListados_movimientos_ddjj_cm_regimen_general_resumido

        Dim cReporte As New crListados_movimientos_ddjj_cm_regimen_general_resumido
        cReporte.DataSourceConnections.Item(0).SetConnection(
        SERVIDOR_INSTANCIA_SQLSERVER,
        NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER,
        PASSWORD_SQLSERVER)

        cReporte.VerifyDatabase()
        cReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cReporte.SetParameterValue("ANIO", anio)
        cReporte.SetParameterValue("MES", mes)
        cReporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return cReporte
    End Function

    ''' <summary>
    ''' Detailed builder for this section, following the same connect, verify and parameter order.
    ''' </summary>
    Public Shared Function Crear_crListados_movimientos_ddjj_cm_total_no_gravado_detallado(ByVal anio As Short, ByVal mes As Short) As crListados_movimientos_ddjj_cm_total_no_gravado_detallado

        Dim cReporte As New crListados_movimientos_ddjj_cm_total_no_gravado_detallado
        cReporte.DataSourceConnections.Item(0).SetConnection(
        SERVIDOR_INSTANCIA_SQLSERVER,
        NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER,
        PASSWORD_SQLSERVER)

        cReporte.VerifyDatabase()
        cReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cReporte.SetParameterValue("ANIO", anio)
        cReporte.SetParameterValue("MES", mes)
        cReporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return cReporte
    End Function

    ''' <summary>
    ''' Summary counterpart; like every builder here it returns the report without loading or
    ''' printing it.
    ''' </summary>
    Public Shared Function Crear_crListados_movimientos_ddjj_cm_total_no_gravado_resumido(ByVal anio As Short, ByVal mes As Short) As crListados_movimientos_ddjj_cm_total_no_gravado_resumido

        Dim cReporte As New crListados_movimientos_ddjj_cm_total_no_gravado_resumido
        cReporte.DataSourceConnections.Item(0).SetConnection(
        SERVIDOR_INSTANCIA_SQLSERVER,
        NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER,
        PASSWORD_SQLSERVER)

        cReporte.VerifyDatabase()
        cReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cReporte.SetParameterValue("ANIO", anio)
        cReporte.SetParameterValue("MES", mes)
        cReporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return cReporte
    End Function

    ''' <summary>
    ''' Reduces a numeric voucher type to the one-letter code the export writes: "F", "C", "D" or
    ''' "R". For example, 26 gives "C" and 11 gives "R".
    ''' </summary>
    Private Shared Function TipoFacturaCompraCM(ByVal tipo As Short) As String
        Dim cadena As String
        Select Case tipo
            Case 1, 5, 6, 13, 16, 17, 24, 27 'Factura A, B, C, Liq.A, Liq.B, Liq. C, Doc.A, Doc.B, Doc.C
                cadena = "F"
            Case 9, 10, 26, 29 'NCA, NCB, NCC, NCG
                cadena = "C"
            Case 7, 8, 25, 28 'NDA, NDB, NDC, NDG
                cadena = "D"
            Case 4, 11, 12 'Recibos,Ordenes de pago, Otros Ingresos
                cadena = "R"
            ' Any unlisted code, such as 2 or 3, also gives "F", so the function never returns
            ' Nothing and the export line always has a type letter.
            Case Else
                cadena = "F"
        End Select
        Return cadena
    End Function

End Class
