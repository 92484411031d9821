Imports GalteMex
Imports Sylania_Mensajes_Pantalla
Imports ElvoRio
Imports Melrilia_Encripta_Lib

Public Class oHabilitacionLicenciaUsoRemotaFingerprint

    ''' <summary>
    ''' Reads the expiry date from the encrypted local license and asks the key web service for the
    ''' date stored for this subscriber and machine fingerprint. It rewrites the local license when
    ''' the service date is the same or later. A failed service call or a failed save shows a
    ''' message and returns False. An unreadable local license is not treated as a failure; it
    ''' counts as the earliest possible date.
    ''' </summary>
    Public Shared Function HbilitacionRemotaAutomatica(ByVal timeout As Integer) As Boolean
        Dim licencia_uso_fingerprint As String = oConfiguracionLocal.LICENCIA_FINGERPRINT
        Dim cadena_vencimiento_local As String
        Try
            ' The same DES key serves as both key and IV. Any decryption error becomes an empty
            ' string, which the next block treats as having no license.
            cadena_vencimiento_local = oEncripta.DesencriptaDES(licencia_uso_fingerprint, oEncripta.KeyDES, oEncripta.KeyDES)
        Catch ex As Exception
            cadena_vencimiento_local = ""
        End Try

        Dim fecha_licencia_local As Date
        If cadena_vencimiento_local <> "" Then
            Try
                ' The first 10 characters are the dd/MM/yyyy date written by the encrypt step
                ' below. If parsing fails, TryParse leaves Date.MinValue. Only a string shorter
                ' than 10 characters throws and reaches the Catch.
                Date.TryParse(cadena_vencimiento_local.Substring(0, 10), fecha_licencia_local)
            Catch ex As Exception
                Call oMessageBox.MostrarExepcion("Error al leer la cadena de fecha de vencimiento en el archivo de configuración o esta es incorrecta.", "Habilitación por Web Service", ex)
                Return False
            End Try
        Else
            fecha_licencia_local = Date.MinValue
        End If

        Dim ws As New wsLLAVES.TABLA_LLAVES
        ws.Url = oConfiguracionLocal.wsLLAVES
        ws.Timeout = timeout
        Dim fecha_web As Date
        Try
            ' This machine's fingerprint and the subscriber number select the row on the service.
            ' Any error here, including a timeout, returns False and leaves the configuration
            ' untouched.
            Dim finger_print As String = oFingerPrintPC.GetUniqueSystemFingerprint
            fecha_web = ws.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINT(
                oConfiguracionLocal.NUMERO_ABONADO,
                finger_print)
        Catch ex As Exception
            Call oMessageBox.MostrarExepcion("Error al leer la fecha del Web Service.", "Habilitación por Web Service", ex)
            Return False
        End Try

        ' With no readable local license the local date is Date.MinValue, so any service date is
        ' accepted. An equal date also rewrites the license, which refreshes the subscriber and
        ' fingerprint parts. An earlier service date changes nothing.
        If fecha_web >= fecha_licencia_local Then
            Try
                ' The plain text is 10 date characters, then the subscriber number left-padded
                ' with zeros and cut to its last 12 characters, then the fingerprint. Subscriber
                ' 345 gives 000000000345, so the fingerprint starts at position 22, where
                ' FechaVencidaFingerprint reads it.
                oConfiguracionLocal.LICENCIA_FINGERPRINT = oEncripta.EncriptaDES(Format(fecha_web, "dd/MM/yyyy") & Right(New String("0"c, 12) & oConfiguracionLocal.NUMERO_ABONADO, 12) & oFingerPrintPC.GetUniqueSystemFingerprint(), oEncripta.KeyDES, oEncripta.KeyDES)
                Call oConfiguracionLocal.Grabar()
            Catch ex As Exception
                Call oMessageBox.MostrarExepcion("Error cambiar la fecha de vencimiento en el archivo de configuración.", "Habilitación por Web Service", ex, "")
                Return False
            End Try
        End If

        ' Also returns True when the service date was earlier and nothing was written.
        Return True
    End Function

    ''' <summary>
    ''' Runs the same steps as HbilitacionRemotaAutomatica but silently. A bad local date, a failed
    ''' service call or a failed save shows no message and reports no result.
    ''' </summary>
    Public Shared Sub HbilitacionRemotaProactiva(ByVal timeout As Integer)
        Dim licencia_uso_fingerprint As String = oConfiguracionLocal.LICENCIA_FINGERPRINT
        Dim cadena_vencimiento_local As String
        Try
            cadena_vencimiento_local = oEncripta.DesencriptaDES(licencia_uso_fingerprint, oEncripta.KeyDES, oEncripta.KeyDES)
        Catch ex As Exception
            cadena_vencimiento_local = ""
        End Try

        Dim fecha_licencia_local As Date
        If cadena_vencimiento_local <> "" Then
            Try
                Date.TryParse(cadena_vencimiento_local.Substring(0, 10), fecha_licencia_local)
            Catch ex As Exception
                fecha_licencia_local = Date.MinValue
            End Try
        Else
            fecha_licencia_local = Date.MinValue
        End If

        Dim ws As New wsLLAVES.TABLA_LLAVES
        ws.Url = oConfiguracionLocal.wsLLAVES
        ws.Timeout = timeout
        Dim fecha_web As Date
        Try
            Dim finger_print As String = oFingerPrintPC.GetUniqueSystemFingerprint
            fecha_web = ws.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINT(
                oConfiguracionLocal.NUMERO_ABONADO,
                finger_print)
        Catch ex As Exception
            Exit Sub
        End Try

        If fecha_web >= fecha_licencia_local Then
            Try
                oConfiguracionLocal.LICENCIA_FINGERPRINT = oEncripta.EncriptaDES(Format(fecha_web, "dd/MM/yyyy") & Right(New String("0"c, 12) & oConfiguracionLocal.NUMERO_ABONADO, 12) & oFingerPrintPC.GetUniqueSystemFingerprint(), oEncripta.KeyDES, oEncripta.KeyDES)
                Call oConfiguracionLocal.Grabar()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the local license's expiry date. It returns Date.MinValue when the license is empty,
    ''' cannot be decrypted, has an unreadable date part, or holds a fingerprint other than this
    ''' machine's.
    ''' </summary>
    Public Shared Function FechaVencidaFingerprint() As Date
        If oConfiguracionLocal.LICENCIA_FINGERPRINT = "" Then Return Date.MinValue

        Dim licencia_uso_fingerprint As String = oConfiguracionLocal.LICENCIA_FINGERPRINT
        Dim cadena_vencimiento_local As String
        Try
            cadena_vencimiento_local = oEncripta.DesencriptaDES(licencia_uso_fingerprint, oEncripta.KeyDES, oEncripta.KeyDES)
        Catch ex As Exception
            Return Date.MinValue
        End Try

        Dim fecha_licencia As Date
        Try
            Date.TryParse(cadena_vencimiento_local.Substring(0, 10), fecha_licencia)
            ' This is set before the fingerprint check, so it holds the decoded date even when the
            ' function then returns Date.MinValue.
            oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE = fecha_licencia
        Catch ex As Exception
            Call oMessageBox.MostrarExepcion("Error al leer la cadena de fecha de vencimiento en el archivo de configuración o esta es incorrecta.", "Control de licencia", ex)
            Return Date.MinValue
        End Try

        ' Everything after the 10 date characters and the 12-character subscriber number is the
        ' stored fingerprint. It must equal this machine's current fingerprint.
        If cadena_vencimiento_local.Substring(22) <> oFingerPrintPC.GetUniqueSystemFingerprint() Then
            Sylania_Mensajes_Pantalla.oMessageBox.MostrarError("Error de consistencia el número de fingerprint es inválido.", "Control de licencia", "", Nothing)
            Return Date.MinValue
        End If

        Return fecha_licencia
    End Function

End Class
