' Starts the desktop application and holds shared helpers for the rest of it. Main runs a fixed
' startup sequence: it picks a configuration folder, loads local settings, checks the license,
' makes sure a SQL Server database is reachable (sending the user to the database dialog when it
' is not), logs in, upgrades the database, offers updates, initializes the web service clients and
' only then runs the main form. Any step that fails or is cancelled ends the process with End. The
' remaining functions are stateless helpers for tax ID, bank account and barcode check digits, for
' decimal separators, for mail, and for saving grid column widths per user.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.IO
Imports GalteMex
Imports Melrilia_Logger
Imports TellaNo
Imports Melrilia_Driver_HARDKey

Module Module1
    ''' <summary>
    ''' Windows Forms dialogs and controls expect a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()>
    Sub Main()
        ' Registered first, so exceptions thrown later in startup still reach the logger.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf CurrentDomain_UnhandledException

        PATH_MIS_DOCUMENTOS = New IO.DirectoryInfo(My.Computer.FileSystem.SpecialDirectories.MyDocuments).FullName
        PATH_ARCHIVOS_DE_PROGRAMA = Application.StartupPath
        PATH_TEMP = New IO.DirectoryInfo(My.Computer.FileSystem.SpecialDirectories.Temp).FullName

        Application.EnableVisualStyles()

        ' Init must fill PATHS before the choice below. With one entry that entry is used
        ' directly. With more, the user chooses one.
        oConfiguracionPATHs.Init()

        If oConfiguracionPATHs.PATHS.Count > 1 Then
            Dim cancelado As Boolean
            Dim f As frmPaths = My.Forms.frmPaths
            f.ShowDialog()
            If f.CANCELADO = False Then
                ' Assumes the dialog only returns without cancelling when a row is selected. The
                ' path is read from the row's second column.
                oConfiguracionPATHs.PATH_ACTUAL = f.lv.SelectedItems(0).SubItems(1).Text
                cancelado = False
            Else
                cancelado = True
            End If
            f.Dispose()
            f = Nothing
            ' End stops the process at once, so nothing after this point runs on cancel.
            If cancelado Then
                End
            End If
        Else
            ' Requires Init to have produced at least one path; an empty list throws here.
            oConfiguracionPATHs.PATH_ACTUAL = oConfiguracionPATHs.PATHS(0)
        End If

        ' The log file and CP.LOG both live in the chosen configuration folder. Local settings and
        ' the license check must come after this line.
        oLogger.PathLog = oConfiguracionPATHs.PATH_ACTUAL
        NOMBRE_ARCHVIVO_DIALOGOS_CP_LOG = oConfiguracionPATHs.PATH_ACTUAL + "\CP.LOG"

        oConfiguracionLocal.Init()

        If oControlLicencia.CONTROL_LICENCIA(Date.Today) = False Then
            End
        End If


        Try
            ' An empty database name means it was never configured. The dialog is offered before
            ' any connection attempt, and cancelling it ends the application.
            If oConfiguracionLocal.NOMBRE_BASE_DATOS = "" Then
                MostrarError("No se ha configurado la ubicación de la base de datos", "Iniciando aplicacion (Main).", "A continuación establezca la ubicación de la base de datos " + NOMBRE_BASE_DATOS, Nothing)
                If EstablecerBaseDatos() = False Then
                    End
                End If
            End If
        Catch ex As Exception
            MostrarExepcion("No se pudo consultar el archivo de configuración local.", "Iniciando aplicación (Main)", ex, "Comuníquese con el soporte técnico del Sistema.")
            ' Rethrowing leaves the exception unhandled, so it reaches
            ' CurrentDomain_UnhandledException for logging.
            Throw ex
        End Try


        ' Must run before the existence check and the connection test below. Those read the global
        ' connection values and CADENA_CONEXION_SQLSERVER, not oConfiguracionLocal.
        ParametrosConexionBaseDatos(oConfiguracionLocal.SERVIDOR_SQLSERVER, _
                                    oConfiguracionLocal.INSTANCIA_SQLSERVER, _
                                    oConfiguracionLocal.NOMBRE_BASE_DATOS, _
                                    oConfiguracionLocal.LOGIN_NAME_SQLSERVER, _
                                    oConfiguracionLocal.PASSWORD_SQLSERVER _
                                    )


        Try
            If oSQLServerManagement.EXISTE_DATABASE( _
                     SERVIDOR_SQLSERVER, INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, _
                   LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER) = False Then

                MostrarError("La ubicación " _
                    + oConfiguracionLocal.SERVIDOR_SQLSERVER + "\" + oConfiguracionLocal.INSTANCIA_SQLSERVER _
                    + " no contiene la base de datos " + NOMBRE_BASE_DATOS _
                    , "Main()", "A continuación indique una ubicación válida.", Nothing)

                If EstablecerBaseDatos() = False Then
                    End
                End If

            End If
        Catch ex As Exception
            ' An exception here means the server could not be queried at all, as opposed to the
            ' database being absent. Both cases lead to the same configuration dialog.
            MostrarExepcion("No se tiene acceso a la base de datos.", "Iinicando aplicación (Main)", ex, "Por favor haga click en Aceptar y luego configure con los parámetros correctos.")

            If EstablecerBaseDatos() = False Then
                MostrarExclamacion("No se pudo lograr la conexion.", "INICIO")
                End
            End If
        End Try

        Try
            ' The connection is opened and closed only as a test. A failure reopens the
            ' configuration dialog.
            Using oConexionSQLServer As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                oConexionSQLServer.Open()
                oConexionSQLServer.Close()
            End Using
        Catch ex As Exception
            If EstablecerBaseDatos() = False Then
                End
            End If
        End Try

        ' Login comes after connectivity is confirmed, because the database upgrade and everything
        ' later need an authenticated session.
        If oSeguridad.Login() = False Then
            End
        End If

        ' Schema upgrade runs after login, so it uses a working connection.
        VERSION.ACTUALIZA_BASE_DATOS()


        ' Passing False keeps the automatic check quiet: it shows nothing on network errors and
        ' only shows the dialog under the rules inside it.
        MostrarDialogoActualizacionDisponible(False)

        ' Compared as text. Once the value is stored, the notice and browser launch happen only
        ' once per installation.
        If oConfiguracionLocal.NOVEDADES_VERSION < "1044" Then
            oConfiguracionLocal.NOVEDADES_VERSION = "1044"
            oConfiguracionLocal.Grabar()
            MostrarInformacion("Instaló una nueva versión." + vbCrLf + vbCrLf + _
                               "A continuación se abrirá el navegador para que ud. pueda leer las novedades.", Nothing)
            ' A failure to open the browser is ignored so that startup continues.
            Try
                System.Diagnostics.Process.Start("www.vendor.example/archivos/cp/VERSION1044.htm")
            Catch ex As Exception
            End Try
        End If


        oDriverWSAfip.Init()
        oWSFEV1.Init()
        oWSPersonaA5.Init()

        ' Blocks until the main form closes. The lines after it are shutdown work.
        Application.Run(frmIniciar)

        ' The hardware key connection is released only when the license uses that control type.
        If oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY" Then
            oHARDKEY.FinConexionHARDKey(21)
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the user confirmed the database dialog and False when it was cancelled.
    ''' Disposing the default form instance makes the next access through My.Forms create a fresh
    ''' one.
    ''' </summary>
    Private Function EstablecerBaseDatos() As Boolean
        Dim f As frmBase_datos = My.Forms.frmBase_datos
        f.ShowDialog()
        Dim cancelado As Boolean
        If f.cancelado = False Then
            cancelado = False
        Else
            cancelado = True
        End If
        f.Dispose()
        Return Not cancelado
    End Function

    Public Function FormatoCuit(ByVal cuit As String) As String
        ' Expects at least 11 characters and splits them 2-8-1, so "XXYYYYYYYYZ" becomes
        ' "XX-YYYYYYYY-Z". A shorter string makes Substring throw.
        Return cuit.Substring(0, 2) + "-" + cuit.Substring(2, 8) + "-" + cuit.Substring(10, 1)
    End Function

    Public Function Sincomas(ByVal texto As String) As String
        Dim resultado As String = texto
        ' Replace already removes every comma in one pass; the loop exits once none remain.
        Do While InStr(resultado, ",") <> 0
            resultado = Replace(resultado, ",", "")
        Loop
        Return resultado
    End Function

    ''' <summary>
    ''' Strips ".", "," and the current culture's decimal separator, leaving only digits for amounts
    ''' such as "1.234,56", which becomes "123456". The position of the decimal point is lost, so
    ''' callers must already know the number of decimals.
    ''' </summary>
    Public Function SinSeparadorDecimal(ByVal Importe As String) As String
        Dim resultado As String

        resultado = Importe
        Do While InStr(resultado, ".") <> 0
            resultado = Replace(resultado, ".", "")
        Loop

        Do While InStr(resultado, ",") <> 0
            resultado = Replace(resultado, ",", "")
        Loop

        Dim sep As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Do While InStr(resultado, sep) <> 0
            resultado = Replace(resultado, sep, "")
        Loop

        Return resultado
    End Function



    Public Function FormatConComa(ByVal x As Decimal, ByVal sFormat As String) As String

        Dim sep As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

        Dim sResult As String = Format(x, sFormat)
        ' The Mid statement overwrites the single character at the separator's position with ",".
        ' With a "." culture, Format(1234.5, "0.00") gives "1234.50", which becomes "1234,50".
        Mid(sResult, InStr(sResult, sep)) = ","

        Return sResult

    End Function

    Public Function TransformarSeparadorDecimalWindows(ByVal Importe As String) As String
        Dim resultado As String
        Dim sep As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

        ' Both "." and "," become the culture separator. With ",", "12.5" becomes "12,5", but
        ' "1.234,56" becomes "1,234,56", so the input must not contain thousands separators.
        resultado = Replace(Replace(Importe, ".", sep), ",", sep)

        Return resultado
    End Function



    ''' <summary>
    ''' Removes leading zeros, so "0012" becomes "12" and "000" becomes an empty string. An empty
    ''' input is returned unchanged without indexing.
    ''' </summary>
    Public Function SinCerosIzquierda(ByVal cadena As String) As String

        Dim cadena2 As String = cadena

        If cadena2.Length > 0 Then
            While cadena.Substring(0, 1) = "0"
                cadena = cadena.Substring(1)
                ' Stops before Substring(0, 1) would be called on an empty string.
                If cadena.Length = 0 Then Exit While
            End While
        End If
        SinCerosIzquierda = cadena
    End Function

    Public Enum KeyPressedEnum
        Otros
        Dec
        Entero
        Mayusculas
    End Enum

    ''' <summary>
    ''' Intended to be called from a control's KeyPress handler with the chosen input type.
    ''' </summary>
    Public Sub KeyPressed(ByRef e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal Tipo As KeyPressedEnum = KeyPressedEnum.Otros)

        ' Enter is swallowed and replaced by Tab, so pressing Enter moves focus to the next
        ' control.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        Else
            Select Case Tipo
                Case KeyPressedEnum.Dec
                    ' Left(Format(0, ".0"), 1) yields the culture's decimal separator. When that
                    ' is not ".", a typed "." is replaced by it, so the keypad dot works in comma
                    ' cultures.
                    If e.KeyChar = "." And Left(Format(0, ".0"), 1) <> "." Then
                        e.Handled = True
                        SendKeys.Send(Left(Format(0, ".0"), 1))
                    End If
                Case KeyPressedEnum.Entero
                    ' Integer fields simply discard the dot.
                    If e.KeyChar = "." Then
                        e.Handled = True
                    End If
                Case KeyPressedEnum.Mayusculas
                    e.KeyChar = UCase(e.KeyChar)
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Builds a format string with the given number of decimals: 2 gives "0.00" and 0 gives "0.".
    ''' </summary>
    Public Function FORMATO_NUMERICO(ByVal decimales As Integer) As String
        Return "0." + New String("0", decimales)
    End Function

    Public Function CuitValido(ByVal CUIL As String) As Boolean
        ' Valida el Nro. de CUIT
        ' Algoritmo validación Digito verificador, Modulo 11 x 2.
        If Len(CUIL) <> 11 Then Return False
        Dim Digito As Integer, Suma As Integer, Res As Integer, i As Integer, Peso As Integer
        Dim CuilOk As Integer
        Suma = 0
        Peso = 5
        ' Weights run 5,4,3,2,7,6,5,4,3,2 over the first ten digits, because Peso wraps from 1
        ' back to 7.
        For i = 1 To 10
            Suma = Suma + (CInt(Mid(CUIL, i, 1)) * Peso)
            Peso = Peso - 1
            If Peso < 2 Then Peso = 7
        Next i
        ' Check digit is 11 minus the remainder, with 0 when the remainder is 0. For example, Suma
        ' 101 gives Res 2 and digit 9, Suma 99 gives digit 0, and Suma 100 gives 10, which is
        ' rejected below.
        Res = Suma Mod 11
        If Res = 0 Then
            CuilOk = 0
        Else
            CuilOk = 11 - Res
        End If
        ' When the computed digit is 10, the ID is rejected. Non-digit characters make CInt throw
        ' instead of returning False.
        If CuilOk = 10 Then
            Return False
        End If
        ' The eleventh character must equal the computed digit.
        Return CuilOk = CInt(Right(CUIL, 1))

    End Function

    ''' <summary>
    ''' Encodes a numeric string as one character per digit pair, wrapped in "(" and ")" as start
    ''' and stop characters.
    ''' </summary>
    Public Function CODIGO_BARRAS_FE_CODIFICADO_2OF5(ByVal Entrada As String) As String

        Dim Contador As Integer, Salida As String, Inicio As String, Fin As String
        Dim Entrada2 As String, NumeroMedidas As Integer

        Salida = ""
        Inicio = "("
        Fin = ")"

        Entrada2 = ""

        Entrada = Entrada.Trim()

        'First make sure we have an even number of digits
        If Entrada.Length Mod 2 <> 0 Then
            Entrada2 = "0" + Entrada
        Else
            Entrada2 = Entrada
        End If
        NumeroMedidas = Len(Entrada2)

        For Contador = 0 To NumeroMedidas - 1 Step 2
            ' Pairs 00-49 map to character codes 48-97 and pairs 50-99 map to 192-241. For
            ' example, "123" becomes "0123", the pairs 01 and 23 map to "1" and "G", and the
            ' result is "(1G)". A non-digit pair makes CInt throw.
            If Val(Entrada2.Substring(Contador, 2)) < 50 Then
                Salida = Salida + Chr(CInt(Entrada2.Substring(Contador, 2)) + 48)
            Else
                Salida = Salida + Chr(CInt(Entrada2.Substring(Contador, 2)) + 142)
            End If
        Next Contador

        CODIGO_BARRAS_FE_CODIFICADO_2OF5 = Inicio + Salida + Fin

    End Function

    ''' <summary>
    ''' Computes a modulo 10 check digit. Weights 3 and 1 alternate starting from the rightmost
    ''' digit.
    ''' </summary>
    Public Function CODIGO_BARRAS_FE_VERIFICADOR(ByVal Entrada As String) As String
        Dim Salida As String, i As Integer, elem As Integer, Suma As Integer, Verificador As Integer

        Entrada = Entrada.Trim()

        elem = Entrada.Length
        Suma = 0
        i = 1
        For contador = elem - 1 To 0 Step -1
            ' For "123": 3×3 + 2×1 + 1×3 = 14. The remainder is 4, so the digit is 10 - 4 = 6 and
            ' the result is "6".
            Suma = Suma + (CInt(Entrada.Substring(contador, 1)) * CInt(IIf(i Mod 2 = 0, 1, 3)))
            i = i + 1
        Next contador
        Verificador = Suma Mod 10
        ' A remainder of 0 yields 0 rather than 10, so the result is always a single digit.
        Salida = IIf(Verificador = 0, 0, 10 - Verificador)
        CODIGO_BARRAS_FE_VERIFICADOR = Salida.ToString.Trim
    End Function


    ''' <summary>
    ''' Verifica que la dirección de email tenga el formato válido
    ''' </summary>
    ''' <param name="email">Compara el texto como un formato válido de dirección de email</param>
    ''' <returns>Si resultó ser válido, devuelve True, caso contrario False</returns>
    ''' <remarks>Utiliza la funcionalidad de Expresiones Regulares</remarks>
    Public Function IsValidEmail(ByVal email As String) As Boolean
        If email = String.Empty Then
            Return False
        Else
            Dim oMatcher As New System.Text.RegularExpressions.Regex( _
                        "^[\w._%-]+@[\w.-]+\.[a-zA-Z]{2,4}$")
            ' The capture count is converted to Boolean: 1 for a match becomes True and 0 becomes
            ' False.
            Return oMatcher.Match(email).Captures.Count
        End If
    End Function

    ''' <summary>
    ''' Expects "MM/YYYY". The two values "99/9999" and "00/0000" are accepted without a date check.
    ''' </summary>
    Public Function PeriodoOk(ByVal periodo As String) As Boolean
        'Verifica que el periodo no sea 32/9999
        'o cualquier otra abusdez 02/2015 por ejempo. o 25/2013

        If periodo = "99/9999" Then
            Return True
        ElseIf periodo = "00/0000" Then
            Return True
        ElseIf periodo.Length >= 7 Then
            ' Month is taken from characters 0-1 and year from 3-6; the separator character is not
            ' checked. IsDate parses "01/MM/YYYY" using the current culture, so which part counts
            ' as the day depends on that culture's date order.
            If IsDate("01/" + periodo.Substring(0, 2) + "/" + periodo.Substring(3, 4)) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Public Function ReadBinaryFile(ByVal fileName As String) As Byte()
        Using fileStream As New FileStream(fileName, FileMode.Open, FileAccess.Read)
            ' An empty file gives index -1 and therefore an empty array. Files longer than
            ' Integer.MaxValue bytes make Convert.ToInt32 throw.
            Dim lastByteIndex As Integer = Convert.ToInt32(fileStream.Length - 1)
            Dim wholeFile(0 To lastByteIndex) As Byte
            fileStream.Read(wholeFile, 0, lastByteIndex + 1)
            Return wholeFile
        End Using
    End Function


    ''' <summary>
    ''' Attachments are file paths and must not be Nothing. Every exception raised while building or
    ''' sending is held, the message and client are disposed, and the exception is then rethrown to
    ''' the caller.
    ''' </summary>
    Public Sub SEND_MAIL(ByVal userName As String, ByVal password As String, ByVal host As String, ByVal port As Integer, ByVal EnableSsl As Boolean, ByVal address_to As String, ByVal address_from As String, ByVal displayName As String, ByVal subject As String, ByVal body As String, ByVal Attachments() As String)

        ' Create the MailMessage Object representing the email
        Dim msg As New MailMessage()

        'Obtenga el objeto Error del Catch y almacene en una variable 
        Dim objError As Exception = Nothing

        Dim oSmtpClient As SmtpClient = Nothing
        ' Create the credential object and set it to the stmpclient object
        Dim credential As System.Net.NetworkCredential

        Try
            credential = New System.Net.NetworkCredential(userName, password)
            oSmtpClient = New SmtpClient(host, port)
            oSmtpClient.EnableSsl = EnableSsl
            oSmtpClient.UseDefaultCredentials = False
            oSmtpClient.Credentials = credential

            ' Set the address from which the mail is send            
            ' Add one or more recipient for the mail.... 
            msg.To.Add(address_to)
            ' The sender's display name is UTF-8 encoded, like the subject and body below, so
            ' accented text survives.
            msg.From = New MailAddress(address_from, displayName, System.Text.Encoding.UTF8)
            ' Set the subject for the mail message
            msg.Subject = subject
            msg.SubjectEncoding = System.Text.Encoding.UTF8

            ' Set the body for the mail message            
            msg.Body = body
            msg.BodyEncoding = System.Text.Encoding.UTF8

            msg.Priority = MailPriority.Normal
            msg.IsBodyHtml = False

            For Each strFile As String In Attachments
                msg.Attachments.Add(New Attachment(strFile))
            Next

            ' Asks the recipient's mail client to send a read receipt to the sender address.
            msg.Headers.Add("Disposition-Notification-To", address_from)

            ' Send the mail with the smptclient object
            oSmtpClient.Send(msg)

        Catch ex As Exception
            'If an error occurs, don't forget to throw the 
            'Error object as it contains the error and stack information
            objError = ex

        End Try
        'Dispose to clear the object
        ' Mono's MailMessage.Dispose leaves the attachments' files open; a later export to the same file would fail.
        msg.Attachments.Dispose()
        msg.Dispose()
        oSmtpClient.Dispose()
        oSmtpClient = Nothing
        msg = Nothing

        ' The exception is rethrown only after cleanup, so a send failure still releases the
        ' attachment files.
        If Not IsNothing(objError) Then
            Throw objError
        End If

    End Sub

    Public Function Separador_decimal() As String
        ' Returns the currency separator, while the other helpers here use the number separator.
        ' The two can differ in some cultures.
        Return System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
    End Function

    Public Function EsUnDemo() As Boolean
        Return CONST_DEMO
    End Function

    ''' <summary>
    ''' Applies the same modulo 11 check as CuitValido: weights 5 to 2 then 7 to 2, and a computed
    ''' digit of 10 means invalid.
    ''' </summary>
    Public Function CUITL_VALIDO(ByVal CUIL As String) As Boolean

        ' Valida el Nro. de CUIT
        ' Algoritmo validación Digito verificador, Modulo 11 x 2.

        If Len(CUIL) <> 11 Then Return False

        Dim Digito As Integer, Suma As Integer, Res As Integer, i As Integer, Peso As Integer
        Dim CuilOk As Integer

        Suma = 0
        Peso = 5

        For i = 1 To 10
            Suma = Suma + (CInt(Mid(CUIL, i, 1)) * Peso)
            Peso = Peso - 1
            If Peso < 2 Then Peso = 7
        Next i

        Res = Suma Mod 11
        If Res = 0 Then
            CuilOk = 0
        Else
            CuilOk = 11 - Res
        End If
        If CuilOk = 10 Then
            Return False
        End If
        Return (CuilOk = CInt(Right(CUIL, 1)))

    End Function

    Public Function ValidaCertificadoX509(ByVal modulo As String) As Boolean

        ' A missing certificate stops the operation named by modulo, which appears in the error
        ' message.
        If oPARAMETROS.SELECT_CERTIFICADO_X509() Is Nothing Then
            MostrarError("No cuenta con un certificado instalado.", modulo, "", Nothing)
            Return False
        End If

        Dim FechaVencimiento As Date = oPARAMETROS.SELECT_CERTIFICADO_X509.NotAfter


        ' Compares calendar days only, so a certificate expiring later today still counts as
        ' valid.
        If DateSerial(FechaVencimiento.Year, FechaVencimiento.Month, FechaVencimiento.Day) < DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day) Then
            MostrarError("El día " + Format(FechaVencimiento, "dd/MM/yyyy") + " vencio su certificado digital." + vbCrLf + "Haga click en aceptar para continuar...", modulo, "", Nothing)
            Return False
        End If

        ' Expiry within 30 days, including today, only warns and still returns True. For example,
        ' expiry in 10 days gives a DateDiff of 10, which shows the notice.
        If DateDiff(DateInterval.Day, _
        DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day), _
        DateSerial(FechaVencimiento.Year, FechaVencimiento.Month, FechaVencimiento.Day)) <= 30 Then
            MostrarInformacion("El día " + Format(FechaVencimiento, "dd/MM/yyyy") + " vence su certificado digital. Pasados el día de vencimiento el sistema de autorización de CAE de Afip rechazará cualquier solicitud.", modulo)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Expects a 22-digit string. A shorter one makes Substring throw, and a non-digit makes
    ''' Integer.Parse throw. Digits 0-6 are checked by digit 7, and digits 8-20 by digit 21.
    ''' </summary>
    Public Function ValidaCBU(ByVal cbu As String) As Boolean
        Dim multiplicador1 As String = "7139713"
        Dim multiplicador2 As String = "3971397139713"

        Dim inicio As String = cbu.Substring(0, 3)
        Dim medio As String = cbu.Substring(3, 4)
        Dim verif1 As String = cbu.Substring(7, 1)
        Dim final As String = cbu.Substring(8, 13)
        Dim verif2 As String = cbu.Substring(21, 1)

        ' First block weights are 7,1,3,9,7,1,3, one per digit, taken from multiplicador1.
        Dim suma1 As Integer = Integer.Parse(inicio.Substring(0, 1)) * Integer.Parse(multiplicador1.Substring(0, 1)) + _
        Integer.Parse(inicio.Substring(1, 1)) * Integer.Parse(multiplicador1.Substring(1, 1)) + _
        Integer.Parse(inicio.Substring(2, 1)) * Integer.Parse(multiplicador1.Substring(2, 1)) + _
        Integer.Parse(medio.Substring(0, 1)) * Integer.Parse(multiplicador1.Substring(3, 1)) + _
        Integer.Parse(medio.Substring(1, 1)) * Integer.Parse(multiplicador1.Substring(4, 1)) + _
        Integer.Parse(medio.Substring(2, 1)) * Integer.Parse(multiplicador1.Substring(5, 1)) + _
        Integer.Parse(medio.Substring(3, 1)) * Integer.Parse(multiplicador1.Substring(6, 1))

        ' The check digit is the amount needed to reach the next multiple of 10: a sum of 43 gives
        ' 7, and a sum of 40 gives 0 because of the outer Mod.
        Dim digitoVerificador1 As Integer = (10 - suma1 Mod 10) Mod 10

        Dim suma2 As Integer
        ' Second block weights are 3,9,7,1,3,9,7,1,3,9,7,1,3, taken from multiplicador2.
        suma2 = Integer.Parse(final.Substring(0, 1)) * Integer.Parse(multiplicador2.Substring(0, 1)) + _
        Integer.Parse(final.Substring(1, 1)) * Integer.Parse(multiplicador2.Substring(1, 1)) + _
        Integer.Parse(final.Substring(2, 1)) * Integer.Parse(multiplicador2.Substring(2, 1)) + _
        Integer.Parse(final.Substring(3, 1)) * Integer.Parse(multiplicador2.Substring(3, 1)) + _
        Integer.Parse(final.Substring(4, 1)) * Integer.Parse(multiplicador2.Substring(4, 1)) + _
        Integer.Parse(final.Substring(5, 1)) * Integer.Parse(multiplicador2.Substring(5, 1)) + _
        Integer.Parse(final.Substring(6, 1)) * Integer.Parse(multiplicador2.Substring(6, 1)) + _
        Integer.Parse(final.Substring(7, 1)) * Integer.Parse(multiplicador2.Substring(7, 1)) + _
        Integer.Parse(final.Substring(8, 1)) * Integer.Parse(multiplicador2.Substring(8, 1)) + _
        Integer.Parse(final.Substring(9, 1)) * Integer.Parse(multiplicador2.Substring(9, 1)) + _
        Integer.Parse(final.Substring(10, 1)) * Integer.Parse(multiplicador2.Substring(10, 1)) + _
        Integer.Parse(final.Substring(11, 1)) * Integer.Parse(multiplicador2.Substring(11, 1)) + _
        Integer.Parse(final.Substring(12, 1)) * Integer.Parse(multiplicador2.Substring(12, 1))

        Dim digitoVerificador2 As Integer = (10 - suma2 Mod 10) Mod 10

        ' Both check digits must match. "And" evaluates both comparisons either way.
        Return Integer.Parse(verif1) = digitoVerificador1 And Integer.Parse(verif2) = digitoVerificador2

    End Function

    ''' <summary>
    ''' Only reports the exception; the event cannot stop the runtime from ending the process. If
    ''' logging itself fails, a message box is shown and the application is asked to exit.
    ''' </summary>
    Private Sub CurrentDomain_UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)

        Try
            Dim newExc As Exception = CType(e.ExceptionObject, Exception)
            oLogger.e("Error", newExc, New Diagnostics.StackFrame(True))
        Catch logEx As Exception
            Try
                MessageBox.Show("Fatal Non-UI Error. No se pudo registrar un error en el registro de eventos. Razón: " & logEx.Message, "Fatal Non-UI Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Finally
                Application.Exit()
            End Try
        End Try

    End Sub

    Public Function VersionMenor(ByVal version As String, ByVal otraVersion As String) As Boolean
        ' Versions are compared part by part as numbers, so "1.9" comes before "1.10". A text that
        ' is not a version (empty, when the version service did not answer) is compared as text.
        Dim v1 As System.Version = Nothing
        Dim v2 As System.Version = Nothing
        If System.Version.TryParse(version, v1) AndAlso System.Version.TryParse(otraVersion, v2) Then
            Return v1 < v2
        End If
        Return version < otraVersion
    End Function

    Public Sub MostrarDialogoActualizacionDisponible(ByVal menu As Boolean)
        ' Cleared first, so callers see an empty string when the version service cannot be
        ' reached.
        VERSION_CP_MAS_RECIENTE = ""
        Dim DetallesVersion(-1) As String
        Dim FechaVersion As Date
        Try
            Dim oVERSION As New wsVERSION.VERSIONES
            oVERSION.Url = oConfiguracionLocal.wsVERSION
            ' A 5-second timeout keeps startup from hanging on an unreachable service.
            oVERSION.Timeout = 5000
            VERSION_CP_MAS_RECIENTE = oVERSION.VersionCP

            ' Installed and latest versions are compared part by part as numbers (VersionMenor).
            If VersionMenor(Application.ProductVersion, VERSION_CP_MAS_RECIENTE) Then
                FechaVersion = oVERSION.FechaVersionCP
                DetallesVersion = oVERSION.ResumenVersionCPPreciso(Application.ProductVersion)
            Else
                ' Gives a two-element array, so the second entry stays Nothing and adds an empty
                ' line in the dialog.
                ReDim Preserve DetallesVersion(1)
                DetallesVersion(0) = "No existe una actualización disponible. El sistema está al día."
            End If
            oVERSION = Nothing

            Dim mostrarDialogo As Boolean
            ' A menu request always shows the dialog. At startup it shows only for a newer
            ' version, and then only if the user chose to always be informed or this version is
            ' newer than the last one announced.
            If menu = True Then
                mostrarDialogo = True
            ElseIf VersionMenor(Application.ProductVersion, VERSION_CP_MAS_RECIENTE) Then
                If oConfiguracionLocal.INFORMAR_ACTUALIZACION_DISPONIBLE = True Then
                    mostrarDialogo = True
                ElseIf VersionMenor(oConfiguracionLocal.VERSION_ACTUALIZACION_INFORMADA, VERSION_CP_MAS_RECIENTE) Then
                    mostrarDialogo = True
                Else
                    mostrarDialogo = False
                End If
            Else
                mostrarDialogo = False
            End If

            If mostrarDialogo = True Then
                Dim f As frmNuevaVersion = My.Forms.frmNuevaVersion
                f.txtVersion.Text = "Versión más reciente: " + VERSION_CP_MAS_RECIENTE + vbCrLf
                f.txtFecha.Text = "Fecha: " + Format(FechaVersion, "dd/MM/yyyy")
                f.chkMostrarSiempre.Checked = oConfiguracionLocal.INFORMAR_ACTUALIZACION_DISPONIBLE
                Dim i As Integer
                For i = 0 To DetallesVersion.Length - 1
                    f.txtDetalles.Text = f.txtDetalles.Text + DetallesVersion(i) + vbCrLf
                Next
                f.ShowDialog()

                ' The announced version is recorded, so the same version is not announced again at
                ' startup unless the user keeps the option checked.
                oConfiguracionLocal.INFORMAR_ACTUALIZACION_DISPONIBLE = f.chkMostrarSiempre.Checked
                oConfiguracionLocal.VERSION_ACTUALIZACION_INFORMADA = VERSION_CP_MAS_RECIENTE
                oConfiguracionLocal.Grabar()

                f.Dispose()
                f = Nothing
            End If

        Catch ex As Exception
            ' Network or service errors are shown only for menu requests; at startup they are
            ' ignored.
            If menu = True Then
                MostrarExepcion("No se pudo obtener datos de la versión más reciente.", "Mostrar la versión más reciente.", ex, "")
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the saved layout for this grid name and user in one transaction. If an insert fails
    ''' before Commit, disposing the uncommitted transaction rolls it back, so the old rows remain.
    ''' </summary>
    Public Sub GuardarVista(ByVal dg As DataGridView, ByVal nombre As String, ByVal usuario As String)
        Using conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            conexion.Open()
            Using t As SqlTransaction = conexion.BeginTransaction
                oCP_DATAGRIDVIEWS.DELETE(t, nombre, usuario)
                Dim i As Integer
                For i = 0 To dg.ColumnCount - 1
                    ' Each column is stored by DataPropertyName with its width. RestablecerVista
                    ' matches columns by the same key.
                    oCP_DATAGRIDVIEWS.INSERT(t, nombre, usuario, dg.Columns(i).DataPropertyName, dg.Columns(i).Width)
                Next
                t.Commit()
            End Using
        End Using
    End Sub

    Public Sub RestablecerVista(ByVal dg As DataGridView, ByVal nombre As String, ByVal usuario As String)
        Dim dt As DataTable = oCP_DATAGRIDVIEWS.SELECT_DATAGRIDVIEW(nombre, usuario)
        Dim i As Integer
        For i = 0 To dg.ColumnCount - 1
            ' Single quotes are doubled so the DataTable.Select filter stays valid for names that
            ' contain them.
            Dim rows() As DataRow = dt.Select("PROPIEDAD = '" + Replace(dg.Columns(i).DataPropertyName, "'", "''") + "'")
            ' Columns with no saved row keep their current width. When several rows match, the
            ' first one wins.
            If rows.Count > 0 Then
                dg.Columns(i).Width = rows(0).Item("ANCHO")
            End If
        Next
    End Sub

End Module
