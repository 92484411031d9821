Imports System.IO
Imports GalteMex
Imports GalteMex.Module1

''' <summary>
''' Data and files of the VAT return (F.2002) for the company in Module1.REGISTRO_CUIT: VAT withholdings
''' suffered (LI_RETENCIONES_SUFRIDAS_IVA) and applied as an agent (LI_RETENCIONES_PRACTICADAS_IVA), and the
''' perceptions suffered on purchases, written as the fixed-layout ASCII files AFIP imports.
''' </summary>
Public Class oDDJJF2002

    Public Shared Function NOMBRE_ARCHIVO_PERCEPCIONES_SUFRIDAS_TXT(anio As Int16, mes As Int16) As String
        Return "PERCEPCIONES_IVA_SUFRIDAS_" & Format(anio, "0000") & "-" & Format(mes, "00") & ".txt"
    End Function

    ''' <summary>
    ''' The withholdings suffered in the active VAT period, numbered in RENGLON.
    ''' </summary>
    Public Shared Function DATATABLE_RETENCIONES_SUFRIDAS() As DataTable
        Dim dt As New DataTable
        Dim SQL As String = "SELECT * FROM LI_RETENCIONES_SUFRIDAS_IVA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES ORDER BY FECHA, REGISTRO"
        Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", LI_ANIO_ACTIVADO)
            da.SelectCommand.Parameters.AddWithValue("@MES", LI_MES_ACTIVADO)
            da.Fill(dt)
        End Using
        dt.Columns.Add("RENGLON", GetType(Int32))
        For i As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(i)("RENGLON") = i + 1
        Next
        Return dt
    End Function

    ''' <summary>
    ''' The withholdings applied whose withholding date falls between desde and hasta, with the period they
    ''' belong to (mm/yyyy) in PERIODO.
    ''' </summary>
    Public Shared Function DATATABLE_RETENCIONES_PRACTICADAS(desde As DateTime, hasta As DateTime) As DataTable
        Dim dt As New DataTable
        Dim SQL As String = "SELECT * FROM LI_RETENCIONES_PRACTICADAS_IVA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND FECHA_EMISION_RETENCION >= @DESDE AND FECHA_EMISION_RETENCION <= @HASTA ORDER BY FECHA_EMISION_RETENCION, REGISTRO"
        Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@DESDE", desde.Date)
            da.SelectCommand.Parameters.AddWithValue("@HASTA", hasta.Date)
            da.Fill(dt)
        End Using
        dt.Columns.Add("PERIODO", GetType(String))
        For Each row As DataRow In dt.Rows
            row("PERIODO") = Format(row("MES"), "00") & "/" & Format(row("ANIO"), "0000")
        Next
        Return dt
    End Function

    ''' <summary>
    ''' One 56-character line per withholding suffered: regime code (3), agent's CUIT (11), date dd/MM/yyyy
    ''' (10), certificate number right-aligned with zeros (16) and amount with a decimal point right-aligned
    ''' in 16. RENGLON numbers the rows as written.
    ''' </summary>
    Public Shared Sub EXPORTAR_RETENCIONES_SUFRIDAS_TXT(dt As DataTable, NombreArchivo As String)
        Dim renglon As Integer = 0
        Using sw As New StreamWriter(NombreArchivo, False, System.Text.Encoding.ASCII)
            For Each row As DataRow In dt.Rows
                renglon = renglon + 1
                row("RENGLON") = renglon
                sw.Write(Format(CInt(row("CODIGO_REGIMEN")), "000"))
                sw.Write(Strings.Right(New String("0"c, 11) & row("NUMERO_DOCUMENTO").ToString.Trim, 11))
                sw.Write(Format(CDate(row("FECHA")), "dd/MM/yyyy"))
                sw.Write(Strings.Right(New String("0"c, 16) & row("NUMERO_CERTIFICADO").ToString.Trim, 16))
                sw.WriteLine(Strings.Right(Space(16) & FormatConPuntoDecimal(CDec(row("IMPORTE")), "0.00"), 16))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The withholdings applied in the SICORE layout (144 characters a line), with the VAT tax code:
    ''' voucher code (2), voucher date (10), voucher number (16), voucher amount (16), tax (3), regime (3),
    ''' operation (1), calculation base (14), withholding date (10), condition (2), suspended subjects (1),
    ''' withheld amount (14), exclusion percentage (6), bulletin date (10), document type (2), document
    ''' number (20) and original certificate (14).
    ''' </summary>
    Public Shared Sub EXPORTAR_RETENCIONES_PRACTICADAS_TXT(dt As DataTable, NombreArchivo As String)
        Using sw As New StreamWriter(NombreArchivo, False, System.Text.Encoding.ASCII)
            For Each row As DataRow In dt.Rows
                sw.Write(Format(CInt(row("CODIGO_COMPROBANTE")), "00"))
                sw.Write(Format(CDate(row("FECHA_EMISION_COMPROBANTE")), "dd/MM/yyyy"))
                sw.Write(Strings.Right(New String("0"c, 16) & row("NUMERO_COMPROBANTE").ToString.Trim, 16))
                sw.Write(Strings.Right(Space(16) & FormatConPuntoDecimal(CDec(row("IMPORTE_COMPROBANTE")), "0.00"), 16))
                sw.Write(Format(CONST_AFIP_CODIGO_IMPUESTO_IVA, "000"))
                sw.Write(Format(CInt(row("CODIGO_REGIMEN")), "000"))
                sw.Write(Strings.Right(row("CODIGO_OPERACION").ToString, 1))
                sw.Write(Strings.Right(Space(14) & FormatConPuntoDecimal(CDec(row("BASE_CALCULO")), "0.00"), 14))
                sw.Write(Format(CDate(row("FECHA_EMISION_RETENCION")), "dd/MM/yyyy"))
                sw.Write(Format(CInt(row("CODIGO_CONDICION")), "00"))
                sw.Write(Strings.Right(row("RETENCION_SUSPENDIDOS").ToString, 1))
                sw.Write(Strings.Right(Space(14) & FormatConPuntoDecimal(CDec(row("IMPORTE_RETENCION")), "0.00"), 14))
                sw.Write(Strings.Right(Space(6) & FormatConPuntoDecimal(CDec(row("PORCENTAJE_EXCLUSION")), "0.00"), 6))
                If IsDBNull(row("FECHA_BOLETIN")) Then
                    sw.Write(Space(10))
                Else
                    sw.Write(Format(CDate(row("FECHA_BOLETIN")), "dd/MM/yyyy"))
                End If
                sw.Write(Format(CInt(row("TIPO_DOCUMENTO")), "00"))
                sw.Write(Strings.Left(row("NUMERO_DOCUMENTO").ToString.Trim & Space(20), 20))
                sw.WriteLine(Strings.Left(row("NUMERO_CERTIFICADO_ORIGINAL").ToString.Trim & Space(14), 14))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' One comma-separated line per purchase with VAT perception: regime code, agent's CUIT, accounting
    ''' date dd/MM/yyyy, AFIP voucher type, point of sale-number and perception amount with a decimal point.
    ''' RENGLON numbers the rows as written.
    ''' </summary>
    Public Shared Sub EXPORTAR_PERCEPCIONES_SUFRIDAS_CSV(dt As DataTable, NombreArchivo As String)
        Dim renglon As Integer = 0
        Using sw As New StreamWriter(NombreArchivo, False, System.Text.Encoding.ASCII)
            For Each row As DataRow In dt.Rows
                renglon = renglon + 1
                row("RENGLON") = renglon
                sw.Write(Format(If(IsDBNull(row("CODIGO_REGIMEN_PERCEPCION_IVA")), 0, CInt(row("CODIGO_REGIMEN_PERCEPCION_IVA"))), "000") & ",")
                sw.Write(row("NUMERO_DOCUMENTO").ToString.Trim & ",")
                sw.Write(Format(CDate(row("FECHA_CONTABLE")), "dd/MM/yyyy") & ",")
                sw.Write(Format(CInt(row("TIPO_AFIP")), "000") & ",")
                sw.Write(Format(CInt(row("NUMERO1")), "00000") & "-" & Format(CInt(row("NUMERO2")), "00000000") & ",")
                sw.WriteLine(FormatSeparadorDecimalPunto(CDec(row("IMPORTE_PERCEPCION_IVA"))))
            Next
        End Using
    End Sub

End Class
