''' <summary>
''' Holds shared constants and mutable settings for the whole application, plus helpers for database
''' connections, schema changes, rounding, period strings and number formatting.
''' ParametrosConexionBaseDatos fills the SQL Server fields. CADENA_CONEXION_SQLSERVER and
''' SERVIDOR_INSTANCIA_SQLSERVER rebuild their text from those fields on every read, so the fields
''' must be set before any connection is opened. The schema helpers take the caller's transaction
''' and run on its connection, so the caller decides whether to commit or roll back. The period
''' helpers convert between "MM/yyyy" and "yyyy/MM" text by fixed character positions, so they
''' expect exactly those layouts.
''' </summary>
Public Module Module1

    Public Const CONSTANTES_CP_SEGURIDAD_SISTEMA As String = "CONTADORES PUBLICOS"
    Public Const CONSTANTES_LI_SEGURIDAD_SISTEMA As String = "LIQUIDACION IVA"
    Public Const CONSTANTES_SJ_SEGURIDAD_SISTEMA As String = "SUELDOS Y JORNALES"
    Public Const CONSTANTES_SEGURIDAD_SISTEMA_CG As String = "CONTABILIDAD GENERAL"

    Public Const CONST_TILDE As String = "√"
    Public Const CONST_MELRILIA_NOMBRE_MARCA As String = "Melrilia Software"
    Public Const CONST_MELRILIA_TE As String = "0000-555000"
    Public Const CONST_MELRILIA_FAX As String = "0000-555000"
    Public Const CONST_MELRILIA_E_MAIL As String = "contacto@software.example"
    Public Const CONST_MELRILIA_WEB As String = "http://www.software.example"
    Public Const CONST_MELRILIA_FTP_URL As String = "ftp://ftp.software.example"
    Public Const CONST_MELRILIA_FTP_USER As String = "<FTP_USER>"
    Public Const CONST_MELRILIA_FTP_PASSWORD As String = "<FTP_PASSWORD>"
    Public Const CONST_FORMATO_DOS_DECIMALES As String = "###,###,##0.00"
    ''' <summary>
    ''' Three sections apply to positive, negative and zero values, so a zero amount is shown as a
    ''' single space instead of "0.00".
    ''' </summary>
    Public Const CONST_FORMATO_MONTO_SIN_CEROS As String = "###,###,##0.00;-###,###,##0.00; "
    ''' <summary>
    ''' Always shows at least two decimals and up to six, so 1.5 gives "1.50" and 1.1234567 gives
    ''' "1.123457".
    ''' </summary>
    Public Const CONST_FORMATO_PRECISO As String = "###,###,##0.00####"
    Public Const CONST_FORMATO_FECHA As String = "dd/MM/yyyy"

    Public Const CONST_CODIGO_JURISDICCION_MISIONES As Short = 914
    Public Const CONST_CODIGO_JURISDICCION_BUENOS_AIRES As Short = 902

    Public Const CONST_WIDTH_MENU As Integer = 1113
    Public Const CONST_HEIGHT_MENU As Integer = 670
    Public Const CONST_WIDTH_VENTANA As Integer = 1113
    Public Const CONST_HEIGHT_VENTANA As Integer = 580

    Public REGISTRO_CUIT As Integer
    Public Const CONST_REGISTRO_ABONADO As Integer = 0

    ''' <summary>
    ''' Declared as a field, not a Const, so other code can change it at run time.
    ''' </summary>
    Public CONST_KEYDES As String = "CLAVEDES"
    Public CONST_DEMO As Boolean = False
    Public CADENA_CONEXION_TABLAS As String
    Public PATH_ARCHIVOS_DE_PROGRAMA As String
    Public PATH_MIS_DOCUMENTOS As String
    Public PATH_TEMP As String
    Public Const CONST_FECHA_VERSION As Date = #9/13/2021#

    Public CONST_COLOR_BACKCOLOR_TOTAL As System.Drawing.Color = Color.LightGray
    Public CONST_COLOR_FORECOLOR_TOTAL As System.Drawing.Color = Color.Black
    ''' <summary>
    ''' Built once when the module is first used, taking the product name from the running
    ''' application.
    ''' </summary>
    Public CONST_FIRMA_MAILS As String = "-------------------------------------" & vbCrLf &
        "PD: ENVIADO DESDE " & Application.ProductName & vbCrLf &
        " DE Melrilia Software" & vbCrLf &
        "TE: 0000-555000" & vbCrLf &
        "FAX: 0000-555000" & vbCrLf &
        "E-MAIL: contacto@software.example" & vbCrLf &
        "WEB: http://www.software.example"

    Public CONST_AFIP_CODIGO_IMPUESTO_IVA As Short = 767
    Public CONST_AFIP_CODIGO_IMPUESTO_GANANCIAS As Short = 217

    'VERSION DEMO: VERSION LIMITADA A 300 CAMPOS ACTUALIZABLE
    Public CONST_DEMO_MAXIMOS As Integer = 300
    Public CONST_DEMO_CUIT As String = "30111111118"

    'ultima version del codigo fuente del CP, almacena la ultima version al correr el procedimiento PROC_VERSION_CP
    Public VERSION_CP_MAS_RECIENTE As String = ""

    Public USUARIO As String = ""

    Public SERVIDOR_SQLSERVER As String = ""
    Public INSTANCIA_SQLSERVER As String = ""
    Public NOMBRE_BASE_DATOS As String = ""
    Public LOGIN_NAME_SQLSERVER As String = ""
    Public PASSWORD_SQLSERVER As String = ""
    Public TIMEOUT_SQLSERVER As Integer = 60
    Public INTEGRATED_SECURITY As Boolean = False
    ''' <summary>
    ''' Always uses SQL Server login credentials and enables MARS (MultipleActiveResultSets), so one
    ''' connection can have several open readers. The named instance is joined with a backslash, so
    ''' server "SRV" and instance "SQLEXPRESS" give "SRV\SQLEXPRESS". "TIMEOUT" is the connection
    ''' timeout in seconds.
    ''' </summary>
    Public ReadOnly Property CADENA_CONEXION_SQLSERVER() As String
        Get
            Dim txt_servidor As String
            If INSTANCIA_SQLSERVER <> "" Then
                txt_servidor = SERVIDOR_SQLSERVER & "\" & INSTANCIA_SQLSERVER
            Else
                txt_servidor = SERVIDOR_SQLSERVER
            End If
            Return String.Format("Data Source={0}; Initial Catalog = {1}; MultipleActiveResultSets=True; User ID = {2}; Password = {3}; TIMEOUT = {4}",
                               txt_servidor,
                               NOMBRE_BASE_DATOS,
                               LOGIN_NAME_SQLSERVER,
                               PASSWORD_SQLSERVER,
                               TIMEOUT_SQLSERVER)
        End Get
    End Property

    ''' <summary>
    ''' Does not change TIMEOUT_SQLSERVER, which keeps its current value (60 unless changed
    ''' elsewhere).
    ''' </summary>
    Public Sub ParametrosConexionBaseDatos(ByVal pServidor_sqlserver As String, ByVal pInstancia_sqlserver As String, ByVal pNombre_base_datos As String, ByVal pLogin_name_sqlserver As String, ByVal pPassword_sqlserver As String)
        SERVIDOR_SQLSERVER = pServidor_sqlserver
        INSTANCIA_SQLSERVER = pInstancia_sqlserver
        LOGIN_NAME_SQLSERVER = pLogin_name_sqlserver
        PASSWORD_SQLSERVER = pPassword_sqlserver
        NOMBRE_BASE_DATOS = pNombre_base_datos
    End Sub

    ''' <summary>
    ''' Repeats the server/instance logic of CADENA_CONEXION_SQLSERVER, so both must be changed
    ''' together to stay consistent.
    ''' </summary>
    Public ReadOnly Property SERVIDOR_INSTANCIA_SQLSERVER() As String
        Get
            Dim txt_servidor As String
            If INSTANCIA_SQLSERVER <> "" Then
                txt_servidor = SERVIDOR_SQLSERVER & "\" & INSTANCIA_SQLSERVER
            Else
                txt_servidor = SERVIDOR_SQLSERVER
            End If
            Return txt_servidor
        End Get
    End Property

    ''' <summary>
    ''' The statement runs inside the given transaction on that transaction's connection. The table
    ''' name is inserted as written, so the caller must pass a valid identifier, bracketed if it has
    ''' spaces or is a reserved word.
    ''' </summary>
    Public Sub DROP_TABLE(ByVal trs As SqlClient.SqlTransaction, ByVal nombre_tabla As String)
        Dim txtsql As String = "DROP TABLE " & nombre_tabla
        Using cmd As New SqlClient.SqlCommand(txtsql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Produces the same statement as ALTER_TABLE_DROP_COLUMN. The only difference is the extra
    ''' space.
    ''' </summary>
    Public Sub DROP_COLUMN(ByVal trs As SqlClient.SqlTransaction, ByVal nombre_tabla As String, ByVal nombre_campo As String)
        Dim txtsql As String = "ALTER TABLE  " & nombre_tabla & " DROP COLUMN " & nombre_campo
        Using cmd As New SqlClient.SqlCommand(txtsql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' sp_rename takes the column as "table.column", so table "CLIENTES" and column "NOM" become
    ''' the object name "CLIENTES.NOM". Both names are passed as parameters, not joined into the SQL
    ''' text.
    ''' </summary>
    Public Sub ALTER_TABLE_RENAME_COLUMN(ByVal trs As SqlClient.SqlTransaction, ByVal nombre_tabla As String, ByVal nombre_campo As String, ByVal nuevo_nombre As String)
        Dim txtsql As String = "EXEC sp_rename @OBJNAME, @NEWNAME, 'COLUMN'"
        Using cmd As New SqlClient.SqlCommand(txtsql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@OBJNAME", nombre_tabla & "." & nombre_campo)
            cmd.Parameters.AddWithValue("@NEWNAME", nuevo_nombre)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' tipo_dato is appended as written and may include nullability or defaults, for example
    ''' "DECIMAL(18,2) NULL".
    ''' </summary>
    Public Sub ALTER_TABLE_ADD_COLUMN(ByVal trs As SqlClient.SqlTransaction, ByVal nombre_tabla As String, ByVal nombre_campo As String, ByVal tipo_dato As String)
        Dim txtsql As String = "ALTER TABLE " & nombre_tabla & " ADD " & nombre_campo & " " & tipo_dato
        Using cmd As New SqlClient.SqlCommand(txtsql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub ALTER_TABLE_DROP_COLUMN(ByVal trs As SqlClient.SqlTransaction, ByVal nombre_tabla As String, ByVal nombre_campo As String)
        Dim txtsql As String = "ALTER TABLE " & nombre_tabla & " DROP COLUMN " & nombre_campo
        Using cmd As New SqlClient.SqlCommand(txtsql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Sends a Tab keystroke to the active window, so focus moves to the next control as if the
    ''' user had pressed Tab.
    ''' </summary>
    Public Sub SendTab()
        SendKeys.Send("{TAB}")
    End Sub

    Public Function Redondeo(ByVal importe As Decimal, ByVal decimales As Integer) As Decimal
        ' Rounds half away from zero by working on the absolute value and restoring the sign. For
        ' example, 2.345 to two places gives 234.5 + 0.5 = 235, so 2.35, and -2.345 gives -2.35.
        ' The ^ operator yields Double, so the power of ten is converted to Decimal and the
        ' arithmetic runs in Decimal.
        Dim factor As Decimal = CDec(10 ^ decimales)
        Redondeo = Math.Sign(importe) * Int(Math.Abs(importe) * factor + 0.5D) / factor
    End Function
    ''' <summary>
    ''' Uses the same half-away-from-zero formula as Redondeo and gives the same results.
    ''' </summary>
    Public Function Redondeo5(ByVal importe As Decimal, ByVal decimales As Integer) As Decimal
        Dim factor As Decimal = CDec(10 ^ decimales)
        Redondeo5 = Math.Sign(importe) * Int(Math.Abs(importe) * factor + 0.5D) / factor
    End Function
    Public Function Redondeo51(ByVal importe As Decimal, ByVal decimales As Integer) As Decimal
        ' Adds 0.499 instead of 0.5, so an exact half rounds toward zero. For 2.345 to two places:
        ' 234.5 + 0.499 = 234.999, truncated to 234, giving 2.34. For 2.3451: 235.009, giving
        ' 2.35. The power of ten is a Double here, so the arithmetic runs in Double.
        Redondeo51 = Math.Sign(importe) * Int(Math.Abs(importe) * (10 ^ decimales) + 0.499) / (10 ^ decimales)
    End Function

    ''' <summary>
    ''' A partir Del periodo calendario, por ej: 10/2008 se obtine el mes del ano 
    ''' </summary>
    ''' <param name="periodo"></param>
    ''' <returns>mes de 1 a 12 como numero entero</returns>
    ''' <remarks></remarks>
    Public Function GetMesPeriodo(ByVal periodo As String) As Short
        ' Expects "MM/yyyy". A string shorter than two characters throws
        ' ArgumentOutOfRangeException, and non-digits throw FormatException.
        Return Short.Parse(periodo.Substring(0, 2))
    End Function
    ''' <summary>
    ''' A partir Del periodo calendario, por ej: 10/2008 se obtine el ano
    ''' </summary>
    ''' <param name="periodo"></param>
    ''' <returns>ano de 4 digitos: 2008 como numero entero</returns>
    ''' <remarks></remarks>
    Public Function GetAnioPeriodo(ByVal periodo As String) As Short
        ' Takes the four characters after "MM/", so "10/2008" gives 2008. A shorter string throws
        ' ArgumentOutOfRangeException.
        Return Short.Parse(periodo.Substring(3, 4))
    End Function

    ''' <summary>
    ''' Indica el periodo calendario a partir de Ano y Mes numericos, por ej, para 2010 y 3 (marzo),
    ''' devuelve "2010/03" como tipo String (cadena). 
    ''' </summary>
    ''' <param name="anio">ano como 4 digitos</param>
    ''' <param name="mes">mes de 1 a 12 como numero entero</param>
    ''' <returns>"2010/03" como tipo String (cadena).</returns>
    ''' <remarks></remarks>
    Public Function GetPeriodoYYYYMM(ByVal anio As Short, ByVal mes As Short) As String
        ' The values are not range-checked, so month 13 gives "2010/13".
        Return Format(anio, "0000") & "/" & Format(mes, "00")
    End Function

    ''' <summary>
    ''' Indica el periodo calendario a partir de Ano y Mes numericos, por ej, para 2010 y 3 (marzo),
    ''' devuelve "03/2010" como tipo String (cadena). 
    ''' </summary>
    ''' <param name="anio">ano como 4 digitos</param>
    ''' <param name="mes">mes de 1 a 12 como numero entero</param>
    ''' <returns>"03/2010" como tipo String (cadena).</returns>
    ''' <remarks></remarks>
    Public Function GetPeriodoMMYYYY(ByVal anio As Short, ByVal mes As Short) As String
        Return Format(mes, "00") & "/" & Format(anio, "0000")
    End Function

    ''' <summary>
    ''' Indica el periodo "2010/03" a partir del periodo calendario representado como cadena "03/2010".
    ''' </summary>
    ''' <param name="periodo">periodo como cadena: 03/2010 </param>
    ''' <returns>periodo como cadena: "2010/03" 
    ''' </returns>
    ''' <remarks></remarks>
    Public Function GetPeriodoYYYYMM(ByVal periodo As String) As String
        'a partir de una cadena de 03/2010
        Return periodo.Substring(3, 4) & "/" & periodo.Substring(0, 2)
    End Function

    ''' <summary>
    ''' Reverses the overload above: for "2010/03", Substring(5, 2) is "03" and Substring(0, 4) is
    ''' "2010", giving "03/2010".
    ''' </summary>
    Public Function GetPeriodoMMYYYY(ByVal periodo As String) As String
        'a partir de una cadena de 2010/03
        Return periodo.Substring(5, 2) & "/" & periodo.Substring(0, 4)
    End Function

    Public Function GetLiquidacionPeriodo(ByVal periodo As String) As Short
        ' Converts the last two characters, so "10/2008" gives 8. Text that is not numeric throws
        ' InvalidCastException.
        Return CType(Microsoft.VisualBasic.Right(periodo, 2), Short)
    End Function

    Public Function FormatSeparadorDecimalPunto(ByVal importe As Decimal) As String
        Dim separador As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' The "0.00" format has no group separators, so only the decimal separator is replaced.
        ' Under a comma-decimal culture, 1234.5 becomes "1234,50" and then "1234.50".
        FormatSeparadorDecimalPunto = Replace(Format(importe, "0.00"), separador, ".")
    End Function
    Public Function FormatConPuntoDecimal(ByVal x As Decimal, ByVal sFormat As String) As String
        Dim separador As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        FormatConPuntoDecimal = Format(x, sFormat)
        ' Only the first separator found is replaced, and group separators are kept as the culture
        ' and format produced them. Under a comma-decimal culture, Format(2.5, "0.00") gives
        ' "2,50", and the Mid statement changes position 2 to give "2.50".
        Dim posicion As Integer = InStr(FormatConPuntoDecimal, separador)
        If posicion > 0 Then
            Mid(FormatConPuntoDecimal, posicion, 1) = "."
        End If
    End Function
    Public Function FormatSepararConComa(ByVal Monto As Decimal) As String
        Dim sSeparador As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator

        ' Reads the currency decimal separator, not the number one. Under a period-decimal
        ' culture, 12.5 gives "12.50" and then "12,50".
        FormatSepararConComa = Replace(Format(Monto, "0.00"), sSeparador, ",")
    End Function

    Public Function PeriodoMesAnterior() As String
        ' Day 0 of the current month is the last day of the previous month, so in January the
        ' result is December of the previous year. In this .NET format the "/" is the current
        ' culture's date separator.
        Return Format(DateSerial(Year(Date.Today), Month(Date.Today), 0), "MM/yyyy")
    End Function

End Module

''' <summary>
''' Records the application's schema version in a VERSION table that is meant to hold one row.
''' CREATE makes the table, the two-argument UPDATE_VERSION writes the number and the three-argument
''' overload inserts or updates it. SELECT_VERSION reads the number back on its own connection,
''' outside any transaction.
''' </summary>
Public Class oVERSION

    Public Shared VERSION_CODIGO_FUENTE As Integer = 1314
    Public Shared CONST_FECHA_VERSION_CODIGO_FUENTE As Date = #9/11/2025#

    ''' <summary>
    ''' Runs inside the caller's transaction, so the new table disappears again if that transaction
    ''' is rolled back.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        Dim txtsql As String
        txtsql = "CREATE TABLE VERSION (NUMERO INT, FECHA DATETIME, LLAVE NVARCHAR(8), F_MODI DATETIME)"
        Using cmd As New SqlClient.SqlCommand(txtsql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Opens a separate connection, so it does not see uncommitted changes from another
    ''' transaction. With no rows, ExecuteScalar returns Nothing and the result is 0. A NULL NUMERO
    ''' gives DBNull, and the conversion then throws InvalidCastException.
    ''' </summary>
    Public Shared Function SELECT_VERSION() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT NUMERO FROM VERSION", cn)
                SELECT_VERSION = CType(cmd.ExecuteScalar, Integer)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Has no WHERE clause, so it updates every row and leaves FECHA unchanged. On an empty table
    ''' nothing is written.
    ''' </summary>
    Public Shared Sub UPDATE_VERSION(trs As SqlClient.SqlTransaction, numero As Integer)
        Using cmd As New SqlClient.SqlCommand("UPDATE VERSION SET NUMERO = @NUMERO, F_MODI = @F_MODI", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Counts the rows first, so an empty table gets one new row and a non-empty one has all rows
    ''' updated. Both steps run in the same transaction, and F_MODI takes the client machine's
    ''' clock.
    ''' </summary>
    Public Shared Sub UPDATE_VERSION(trs As SqlClient.SqlTransaction, numero_version As Integer, fecha_version As DateTime)
        Dim total As Integer

        Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM VERSION", trs.Connection, trs)
            total = Convert.ToInt32(cmd.ExecuteScalar())
        End Using

        If total = 0 Then
            Using cmd As New SqlClient.SqlCommand("INSERT INTO VERSION (NUMERO, FECHA, F_MODI) VALUES (@NUMERO, @FECHA, @F_MODI)", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@NUMERO", numero_version)
                cmd.Parameters.AddWithValue("@FECHA", fecha_version)
                cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd.ExecuteNonQuery()
            End Using
        Else
            Using cmd As New SqlClient.SqlCommand("UPDATE VERSION SET NUMERO = @NUMERO, FECHA = @FECHA, F_MODI = @F_MODI", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@NUMERO", numero_version)
                cmd.Parameters.AddWithValue("@FECHA", fecha_version)
                cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd.ExecuteNonQuery()
            End Using
        End If
    End Sub

End Class
