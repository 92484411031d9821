Imports GalteMex
Imports Melrilia_Encripta_Lib
Imports Melrilia_Driver_HARDKey
Imports ElvoRio
Imports Sylania_Mensajes_Pantalla

Public Class frmAyudaInformacionSistema
    Private version_reciente As String
    Private fecha_version_reciente As String = ""
    Private fecha_vencimiento_hardkey As String
    Private cantidad_licencias_hardkey As String

    ''' <summary>
    ''' Fills every section of the form on load, each from its own source: the machine fingerprint,
    ''' the product data, the installed version, the latest published version from the web service,
    ''' and finally the license data from the HARDKey or from the local configuration.
    ''' </summary>
    Private Sub frmHerramientasInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call SeccionFingerPrint()

        Call SeccionProducto()
        Call SeccionVersion()
        Call SeccionMelriliaWebService()

        Call SeccionHARDKey()

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SeccionFingerPrint()
        Me.txtFingerprint.Text = oFingerPrintPC.GetUniqueSystemFingerprint
    End Sub

    Private Sub SeccionProducto()
        Me.txtNombre_producto.Text = Application.ProductName
        Me.txtProgramador.Text = "ING. JUAN A. PEREZ"
    End Sub

    Private Sub SeccionVersion()
        Me.txtVersion_instalada.Text = Application.ProductVersion

        Me.txtFecha_version_instalada.Text = Format(#9/13/2021#, "dd/MM/yyyy")
    End Sub

    Private Sub SeccionMelriliaWebService()
        ' The service URL comes from the local configuration and must be assigned before any call,
        ' since each of the three calls below goes to that address.
        Dim wsversiones As New wsVERSION.VERSIONES
        wsversiones.Url = oConfiguracionLocal.wsVERSION

        Try
            Me.txtVersion_reciente.Text = wsversiones.VersionCP() 'Leemos la versión más reicente del CP
            Me.txtFecha_version_reciente.Text = Format(wsversiones.FechaVersionCP(), "dd/MM/yyyy")
            Me.txtComentarios_version_reciente.Text = wsversiones.ResumenVersionCP()

            Dim versionInstalada As System.Version = Nothing
            Dim versionReciente As System.Version = Nothing
            Dim desactualizada As Boolean
            ' Compares the versions numerically when both strings parse as System.Version, so that
            ' 1.10 counts as newer than 1.9.
            If System.Version.TryParse(Application.ProductVersion, versionInstalada) AndAlso System.Version.TryParse(Me.txtVersion_reciente.Text, versionReciente) Then
                desactualizada = versionInstalada < versionReciente
            Else
                ' When either string does not parse, the comparison falls back to comparing the
                ' two strings as text.
                desactualizada = Application.ProductVersion < Me.txtVersion_reciente.Text
            End If

            ' A version equal to or newer than the published one is reported as up to date; only a
            ' strictly lower installed version is flagged in red.
            If desactualizada Then
                txtEstado_version.Text = "DESACTUALIZADA"
                txtEstado_version.ForeColor = Color.Red
            Else
                txtEstado_version.Text = ""
                txtEstado_version.Text = "ACTUALIZADA"
                txtEstado_version.ForeColor = Color.Green
            End If
        Catch ex As Exception
            ' Any failure in the service calls, in formatting the date or in the comparison lands
            ' here; fields already filled stay as they are, and the status box is left untouched.
            Me.txtVersion_reciente.Text = "No se pudo conectar a " & wsversiones.Url
        End Try

    End Sub

    Private Sub SeccionHARDKey()
        Dim HARDKeyLicenciasLan As Integer
        Dim HARDKeyFechaVencimiento As Date
        Dim HARDKeyLicenciasNumeroSerie As String
        Dim fecha_vence_string As String
        Dim fecha_vence_licencia As Date
        ' Any license control type other than HARDKEY is handled as a Web Service license.
        If oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY" Then
            'Tipo de conexión a la HARDKey
            Me.txtHardkey_tipo_conexion.Text = GalteMex.oConfiguracionLocal.HARDKEY_CONEXION
            Me.txtHardkey_ip.Text = GalteMex.oConfiguracionLocal.HARDKEY_IP

            'Verificamos la conexión
            If oHARDKEY.VerificarConexionHARDKey Then

                ' If the connection check fails, only the connection type and IP are shown; the
                ' serial, counts, expiry and optional modules are left as the designer set them.
                Me.txtEstado_conexion_hardkey.Text = "Ok"

                'Leemos el número de serie
                Me.txtSerial.Text = oHARDKEY.LeerNumeSerieHARDKey
                'Leemos la cantidad de licencias para trabjar en red
                HARDKeyLicenciasLan = oHARDKEY.LeerLicenciasLanHARDKey
                ' Integer.MinValue is the value treated as a failed read, so the module's error
                ' message is shown instead of a count.
                If HARDKeyLicenciasLan <> Integer.MinValue Then
                    Me.txtCantidad_licencias_red_hardkey.Text = HARDKeyLicenciasLan.ToString
                Else
                    Me.txtCantidad_licencias_red_hardkey.Text = mHARDKEY.HARDKEY_MENSAJE_ERROR
                End If

                HARDKeyFechaVencimiento = GalteMex.oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE
                ' Date.MinValue is likewise treated as a missing expiry date.
                If HARDKeyFechaVencimiento <> Date.MinValue Then
                    Me.txtFecha_vence_licencia_uso.Text = Format(HARDKeyFechaVencimiento, "dd/MM/yyyy")
                Else
                    Me.txtFecha_vence_licencia_uso.Text = mHARDKEY.HARDKEY_MENSAJE_ERROR
                End If

                'Verificamos licencias opcionales
                Me.chkOpcionalesIVA.Checked = (oHARDKEY.LeerOpcionalHARDKEY(0) = 1)
                Me.chkOpcionalesSueldos.Checked = (oHARDKEY.LeerOpcionalHARDKEY(1) = 1)
                Me.chkOpcionalesContabilidad.Checked = (oHARDKEY.LeerOpcionalHARDKEY(7) = 1)
                Exit Sub
            End If
        Else 'Tipo de licencia por Web Service
            Me.txtSerial.Text = oConfiguracionLocal.NUMERO_ABONADO
            fecha_vence_string = oConfiguracionLocal.LICENCIA_FINGERPRINT

            'Esta función tiene en cuenta el Formato de la Licencia. Si el archivo de configuración esta encriptado lo des encriptamos.
            Try
                ' The stored string is decrypted with KeyDES used both as key and as
                ' initialization vector; any decryption error leaves an empty result.
                HARDKeyLicenciasNumeroSerie = Melrilia_Encripta_Lib.oEncripta.DesencriptaDES(fecha_vence_string, Melrilia_Encripta_Lib.oEncripta.KeyDES, Melrilia_Encripta_Lib.oEncripta.KeyDES)
            Catch ex As Exception
                HARDKeyLicenciasNumeroSerie = ""
            End Try

            If HARDKeyLicenciasNumeroSerie <> "" Then
                Try
                    ' Only the first 10 characters are parsed as a date. A string shorter than 10
                    ' makes Substring throw, which is shown as an error. A failed parse leaves the
                    ' date at its default.
                    Date.TryParse(HARDKeyLicenciasNumeroSerie.Substring(0, 10), fecha_vence_licencia)
                Catch ex As Exception
                    oMessageBox.MostrarExepcion("Error al leer la cadena de fecha de vencimiento en el archivo de configuración o esta es incorrecta.", "Habilitación por Web Service", ex, Nothing)
                End Try
            Else
                ' Nothing is Date.MinValue, so the box then shows 01/01/0001.
                fecha_vence_licencia = Nothing
            End If
            Me.txtFecha_vence_licencia_uso.Text = Format(fecha_vence_licencia, "dd/MM/yyyy")

            ' In Web Service mode, the optional modules come from the enabled-modules object
            ' rather than from a key.
            Me.chkOpcionalesIVA.Checked = GalteMex.oCP_MODULOS_HABILITADOS.IVA
            Me.chkOpcionalesSueldos.Checked = GalteMex.oCP_MODULOS_HABILITADOS.SUELDOS
            Me.chkOpcionalesContabilidad.Checked = GalteMex.oCP_MODULOS_HABILITADOS.CONTABILIDAD
        End If

    End Sub


End Class
