' Decides at startup whether the software may run by checking its usage licence, using one of two
' schemes. A non-placeholder subscriber number selects a hardware-fingerprint check with remote
' renewal; otherwise a HARDKey driver is opened and the expiry date is read from the key. Both
' paths store the effective expiry date in oDatosLicencia. When the licence has expired, both
' paths offer a renewal dialog and then allow a 90-day grace period. The public entry point
' records which scheme was used only after the check has returned.
Imports Melrilia_Logger.Module1
Imports GalteMex
Imports Melrilia_Driver_HARDKey
Imports Sylania_Mensajes_Pantalla

''' <summary>
''' Static licence gatekeeper. Every path returns True or False and shows its own messages to the
''' user.
''' </summary>
Public Class oControlLicencia

    ''' <summary>
    ''' Revisa el tipo de control de licencia que tiene configurado el Software y valida que la misma este vigente.
    ''' </summary>
    ''' <param name="fecha">Fecha actual real del sistema</param>
    Public Shared Function CONTROL_LICENCIA(ByVal fecha As Date) As Boolean
        ' Defaults to False, so any path that does not set a result denies the licence.
        CONTROL_LICENCIA = False
        ' A blank subscriber number or "000000" selects HARDKey. Any other value selects
        ' fingerprint. Because And evaluates both sides, the Trim call always runs.
        If oConfiguracionLocal.NUMERO_ABONADO.Trim <> "" And oConfiguracionLocal.NUMERO_ABONADO <> "000000" Then
            CONTROL_LICENCIA = CONTROL_LICENCIA_TIPO_FINGERPRINT()
            ' The scheme type is recorded only after the check finishes, so code running inside
            ' the check still sees the previous value.
            oDatosLicencia.TIPO_CONTOL_LICENCIA = "FINGERPRINT"
        Else
            CONTROL_LICENCIA = CONTROL_LICENCIA_TIPO_HARDKEY()
            oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY"
        End If
        Return CONTROL_LICENCIA
    End Function

    Private Shared Function CONTROL_LICENCIA_TIPO_CONSTANTE() As Boolean
        CONTROL_LICENCIA_TIPO_CONSTANTE = False

        ' The comparison is inclusive. If the fixed expiry is day D, the check passes through day
        ' D+90 and fails from D+91.
        If Date.Today <= oDatosLicencia.CONST_FECHA_VENCE_CONSTANTE.AddDays(90) Then
            CONTROL_LICENCIA_TIPO_CONSTANTE = True
        Else
            MostrarError("Fin de la licencia.", "ERROR", "EL USO DEL SISTEMA SIN EL CORRESPONDIENTE ABONO CONLLEVA MULTAS." & vbNewLine & vbNewLine & "Contacte de inmediato al soporte del Software pare extender su licencia.", Nothing)
            CONTROL_LICENCIA_TIPO_CONSTANTE = False
        End If
        Return CONTROL_LICENCIA_TIPO_CONSTANTE
    End Function

    Private Shared Function CONTROL_LICENCIA_TIPO_HARDKEY() As Boolean
        CONTROL_LICENCIA_TIPO_HARDKEY = False
        Dim frmConfiguracionHARDKeyX As frmConfiguracionHARDKey
        ' With no connection configured, the user must configure the key first. Cancelling that
        ' dialog ends the check with False.
        If oConfiguracionLocal.HARDKEY_CONEXION = "" Then
            MessageBox.Show("A continuación configure los parámetros de la llave HARDKey.",
                         "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            frmConfiguracionHARDKeyX = My.Forms.frmConfiguracionHARDKey
            frmConfiguracionHARDKeyX.ShowDialog()
            Dim cancelarWhile As Boolean
            If frmConfiguracionHARDKeyX.cancelado = True Then
                cancelarWhile = True
            Else
                cancelarWhile = False
            End If
            frmConfiguracionHARDKeyX.Dispose()
            If cancelarWhile Then
                MessageBox.Show("No podrá continuar hasta configurar la llave.",
                 "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return False
            End If
        End If

        ' This loop has no retry limit. It repeats until the driver reports status "00000" or the
        ' user cancels the error dialog.
        Do
            'DRIVER PARA HARDKEY
            mHARDKEY.HARDKeyIniciar(oConfiguracionLocal.HARDKEY_CONEXION)
            ' The driver is initialised with the configured connection before the connection is
            ' opened with module argument 21. Both calls run again on each retry.
            mHARDKEY.HARDKeyIniciarConexion(21)

            If mHARDKEY.HARDKeyEstado <> "00000" Then
                Dim frmErrorHARDKeyX As frmErrorHARDKey = My.Forms.frmErrorHARDKey
                frmErrorHARDKeyX.txtDescripcionError.Text = oHARDKEY.HARDKEY_MENSAJE_ERROR
                frmErrorHARDKeyX.ShowDialog()
                Dim cancelarWhile As Boolean
                If frmErrorHARDKeyX.cancelado = True Then
                    cancelarWhile = True
                Else
                    cancelarWhile = False
                End If

                frmErrorHARDKeyX.Dispose()
                If cancelarWhile Then
                    Return False
                End If
            Else
                Exit Do
            End If
        Loop
        Try
            ' Remote enabling is attempted before any key data is read. Its exceptions are
            ' swallowed, so a failure here does not stop the check.
            Call oHabilitacionLicenciaUsoRemotaHardKey.HbilitacionRemotaAutomaticaHardKeyProactiva(10000)
        Catch ex As Exception
        End Try
        '----------------------------------------------------------------------------------------
        'revisa si el módulo está habilitado
        If mHARDKEY.HARDKeyModuloHabilitado(21) = False Then
            MostrarError("El módulo Melrilia Contadores Públicos no está habilitado.", "Verificar Licencia de uso.")
            Return False
        End If
        '-----------------------------------------------------------------------------------------

        'obtiene la fecha de vencimiento de la licencia desde la llave
        Try
            ' A read failure is reported and denies use. The previously stored date is left
            ' unchanged.
            oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE = oHARDKEY.FechaVencimientoLicenciaUsoHARDKey()
        Catch ex As Exception
            MostrarExepcion("Error durante la lectura de la llave.", "CONTROL DE LICENCIA", ex, "Comuníquese con el soporte técnico de Fénix Software.")
            Return False
        End Try

        'revisa la validez de la licencia
        If oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE = Nothing Then
            MostrarError(oHARDKEY.HARDKEY_MENSAJE_ERROR, "VerificarLicenciaDeUso", "Comuníquese con el soporte técnico del Software.")
            Return False
        End If
        '-----------------------------------------------------------------------------------------
        If Date.Today <= oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE Then
            'licencia en tiempo de uso
            Return True
        Else
            If oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE = Nothing Then
                MostrarError(mHARDKEY.HARDKEY_MENSAJE_ERROR, "VerificarLicenciaDeUso", "Comuníquese con el soporte técnico de Fénix Software.")
                Return False
            End If

            '-----------------------------------------------------------------------------------------
            If Date.Today <= oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE Then
                Return True
            Else
                MostrarError("Licencia vencida." & vbNewLine &
                          "A continuación podrá solicitar la renovación remota." & vbNewLine & vbNewLine &
                          "En caso de no ser posible renovar cancele para iniciar de todas formas y comuníquelo a su soporte técnico de Sistema.", "HARDKEY.",
                             "A continuación siga el asistente para renovar el período de licencia.")
                ' The user is offered renewal. The cancel flag is captured, but the expiry date is
                ' re-read whether or not renewal was cancelled.
                Dim frmHabilitacionLicenciaUsoX As frmHabilitacionLicenciaUso = My.Forms.frmHabilitacionLicenciaUso
                frmHabilitacionLicenciaUsoX.ShowDialog()
                Dim cancelarWhile As Boolean
                If frmHabilitacionLicenciaUsoX.CANCELADO = False Then
                    cancelarWhile = False
                Else
                    cancelarWhile = True
                End If
                frmHabilitacionLicenciaUsoX.Dispose()

                '-----------------------------------------------------------------------------------------
                'obtiene la fecha de vencimiento de la licencia desde la llave
                Try
                    ' If this re-read throws, the exception is shown and the earlier expired date
                    ' stays in oDatosLicencia for the grace check below.
                    oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE = oHARDKEY.FechaVencimientoLicenciaUsoHARDKey()
                Catch ex As Exception
                    MostrarExepcion("Error interceptable.", "VerificarLicenciaDeUso", ex, "Comuníquese con el soporte técnico de Fénix Software.")
                End Try
                ' The grace window is 90 days after expiry. With expiry day D, today D+30 gives a
                ' warning and True, while D+91 gives False.
                If Date.Today > oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE.AddDays(90) Then
                    MostrarError("Plazo de habilitación excedido.")
                    Return False
                Else
                    ' This is reached only within grace. A date renewed past today skips the
                    ' warning and returns True silently.
                    If Date.Today > oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE Then
                        MostrarExclamacion("Actualice a la brevedad...", "CONTROL DE LICENCIA HK")
                    End If

                    Return True
                End If
            End If
        End If

        ' Returns the False set at entry. Every branch above returns explicitly.
        Return CONTROL_LICENCIA_TIPO_HARDKEY
    End Function

    Private Shared Function CONTROL_LICENCIA_TIPO_FINGERPRINT() As Boolean
        CONTROL_LICENCIA_TIPO_FINGERPRINT = False
        If oConfiguracionLocal.NUMERO_ABONADO = "" Then
            oMessageBox.MostrarError("El parámetro número de abonado no ha sido hallado.", "Control de licencia por Fingerprint de Hardware.", "Comuníquese con el soporte técnico.")
            Return False
        End If
        ' A proactive remote renewal runs first. If it leaves a current expiry date, that date is
        ' stored and no further renewal is tried.
        Call oHabilitacionLicenciaUsoRemotaFingerprint.HbilitacionRemotaProactiva(10000)
        If Date.Today <= oHabilitacionLicenciaUsoRemotaFingerprint.FechaVencidaFingerprint Then
            oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE = oHabilitacionLicenciaUsoRemotaFingerprint.FechaVencidaFingerprint
            Return True
        End If
        ' The automatic renewal is the second attempt, and its date is checked with the same
        ' inclusive rule.
        Call oHabilitacionLicenciaUsoRemotaFingerprint.HbilitacionRemotaAutomatica(10000)
        If Date.Today <= oHabilitacionLicenciaUsoRemotaFingerprint.FechaVencidaFingerprint Then
            oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE = oHabilitacionLicenciaUsoRemotaFingerprint.FechaVencidaFingerprint
            Return True
        End If
        ' The stored expiry date is shown in day/month/year form before the manual renewal wizard
        ' opens.
        oMessageBox.MostrarError("Licencia Número " & oConfiguracionLocal.NUMERO_ABONADO & " está vencida desde el " & oHabilitacionLicenciaUsoRemotaFingerprint.FechaVencidaFingerprint.ToString("dd/MM/yyyy"), "Control por Fingerprint de Hardware.", "A continuación siga el asistente para renovar el período de licencia.")
        Dim frmHabilitacionLicenciaUsoFingerprintX As frmHabilitacionLicenciaUsoFingerprint = My.Forms.frmHabilitacionLicenciaUsoFingerprint
        frmHabilitacionLicenciaUsoFingerprintX.ShowDialog()
        Dim cancelarWhile As Boolean
        If frmHabilitacionLicenciaUsoFingerprintX.cancelado = False Then
            cancelarWhile = False
        Else
            cancelarWhile = True
        End If
        frmHabilitacionLicenciaUsoFingerprintX.Dispose()
        ' The date is re-checked after the wizard whether or not it was cancelled. A successful
        ' renewal returns True here.
        If Date.Today <= oHabilitacionLicenciaUsoRemotaFingerprint.FechaVencidaFingerprint Then
            oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE = oHabilitacionLicenciaUsoRemotaFingerprint.FechaVencidaFingerprint
            Return True
        End If

        ' The grace test uses the date already held in oDatosLicencia, which this path has not
        ' updated. It therefore reflects an earlier successful check or the default Date value.
        If Date.Today > oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE.AddDays(90) Then
            oMessageBox.MostrarError("El período de gracia ha vencido. Solicite la extensión de la licencia.", "CONTROL LICENCIA")
            Return False
        End If
        ' Within grace, the expired fingerprint date is stored and use is allowed.
        oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE = oHabilitacionLicenciaUsoRemotaFingerprint.FechaVencidaFingerprint

        Return True
    End Function

End Class
