Imports GalteMex.oHardkeyDatos
Imports Melrilia_Logger.Module1

''' <summary>
''' Every member is Shared and the class has no fields, so each call reads the key and the service
''' afresh.
''' </summary>
Class oHabilitacionLicenciaUsoRemotaHardKey

    ''' <summary>
    ''' Returns False as soon as reading the key date, querying the service or writing the key
    ''' fails, after reporting the error through MostrarExepcion. Otherwise it returns True,
    ''' including when the remote date is earlier and nothing is written.
    ''' </summary>
    Public Shared Function HbilitacionRemotaAutomaticaHardKey(timeout As Integer) As Boolean
        Dim fecha_licencia_uso_local As Date
        Try
            ' The local date is the baseline for the comparison below, so it is read before any
            ' network call; if this read fails, the service is never contacted.
            fecha_licencia_uso_local = Melrilia_Driver_HARDKey.oHARDKEY.FechaVencimientoLicenciaUsoHARDKey()
        Catch ex As Exception
            Melrilia_Logger.Module1.MostrarExepcion("Error al leer la fecha de la llave HARDKey.", "Habilitación por Web Service", ex, "Verifique la conexión con la llave.")
            Return False
        End Try
        ' A new proxy is built on each call, so the configured URL and the caller's timeout apply
        ' only to this request.
        Dim ws_llaves As New wsLLAVES.TABLA_LLAVES
        ws_llaves.Url = GalteMex.oConfiguracionLocal.wsLLAVES
        ws_llaves.Timeout = timeout
        Dim fecha_licencia_uso_remota As Date
        Try
            ' The serial is read from the key inside this Try, so a key failure at this point is
            ' reported with the web service message rather than the key message.
            fecha_licencia_uso_remota = ws_llaves.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO(Melrilia_Driver_HARDKey.oHARDKEY.LeerNumeSerieHARDKey)
        Catch ex As Exception
            Melrilia_Logger.Module1.MostrarExepcion("Error al leer la fecha del Web Service.", "Habilitación por Web Service", ex, "Verifique la conexión con la llave.")
            Return False
        End Try
        ' Equal dates still trigger a write, so a matching date is rewritten to the key. A local
        ' date later than the remote one is kept as it is.
        If fecha_licencia_uso_remota >= fecha_licencia_uso_local Then
            Try
                Melrilia_Driver_HARDKey.oHARDKEY.CambiarFechaVencimientoLicenciaUsoHARDKey(fecha_licencia_uso_remota)
            Catch ex As Exception
                Melrilia_Logger.Module1.MostrarExepcion("Error cambiar la fecha de vencimiento en la llave HARDKey.", "Habilitación por Web Service", ex, "")
                Return False
            End Try
        End If
        ' Reached both after a write and when the remote date is older, so True does not tell the
        ' caller whether the key changed.
        Return True

    End Function


    ''' <summary>
    ''' Performs the same read, query and conditional write as HbilitacionRemotaAutomaticaHardKey
    ''' but without Try blocks. Any exception from the key or the service propagates to the caller,
    ''' so the only value it can return is True.
    ''' </summary>
    Public Shared Function HbilitacionRemotaAutomaticaHardKeyProactiva(timeout As Integer) As Boolean
        Dim fecha_licencia_uso_local As Date
        fecha_licencia_uso_local = Melrilia_Driver_HARDKey.oHARDKEY.FechaVencimientoLicenciaUsoHARDKey()
        Dim ws_llaves As New wsLLAVES.TABLA_LLAVES
        ws_llaves.Url = GalteMex.oConfiguracionLocal.wsLLAVES
        ws_llaves.Timeout = timeout
        Dim fecha_licencia_uso_remota As Date

        fecha_licencia_uso_remota = ws_llaves.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO(Melrilia_Driver_HARDKey.oHARDKEY.LeerNumeSerieHARDKey)

        ' Same rule as the handled variant: write when the remote date is equal or later,
        ' otherwise keep the local date.
        If fecha_licencia_uso_remota >= fecha_licencia_uso_local Then
            Melrilia_Driver_HARDKey.oHARDKEY.CambiarFechaVencimientoLicenciaUsoHARDKey(fecha_licencia_uso_remota)

        End If
        Return True

    End Function


    ''' <summary>
    ''' Returns eight decimal digits, one from each DigitoN in order 1 to 8, built from the key's
    ''' serial and the given date. Only day, month and year are formatted, so the time part of the
    ''' date has no effect.
    ''' </summary>
    Public Shared Function CalculaSerialDeLicenciaUso(ByVal fecha_licencia_uso As Date) As String
        Dim serie, fecha_version_str As String

        serie = Melrilia_Driver_HARDKey.oHARDKEY.LeerNumeSerieHARDKey()
        ' "ddMMyyyy" always yields eight zero-padded characters, for example "01022024".
        fecha_version_str = Format(fecha_licencia_uso, "ddMMyyyy")
        ' Each position is computed independently from the same two inputs, so changing one weight
        ' table alters only that position of the result.
        CalculaSerialDeLicenciaUso = Digito1(serie, fecha_version_str) & _
                        Digito2(serie, fecha_version_str) & _
                        Digito3(serie, fecha_version_str) & _
                        Digito4(serie, fecha_version_str) & _
                        Digito5(serie, fecha_version_str) & _
                        Digito6(serie, fecha_version_str) & _
                        Digito7(serie, fecha_version_str) & _
                        Digito8(serie, fecha_version_str)
    End Function

    ''' <summary>
    ''' Forms a weighted sum of the first 14 characters of serial followed by date string. Each of
    ''' those characters must be a numeral that CLng accepts. A non-digit, or a string shorter than
    ''' 14 characters, where Mid returns "", makes CLng throw.
    ''' </summary>
    Private Shared Function Digito1(ByVal serie As String, ByVal fecha_version_str As String) As String
        Dim NumeralPar As Long = 0
        Dim D1 As Long

        ' With the eight-character date, the 14 positions cover the whole date only when the
        ' serial is 6 characters long. Each extra serial character pushes one trailing date
        ' character past position 14, where no digit function reads it.
        Dim cadena As String = serie & fecha_version_str

        ' Example: serial "123456" with date string "01022024" gives digits
        ' 1,2,3,4,5,6,0,1,0,2,2,0,2,4. Applying these weights gives
        ' 8+2+6+12+20+30+0+7+0+18+20+0+24+52 = 199.
        D1 = NumeralPar + CLng(Mid(cadena, 1, 1)) * 8 _
                    + CLng(Mid(cadena, 2, 1)) * 1 _
                    + CLng(Mid(cadena, 3, 1)) * 2 _
                    + CLng(Mid(cadena, 4, 1)) * 3 _
                    + CLng(Mid(cadena, 5, 1)) * 4 _
                    + CLng(Mid(cadena, 6, 1)) * 5 _
                    + CLng(Mid(cadena, 7, 1)) * 6 _
                    + CLng(Mid(cadena, 8, 1)) * 7 _
                    + CLng(Mid(cadena, 9, 1)) * 8 _
                    + CLng(Mid(cadena, 10, 1)) * 9 _
                    + CLng(Mid(cadena, 11, 1)) * 10 _
                    + CLng(Mid(cadena, 12, 1)) * 11 _
                    + CLng(Mid(cadena, 13, 1)) * 12 _
                    + CLng(Mid(cadena, 14, 1)) * 13

        ' Continuing the example, 199 Mod 11 is 1 because 11*18 = 198, so this digit is "1".
        D1 = D1 Mod 11
        ' Remainders run from 0 to 10, and only 10 needs two characters, so it is folded into 0 to
        ' keep each position to one digit. A sum of 21 therefore also yields "0".
        If D1 = 10 Then D1 = 0
        ' Str puts a leading space before non-negative numbers, so Trim is what reduces the result
        ' to exactly one character.
        Digito1 = Trim(Str(D1))

    End Function

    Private Shared Function Digito2(ByVal serie As String, ByVal fecha_version_str As String) As String
        Dim NumeralPar As Long = 0
        Dim D2 As Long

        Dim cadena As String = serie & fecha_version_str

        ' For the same example string the sum is 545, and 545 Mod 11 is 6, so this digit is "6".
        ' The weight 80 on position 14 behaves like 3 after the Mod, because 80 = 77 + 3.
        D2 = NumeralPar + CLng(Mid(cadena, 1, 1)) * 13 _
                    + CLng(Mid(cadena, 2, 1)) * 12 _
                    + CLng(Mid(cadena, 3, 1)) * 11 _
                    + CLng(Mid(cadena, 4, 1)) * 10 _
                    + CLng(Mid(cadena, 5, 1)) * 9 _
                    + CLng(Mid(cadena, 6, 1)) * 8 _
                    + CLng(Mid(cadena, 7, 1)) * 9 _
                    + CLng(Mid(cadena, 8, 1)) * 6 _
                    + CLng(Mid(cadena, 9, 1)) * 5 _
                    + CLng(Mid(cadena, 10, 1)) * 4 _
                    + CLng(Mid(cadena, 11, 1)) * 3 _
                    + CLng(Mid(cadena, 12, 1)) * 2 _
                    + CLng(Mid(cadena, 13, 1)) * 1 _
                    + CLng(Mid(cadena, 14, 1)) * 80

        D2 = D2 Mod 11

        ' Same folding of 10 into 0 as in Digito1, keeping this position to one character.
        If D2 = 10 Then D2 = 0
        Digito2 = Trim(Str(D2))
    End Function


    Private Shared Function Digito3(ByVal serie As String, ByVal fecha_version_str As String) As String
        Dim NumeralPar As Long = 0
        Dim D3 As Long

        Dim cadena As String = serie & fecha_version_str

        ' Positions 3 and 13 both carry weight 1, so swapping those two characters leaves this
        ' digit unchanged.
        D3 = NumeralPar + CLng(Mid(cadena, 1, 1)) * 3 _
                    + CLng(Mid(cadena, 2, 1)) * 2 _
                    + CLng(Mid(cadena, 3, 1)) * 1 _
                    + CLng(Mid(cadena, 4, 1)) * 6 _
                    + CLng(Mid(cadena, 5, 1)) * 4 _
                    + CLng(Mid(cadena, 6, 1)) * 5 _
                    + CLng(Mid(cadena, 7, 1)) * 6 _
                    + CLng(Mid(cadena, 8, 1)) * 7 _
                    + CLng(Mid(cadena, 9, 1)) * 8 _
                    + CLng(Mid(cadena, 10, 1)) * 9 _
                    + CLng(Mid(cadena, 11, 1)) * 5 _
                    + CLng(Mid(cadena, 12, 1)) * 2 _
                    + CLng(Mid(cadena, 13, 1)) * 1 _
                    + CLng(Mid(cadena, 14, 1)) * 9

        D3 = D3 Mod 11
        If D3 = 10 Then D3 = 0
        Digito3 = Trim(Str(D3))
    End Function



    Private Shared Function Digito4(ByVal serie As String, ByVal fecha_version_str As String) As String
        Dim NumeralPar As Long = 0
        Dim D4 As Long

        Dim cadena As String = serie & fecha_version_str

        ' Weight 14 on position 1 behaves like 3 after Mod 11. Positions 2, 6 and 12 all carry
        ' weight 1.
        D4 = NumeralPar + CLng(Mid(cadena, 1, 1)) * 14 _
                    + CLng(Mid(cadena, 2, 1)) * 1 _
                    + CLng(Mid(cadena, 3, 1)) * 2 _
                    + CLng(Mid(cadena, 4, 1)) * 3 _
                    + CLng(Mid(cadena, 5, 1)) * 4 _
                    + CLng(Mid(cadena, 6, 1)) * 1 _
                    + CLng(Mid(cadena, 7, 1)) * 6 _
                    + CLng(Mid(cadena, 8, 1)) * 7 _
                    + CLng(Mid(cadena, 9, 1)) * 8 _
                    + CLng(Mid(cadena, 10, 1)) * 9 _
                    + CLng(Mid(cadena, 11, 1)) * 13 _
                    + CLng(Mid(cadena, 12, 1)) * 1 _
                    + CLng(Mid(cadena, 13, 1)) * 2 _
                    + CLng(Mid(cadena, 14, 1)) * 3

        D4 = D4 Mod 11
        If D4 = 10 Then D4 = 0
        Digito4 = Trim(Str(D4))
    End Function


    Private Shared Function Digito5(ByVal serie As String, ByVal fecha_version_str As String) As String
        Dim NumeralPar As Long = 0
        Dim D5 As Long

        Dim cadena As String = serie & fecha_version_str
        ' Weight 15 on position 1 behaves like 4 after Mod 11, since 15 = 11 + 4.
        D5 = NumeralPar + CLng(Mid(cadena, 1, 1)) * 15 _
                    + CLng(Mid(cadena, 2, 1)) * 2 _
                    + CLng(Mid(cadena, 3, 1)) * 6 _
                    + CLng(Mid(cadena, 4, 1)) * 8 _
                    + CLng(Mid(cadena, 5, 1)) * 10 _
                    + CLng(Mid(cadena, 6, 1)) * 9 _
                    + CLng(Mid(cadena, 7, 1)) * 7 _
                    + CLng(Mid(cadena, 8, 1)) * 5 _
                    + CLng(Mid(cadena, 9, 1)) * 3 _
                    + CLng(Mid(cadena, 10, 1)) * 9 _
                    + CLng(Mid(cadena, 11, 1)) * 8 _
                    + CLng(Mid(cadena, 12, 1)) * 2 _
                    + CLng(Mid(cadena, 13, 1)) * 6 _
                    + CLng(Mid(cadena, 14, 1)) * 8

        D5 = D5 Mod 11
        If D5 = 10 Then D5 = 0
        Digito5 = Trim(Str(D5))
    End Function


    Private Shared Function Digito6(ByVal serie As String, ByVal fecha_version_str As String) As String
        Dim NumeralPar As Long = 0
        Dim D6 As Long

        Dim cadena As String = serie & fecha_version_str

        ' Position 7 has weight 0, so that character never changes this digit, yet it must still
        ' be a numeral for CLng not to throw.
        D6 = NumeralPar + CLng(Mid(cadena, 1, 1)) * 1 _
                    + CLng(Mid(cadena, 2, 1)) * 6 _
                    + CLng(Mid(cadena, 3, 1)) * 2 _
                    + CLng(Mid(cadena, 4, 1)) * 7 _
                    + CLng(Mid(cadena, 5, 1)) * 3 _
                    + CLng(Mid(cadena, 6, 1)) * 8 _
                    + CLng(Mid(cadena, 7, 1)) * 0 _
                    + CLng(Mid(cadena, 8, 1)) * 9 _
                    + CLng(Mid(cadena, 9, 1)) * 5 _
                    + CLng(Mid(cadena, 10, 1)) * 10 _
                    + CLng(Mid(cadena, 11, 1)) * 1 _
                    + CLng(Mid(cadena, 12, 1)) * 6 _
                    + CLng(Mid(cadena, 13, 1)) * 2 _
                    + CLng(Mid(cadena, 14, 1)) * 7

        D6 = D6 Mod 11
        If D6 = 10 Then D6 = 0
        Digito6 = Trim(Str(D6))
    End Function


    Private Shared Function Digito7(ByVal serie As String, ByVal fecha_version_str As String) As String
        Dim NumeralPar As Long = 0
        Dim D7 As Long

        Dim cadena As String = serie & fecha_version_str

        D7 = NumeralPar + CLng(Mid(cadena, 1, 1)) * 9 _
                    + CLng(Mid(cadena, 2, 1)) * 5 _
                    + CLng(Mid(cadena, 3, 1)) * 1 _
                    + CLng(Mid(cadena, 4, 1)) * 6 _
                    + CLng(Mid(cadena, 5, 1)) * 2 _
                    + CLng(Mid(cadena, 6, 1)) * 4 _
                    + CLng(Mid(cadena, 7, 1)) * 3 _
                    + CLng(Mid(cadena, 8, 1)) * 8 _
                    + CLng(Mid(cadena, 9, 1)) * 4 _
                    + CLng(Mid(cadena, 10, 1)) * 9 _
                    + CLng(Mid(cadena, 11, 1)) * 11 _
                    + CLng(Mid(cadena, 12, 1)) * 5 _
                    + CLng(Mid(cadena, 13, 1)) * 1 _
                    + CLng(Mid(cadena, 14, 1)) * 6

        D7 = D7 Mod 11
        If D7 = 10 Then D7 = 0
        Digito7 = Trim(Str(D7))
    End Function

    Private Shared Function Digito8(ByVal serie As String, ByVal fecha_version_str As String) As String
        Dim NumeralPar As Long = 0
        Dim D8 As Long

        Dim cadena As String = serie & fecha_version_str

        ' Position 1 has weight 0, so the first serial character does not influence this last
        ' digit, though CLng still has to convert it.
        D8 = NumeralPar + CLng(Mid(cadena, 1, 1)) * 0 _
                    + CLng(Mid(cadena, 2, 1)) * 9 _
                    + CLng(Mid(cadena, 3, 1)) * 1 _
                    + CLng(Mid(cadena, 4, 1)) * 8 _
                    + CLng(Mid(cadena, 5, 1)) * 2 _
                    + CLng(Mid(cadena, 6, 1)) * 7 _
                    + CLng(Mid(cadena, 7, 1)) * 3 _
                    + CLng(Mid(cadena, 8, 1)) * 3 _
                    + CLng(Mid(cadena, 9, 1)) * 4 _
                    + CLng(Mid(cadena, 10, 1)) * 5 _
                    + CLng(Mid(cadena, 11, 1)) * 12 _
                    + CLng(Mid(cadena, 12, 1)) * 9 _
                    + CLng(Mid(cadena, 13, 1)) * 1 _
                    + CLng(Mid(cadena, 14, 1)) * 8
        D8 = D8 Mod 11

        ' Same folding of 10 into 0 as the other digit functions, so the joined result stays
        ' exactly eight characters.
        If D8 = 10 Then D8 = 0
        Digito8 = Trim(Str(D8))

    End Function
End Class
