Imports System.Data.SqlClient
Imports System.IO
Imports GalteMex

''' <summary>
''' Writes the text file of a bank credit list (SJ_LIQUIDACIONES_LISTAS_PAGO and its detail) for the
''' bank's payroll service, and marks the list as generated. Two layouts: the old one, one fixed-width
''' line per employee led by the agreement number, and the new one, a header line with the company,
''' agreement, payment date, count and total, then one line per employee. Amounts are written in
''' cents, zero-padded; text fields are padded with spaces and cut to their width.
''' </summary>
Public Class oSJ_Movimientos_listas_acreditacion

    ''' <summary>Default name of the new-layout file: CR, agreement, year, month and list number.</summary>
    Public Shared Function NOMBRE_NUEVO(ByVal anio As Short, ByVal mes As Short, ByVal numero As Short, ByVal convenio As Integer) As String
        ' Convenio 123, mes 3 and numero 1 give "CR00123_" followed by the four-digit year and
        ' "0301.TXT". An agreement above 99999 prints more than five digits and lengthens the
        ' name.
        Return "CR" & Format(convenio, "00000") & "_" & Format(anio, "0000") & Format(mes, "00") & Format(numero, "00") & ".TXT"
    End Function

    ''' <summary>
    ''' Each line is the five-digit agreement followed by Linea, with no header. An empty list
    ''' writes an empty file and still marks it generated. MarcarGenerado runs only after the writer
    ''' has closed, so an exception while writing leaves the list unmarked.
    ''' </summary>
    Public Shared Sub GenerarViejo(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal numero As Short, ByVal convenio As Integer, ByVal archivo As String)
        Dim dt As DataTable = Detalle(anio, mes, liquidacion, numero)
        Using sw As New StreamWriter(archivo, False, System.Text.Encoding.ASCII)
            For Each dr As DataRow In dt.Rows
                sw.WriteLine(Format(convenio, "00000") & Linea(dr))
            Next
        End Using
        MarcarGenerado(anio, mes, liquidacion, numero)
    End Sub

    Public Shared Sub GenerarNuevo(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal numero As Short, ByVal archivo As String)
        Dim dt As DataTable = Detalle(anio, mes, liquidacion, numero)
        ' The header total sums the exact IMPORTE values before any conversion to cents. It can
        ' therefore differ from the sum of the per-line amounts, which are each rounded
        ' separately. A null IMPORTE makes CDec throw before the file is opened.
        Dim total As Decimal = 0
        For Each dr As DataRow In dt.Rows
            total += CDec(dr("IMPORTE"))
        Next

        Dim convenio As Long = 0
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlCommand("SELECT NUMERO_CONVENIO FROM SJ_LIQUIDACIONES_LISTAS_PAGO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cm.Parameters.AddWithValue("@NUMERO", numero)
                ' When no list row matches, ExecuteScalar returns Nothing, CLng turns that into 0,
                ' and the header shows "00000". A null NUMERO_CONVENIO makes CLng throw.
                convenio = CLng(cm.ExecuteScalar())
            End Using
        End Using

        Using sw As New StreamWriter(archivo, False, System.Text.Encoding.ASCII)
            ' The header has "1", then the CUIT without dashes in 11 characters, the five-digit
            ' agreement, the payment date as yyyyMMdd, the row count in six digits and the total
            ' in 15-digit cents.
            sw.WriteLine("1" & Texto(oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT).Replace("-", ""), 11) & Format(convenio, "00000") &
                         Format(oSJ_LIQUIDACIONES_LISTAS_PAGO.SELECT_FECHA_PAGO(anio, mes, liquidacion, numero), "yyyyMMdd") &
                         Format(dt.Rows.Count, "000000") & Centavos(total))
            For Each dr As DataRow In dt.Rows
                ' Detail lines start with "2" in this layout, where the old layout starts each
                ' line with the agreement.
                sw.WriteLine("2" & Linea(dr))
            Next
        End Using
        MarcarGenerado(anio, mes, liquidacion, numero)
    End Sub

    ' Branch (3), account (15), amount in cents (15), CUIL (11), legajo (10) and name (30).
    Private Shared Function Linea(ByVal dr As DataRow) As String
        ' Each line is 84 characters. The account is trimmed and zero-padded, and only its last 15
        ' characters are kept. A legajo with no match in SJ_TABLA_LEGAJOS has null CUIL, NOMBRE
        ' and branch, which become blanks through ToString.
        Return Texto(dr("CR_SUCURSAL").ToString, 3) & Microsoft.VisualBasic.Strings.Right(New String("0"c, 15) & dr("NUMERO_CUENTA").ToString.Trim, 15) &
               Centavos(CDec(dr("IMPORTE"))) & Texto(dr("CUIL").ToString.Replace("-", ""), 11) & Format(CLng(dr("LEGAJO")), "0000000000") &
               Texto(dr("NOMBRE").ToString, 30)
    End Function

    Private Shared Function Centavos(ByVal importe As Decimal) As String
        ' An importe of 1234.567 becomes 123456.7, which Decimal.Round turns into 123457 and
        ' formats as "000000000123457".
        Return Format(Decimal.Round(importe * 100D, 0), "000000000000000")
    End Function

    Private Shared Function Texto(ByVal valor As String, ByVal largo As Integer) As String
        ' The padding is as long as the field, so the result is always exactly largo characters:
        ' "ABC" with 5 gives "ABC  ", and a longer value is cut to its first largo characters.
        Return Microsoft.VisualBasic.Strings.Left(valor & New String(" "c, largo), largo)
    End Function

    Private Shared Function Detalle(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal numero As Short) As DataTable
        Dim dt As New DataTable
        ' The ORDER BY sets the order of lines in the file. The LEFT JOIN keeps detail rows whose
        ' legajo has no entry in SJ_TABLA_LEGAJOS.
        Using da As New SqlDataAdapter("SELECT D.LEGAJO, D.NUMERO_CUENTA, D.IMPORTE, L.CUIL, L.NOMBRE, L.CR_SUCURSAL FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE D LEFT JOIN SJ_TABLA_LEGAJOS L ON L.REGISTRO_CUIT = D.REGISTRO_CUIT AND L.LEGAJO = D.LEGAJO WHERE D.REGISTRO_CUIT = @REGISTRO_CUIT AND D.ANIO = @ANIO AND D.MES = @MES AND D.LIQUIDACION = @LIQUIDACION AND D.NUMERO = @NUMERO ORDER BY D.RENGLON, D.LEGAJO", CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            da.SelectCommand.Parameters.AddWithValue("@MES", mes)
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            da.SelectCommand.Parameters.AddWithValue("@NUMERO", numero)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Private Shared Sub MarcarGenerado(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal numero As Short)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The flag update runs inside this transaction. If UPDATE_GENERADO throws, Commit is
            ' never reached, and disposing the connection ends the transaction without committing
            ' it.
            Dim tr As SqlTransaction = cn.BeginTransaction
            oSJ_LIQUIDACIONES_LISTAS_PAGO.UPDATE_GENERADO(tr, anio, mes, liquidacion, numero, True)
            tr.Commit()
        End Using
    End Sub

End Class
