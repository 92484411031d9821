' Lets the user choose how the HARDKey is reached (local, LAN or an IP address), test that choice,
' and save it into the shared oConfiguracionLocal settings object. On load the form copies the
' stored mode and four advanced integer settings into private fields. The advanced dialog can
' replace those fields, but nothing reaches oConfiguracionLocal until Apply. Apply saves only
' after a test connection for the selected mode succeeds, and each successful test is ended with
' HARDKeyFinConexion using the same 21 argument as the connect call. The public cancelado flag
' tells the caller whether the settings were saved.
Imports GalteMex
Imports Melrilia_Driver_HARDKey
Imports Melrilia_Logger

Public Class frmConfiguracionHARDKey
    ''' <summary>
    ''' Starts True, so any exit other than a successful Apply reports cancellation; only
    ''' cmdAplicar_Click sets it to False.
    ''' </summary>
    Public cancelado As Boolean = True

    ''' <summary>
    ''' Pending advanced values: loaded in frmHARDKey_Load, possibly replaced by cmdAvanzado_Click,
    ''' and written back to oConfiguracionLocal only in cmdAplicar_Click.
    ''' </summary>
    Private AUTODESCONEXION As Integer
    Private REINTENTOSRED As Integer
    Private TIMEOUT As Integer
    Private WATCHDOGS As Integer

    Private Sub frmHARDKey_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A stored value other than LOCAL, LAN or IP leaves every radio button unchecked, so Apply
        ' shows the selection error until the user picks one. Only the IP case restores the
        ' address text.
        Select Case oConfiguracionLocal.HARDKEY_CONEXION
            Case "LOCAL"
                RadioButtonLOCAL.Checked = True
            Case "LAN"
                RadioButtonLAN.Checked = True
            Case "IP"
                RadioButtonIP.Checked = True
                txtNumero_ip.Text = oConfiguracionLocal.HARDKEY_IP
        End Select

        AUTODESCONEXION = oConfiguracionLocal.HARDKEY_AUTODESCONEXION
        REINTENTOSRED = oConfiguracionLocal.HARDKEY_REINTENTOSRED
        TIMEOUT = oConfiguracionLocal.HARDKEY_TIMEOUT
        WATCHDOGS = oConfiguracionLocal.HARDKEY_WATCHDOGS
    End Sub

    Private Sub cmdAplicar_Click(sender As Object, e As EventArgs) Handles cmdAplicar.Click
        ' Without a selected mode there is nothing to test or store, so the method stops before
        ' any connection attempt.
        If Not (RadioButtonLOCAL.Checked = True Or
                RadioButtonLAN.Checked = True Or
                RadioButtonIP.Checked = True) Then

            MessageBox.Show("Debe seleccionar la ubicación de la llave HARDKey.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Primero que todo verificamos el estado
        Dim conexion_OK As Boolean

        ' Each checked mode is tested in turn, and a failed test shows the driver's error text and
        ' returns before anything is written.
        If RadioButtonLOCAL.Checked = True Then
            conexion_OK = HARDKEYConectarLOCALOK(21)

            If Not conexion_OK Then
                MostrarError(HARDKEY_MENSAJE_ERROR, "Configuración HARDKey", "", Nothing)
                Exit Sub
            Else
                ' The connection is closed at once, because the test only proves the key is
                ' reachable.
                HARDKeyFinConexion(21)
            End If
        End If

        If RadioButtonLAN.Checked = True Then
            conexion_OK = HARDKEYConectarHLANOK(21)

            If Not conexion_OK Then
                MostrarError(HARDKEY_MENSAJE_ERROR, "Configuración HARDKey", "", Nothing)
                Exit Sub
            Else
                HARDKeyFinConexion(21)
            End If
        End If

        If RadioButtonIP.Checked = True Then
            ' The address is passed exactly as typed; it is not checked here.
            conexion_OK = HARDKEYConectarIPOK(21, txtNumero_ip.Text)

            If Not conexion_OK Then
                MostrarError(HARDKEY_MENSAJE_ERROR, "Configuración HARDKey", "", Nothing)
                Exit Sub
            Else
                HARDKeyFinConexion(21)
            End If
        End If

        'Entonces podemos grabar.
        If RadioButtonLOCAL.Checked = True Then
            oConfiguracionLocal.HARDKEY_CONEXION = "LOCAL"
        ElseIf RadioButtonLAN.Checked = True Then
            oConfiguracionLocal.HARDKEY_CONEXION = "LAN"
        ElseIf RadioButtonIP.Checked = True Then
            oConfiguracionLocal.HARDKEY_CONEXION = "IP"
            oConfiguracionLocal.HARDKEY_IP = txtNumero_ip.Text
        End If

        ' These are written even when Advanced was never used, and they then hold the values read
        ' at load, so the stored settings stay the same.
        oConfiguracionLocal.HARDKEY_AUTODESCONEXION = AUTODESCONEXION
        oConfiguracionLocal.HARDKEY_REINTENTOSRED = REINTENTOSRED
        oConfiguracionLocal.HARDKEY_TIMEOUT = TIMEOUT
        oConfiguracionLocal.HARDKEY_WATCHDOGS = WATCHDOGS

        Try
            ' If saving throws, oConfiguracionLocal already holds the new values in memory, but
            ' cancelado stays True and the form stays open.
            oConfiguracionLocal.Grabar()
        Catch ex As Exception
            MessageBox.Show("Error cuando se intentaba grabar el archivo de configuración local." & vbCrLf &
                            vbCrLf &
                            "Detalles:" & vbCrLf &
                            ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        MessageBox.Show("La configuración ha sido guardada.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        cancelado = False

        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing is written to oConfiguracionLocal; the form is hidden rather than closed.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True

        Me.Hide()
    End Sub

    ''' <summary>
    ''' Runs the same connect-then-end test as Apply but saves nothing. With no mode checked, none
    ''' of the branches run and no message appears.
    ''' </summary>
    Private Sub cmdChequear_Click(sender As Object, e As EventArgs) Handles cmdChequear.Click
        If RadioButtonLOCAL.Checked = True Then
            If HARDKEYConectarLOCALOK(21) Then
                HARDKeyFinConexion(21)
                MessageBox.Show("La conexión se realizó con éxito.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MostrarError(HARDKEY_MENSAJE_ERROR, "Configuración HARDKey", "", Nothing)
            End If

            Exit Sub
        End If

        If RadioButtonLAN.Checked = True Then
            If HARDKEYConectarHLANOK(21) Then
                HARDKeyFinConexion(21)
                MessageBox.Show("La conexión se realizó con éxito.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MostrarError(HARDKEY_MENSAJE_ERROR, "Configuración HARDKey", "", Nothing)
            End If
            Exit Sub
        End If

        If RadioButtonIP.Checked = True Then
            If HARDKEYConectarIPOK(21, txtNumero_ip.Text) Then
                HARDKeyFinConexion(21)
                MessageBox.Show("La conexión se realizó con éxito.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MostrarError(HARDKEY_MENSAJE_ERROR, "Configuración HARDKey", "", Nothing)
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The address box and its label are enabled only in IP mode; any text in the box is kept when
    ''' it is disabled.
    ''' </summary>
    Private Sub RadioButtonIP_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonIP.CheckedChanged
        If RadioButtonIP.Checked = True Then
            txtNumero_ip.Enabled = True
            lblNumero_ip.Enabled = True
            txtNumero_ip.Focus()
        Else
            lblNumero_ip.Enabled = False
            txtNumero_ip.Enabled = False
        End If
    End Sub

    Private Sub cmdAvanzado_Click(sender As Object, e As EventArgs) Handles cmdAvanzado.Click
        ' The dialog is filled from the stored settings, not from the pending fields. Reopening it
        ' after an unapplied change therefore shows the stored values again.
        With frmConfiguracionHARDKey_avanzado
            .txtAutodesconexion.Text = oConfiguracionLocal.HARDKEY_AUTODESCONEXION.ToString
            .txtReintentosred.Text = oConfiguracionLocal.HARDKEY_REINTENTOSRED.ToString
            .txtTimeout.Text = oConfiguracionLocal.HARDKEY_TIMEOUT.ToString
            .txtWathdogs.Text = oConfiguracionLocal.HARDKEY_WATCHDOGS.ToString

            .ShowDialog()

            ' The dialog's texts are parsed into the pending fields only when it was not
            ' cancelled.
            If Not .CANCELADO Then
                AUTODESCONEXION = Integer.Parse(.txtAutodesconexion.Text)
                REINTENTOSRED = Integer.Parse(.txtReintentosred.Text)
                TIMEOUT = Integer.Parse(.txtTimeout.Text)
                WATCHDOGS = Integer.Parse(.txtWathdogs.Text)

                MessageBox.Show("No olvide aplicar los cambios antes de salir.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Disposing the default instance means the next use of
            ' frmConfiguracionHARDKey_avanzado gets a fresh form.
            .Dispose()
        End With
    End Sub
End Class
