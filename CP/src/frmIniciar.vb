' Start-up screen that lists the active CUIT records from SQL Server in a grid the user can filter
' by text, and from which one of three modules is launched for the selected record. Each launch
' button runs the same gate: hardware-key connection, module enablement, selected row. It then
' loads the CUIT configuration and period globals and hides this form while the module menu runs
' modally. The remaining menu items open administration dialogs, run database maintenance, or
' drive OpenSSL to produce a certificate request and a PKCS12 file. Two of them, licence extension
' and database change, end the whole process when accepted.
Imports Microsoft.Win32
Imports GalteMex
Imports Melrilia_Logger
Imports Melrilia_Driver_HARDKey
Imports TellaNo
Public Class frmIniciar

    Public cancelado As Boolean = True
    ''' <summary>
    ''' Holds the active CUIT rows. Its columns come from the query on the first Fill, and the same
    ''' table is cleared and refilled on every reload.
    ''' </summary>
    Dim dtTABLA_CUITS As New DataTable
    ''' <summary>
    ''' Sits between the table and the grid so sorting and text filtering run on the loaded rows
    ''' without querying the database again.
    ''' </summary>
    Dim bsTABLA_CUITS As New BindingSource

    Public Sub New()
        ' La llamada a InitializeComponent() es exigida por el diseñador.
        InitializeComponent()
        ' Must run before the primary key is set, because the REGISTRO column only exists after
        ' the first Fill has created the table schema.
        Me.CargarGrillaDG()
        'Se necesita siempre de una clave primaria
        dtTABLA_CUITS.PrimaryKey = New DataColumn() {dtTABLA_CUITS.Columns("REGISTRO")}
        Me.WindowState = FormWindowState.Maximized

        ' The key status label is shown only when the licence control type is exactly "HARDKEY".
        ' Any other value hides it.
        If oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY" Then
            'Estados
            VERIFICAR_HARDKeyToolStripStatusLabel2.Visible = True
        Else
            VERIFICAR_HARDKeyToolStripStatusLabel2.Visible = False
        End If
    End Sub

    Private Sub frmIniciar_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The update label becomes visible when VersionMenor returns True for the running product
        ' version against VERSION_CP_MAS_RECIENTE.
        If VersionMenor(Application.ProductVersion, VERSION_CP_MAS_RECIENTE) Then
            ActualizacionToolStripStatusLabel2.Visible = True
        Else
            ActualizacionToolStripStatusLabel2.Visible = False
        End If

        Me.Text = Application.ProductName & " - " & Application.ProductVersion

        'Estados 
        NombreBaseDatosToolStripStatusLabel2.Text = oConfiguracionLocal.SERVIDOR_SQLSERVER & "\" & oConfiguracionLocal.INSTANCIA_SQLSERVER & " (" & oConfiguracionLocal.NOMBRE_BASE_DATOS & ")"
        ' The "000000" format pads the version number to six digits, so 42 displays as "VER:
        ' 000042".
        VersionBaseDatosToolStripStatusLabel3.Text = "VER: " & Format(oVERSION.SELECT_VERSION, "000000")
        UsuarioToolStripStatusLabel.Text = USUARIO
    End Sub

    ''' <summary>
    ''' Appends "WHERE ACTIVO = 1" to the base query, so that query must not already end in a WHERE
    ''' clause. Grid columns come from the designer because AutoGenerateColumns is off, so their
    ''' bindings must match the query's column names.
    ''' </summary>
    Private Sub CargarGrillaDG()

        Using dbConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            dbConnection.Open()

            Dim xSQL As String

            'Se eliminan las filas cargada para se cargadas denuevo
            xSQL = oTABLA_CUIT.SQL & " WHERE ACTIVO = 1"
            Using dbDataAdapter As New SqlClient.SqlDataAdapter(xSQL, dbConnection)
                ' Clearing first makes records that were deactivated since the last load
                ' disappear. Fill by itself only adds or updates rows.
                dtTABLA_CUITS.Rows.Clear()
                dbDataAdapter.Fill(dtTABLA_CUITS)

                bsTABLA_CUITS.DataSource = (dtTABLA_CUITS)
                ' The NOMBRE column must be present in the query result for this sort to be
                ' accepted.
                bsTABLA_CUITS.Sort = "NOMBRE"
                dg.AutoGenerateColumns = False
                dg.DataSource = bsTABLA_CUITS
            End Using

        End Using

    End Sub

    ''' <summary>
    ''' The checks run in order: key connection, then module enablement (key option slot 0 or the
    ''' IVA flag), then a selected row. The global CUIT state is written only after every check
    ''' passes.
    ''' </summary>
    Private Sub IniciarLIToolStripButton1_Click(sender As Object, e As EventArgs) Handles IniciarLIToolStripButton1.Click

        ' A failed connection check ends the handler without any message from this form.
        If Not oConexionHARDKEY.VerificarConexionHARDKey Then
            Exit Sub
        End If

        If oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY" Then
            If oHARDKEY.LeerOpcionalHARDKEY(0) = 0 Then
                MostrarError("Liquidación de IVA - IIBB no está habilitado en esta llave.", "Iniciar aplicación Liquidación de IVA - IIBB.")
                Exit Sub
            End If
        Else
            If oCP_MODULOS_HABILITADOS.IVA = False Then
                MostrarError("Liquidación de IVA - IIBB no está habilitado en esta llave.", "Iniciar aplicación Liquidación de IVA - IIBB.")
                Exit Sub
            End If
        End If

        ' CurrentRow is Nothing when the grid is empty or when the text filter hides every row.
        If dg.CurrentRow Is Nothing Then
            MostrarError("No ha seleccionado una CUIT.", "Iniciar aplicación IVA.")
            Exit Sub
        End If

        'Activar la CUIT
        REGISTRO_CUIT = dg.CurrentRow.Cells.Item("dgcRegistro").Value
        oConfiguracionLocalCUIT.Init(oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        'Momentaneamente guardar los valores en las globales del periodo
        LI_ANIO_ACTIVADO = oConfiguracionLocalCUIT.LI_ANIO
        LI_MES_ACTIVADO = oConfiguracionLocalCUIT.LI_MES

        'Buscar el último periodo activado

        If oLI_PERIODOS.EXISTE(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = False Then
            LI_ANIO_ACTIVADO = 0
            LI_MES_ACTIVADO = 0
        End If


        ' ShowDialog blocks until the menu closes, then this form reappears. After Dispose, the
        ' next access to the default form instance creates a fresh one, so each launch starts from
        ' a clean menu.
        Me.Hide()
        Dim fLI_Menu = frmLI_Menu
        fLI_Menu.ShowDialog()
        fLI_Menu.Dispose()
        Me.Show()

    End Sub

    Private Sub ArchivosCUITToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TablaCUITSToolStripMenuItem.Click
        Dim fArchivos_Admin_Cuits = frmArchivos_admin_cuits
        fArchivos_Admin_Cuits.ShowDialog()
        fArchivos_Admin_Cuits.Dispose()
        ' Reloads the grid so CUITs added, edited or deactivated in the admin dialog show up at
        ' once.
        Me.CargarGrillaDG()

    End Sub

    ''' <summary>
    ''' Builds a DataView row filter on NOMBRE_ACTIVIDAD_CUIT, doubling single quotes so the text
    ''' stays inside the literal. For example, O'BRIEN becomes LIKE '%O''BRIEN%'. If the expression
    ''' is rejected, the exception is swallowed and the previous filter remains.
    ''' </summary>
    Private Sub Filtro()
        Dim Filter As String

        'filtra en consulta a la base
        Filter = "NOMBRE_ACTIVIDAD_CUIT LIKE '%" & _
                txtBuscar.Text.Replace("'", "''") & "%'"

        'filtra objeto dataview
        'perteneciente al binding source
        Try
            bsTABLA_CUITS.Filter = Filter
        Catch ex As System.Exception
            Exit Sub
        End Try

    End Sub


    Private Sub txtBuscar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscar.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtBuscar_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBuscar.TextChanged
        ' The filter is reapplied on every keystroke. Empty text gives LIKE '%%', which lets the
        ' rows through again.
        Filtro()
    End Sub

    Private Sub ParametrosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ParametrosToolStripMenuItem1.Click
        ' Access is checked per user, system, menu and option. A False result stops here without
        ' opening the dialog.
        If oSeguridad.INGRESO(USUARIO, "CONTADORES PUBLICOS", "ARCHIVOS", "PARAMETROS") = False Then
            Exit Sub
        End If

        Dim fParametros = frmArchivos_parametros
        fParametros.ShowDialog()
        fParametros.Dispose()
    End Sub

    ''' <summary>
    ''' Same gate as the IVA launch, but with key option slot 1 and the SUELDOS flag.
    ''' </summary>
    Private Sub IniciarSueldosToolStripButton1_Click(sender As Object, e As EventArgs) Handles IniciarSueldosToolStripButton1.Click

        If Not oConexionHARDKEY.VerificarConexionHARDKey Then
            Exit Sub
        End If

        If oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY" Then
            If oHARDKEY.LeerOpcionalHARDKEY(1) = 0 Then
                MostrarError("Sueldos y Jornales no está habilitado en esta llave.", "Iniciar aplicación Sueldos y Jornales.")
                Exit Sub
            End If
        Else
            If oCP_MODULOS_HABILITADOS.SUELDOS = False Then
                MostrarError("Sueldos y Jornales no está habilitado en esta llave.", "Iniciar aplicación Sueldos y Jornales.")
                Exit Sub
            End If
        End If

        If dg.CurrentRow Is Nothing Then
            MostrarError("No ha seleccionado una CUIT.", "Iniciar aplicación IVA.")
            Exit Sub
        End If

        'Activar la CUIT
        REGISTRO_CUIT = dg.CurrentRow.Cells.Item("dgcRegistro").Value
        oConfiguracionLocalCUIT.Init(oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        'Cargar el SJ
        'Momentaneamente guardar los valores en las globales del SJeriodo
        SJ_ANIO_ACTIVADO = oConfiguracionLocalCUIT.SJ_ANIO
        SJ_MES_ACTIVADO = oConfiguracionLocalCUIT.SJ_MES
        SJ_LIQUIDACION_ACTIVADO = oConfiguracionLocalCUIT.SJ_LIQUIDACION

        Me.Hide()
        Dim FormSJ_Menu = frmSJ_Menu
        FormSJ_Menu.ShowDialog()
        FormSJ_Menu.Dispose()
        Me.Show()


    End Sub

    ''' <summary>
    ''' Same gate using key option slot 2 and the CONTABILIDAD flag. No period globals are seeded
    ''' before the accounting form opens.
    ''' </summary>
    Private Sub IniciarContabilidadToolStripButton2_Click(sender As Object, e As EventArgs) Handles IniciarContabilidadToolStripButton2.Click
        If Not oConexionHARDKEY.VerificarConexionHARDKey Then
            Exit Sub
        End If

        If oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY" Then
            If oHARDKEY.LeerOpcionalHARDKEY(2) = 0 Then
                MostrarError("Contabilidad no está habilitado en esta llave.", "Iniciar aplicación Contabilidad General.")
                Exit Sub
            End If
        Else
            If oCP_MODULOS_HABILITADOS.CONTABILIDAD = False Then
                MostrarError("Contabilidad no está habilitado en esta llave.", "Iniciar aplicación Contabilidad General.")
                Exit Sub
            End If
        End If

        If dg.CurrentRow Is Nothing Then
            MostrarError("No ha seleccionado una CUIT.", "Iniciar aplicación IVA.")
            Exit Sub
        End If

        'Activar la CUIT
        REGISTRO_CUIT = dg.CurrentRow.Cells.Item("dgcRegistro").Value
        oConfiguracionLocalCUIT.Init(oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        Me.Hide()
        Dim fCG_MOVIMIENTOS_CONTABLES = frmCG_Movimientos_ejercicios
        fCG_MOVIMIENTOS_CONTABLES.ShowDialog()
        fCG_MOVIMIENTOS_CONTABLES.Dispose()
        Me.Show()


    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub

    Private Sub BackupDeBaseDeDatosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackupDeBaseDeDatosToolStripMenuItem.Click
        Dim fBase_backup = frmBase_backup
        fBase_backup.ShowDialog()
        fBase_backup.Dispose()
    End Sub

    Private Sub txtBuscar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBuscar.KeyDown
        'Evento IMPORTANTE 
        If e.KeyCode = Keys.Down Then
            ' Turns Down arrow into a TAB sent to the active window, so focus leaves the search
            ' box for the next control in tab order.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cmdBuscarCliente_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarCliente.Click
        txtBuscar.Focus()
    End Sub

    ''' <summary>
    ''' A dialog that is not cancelled makes End terminate the whole process at once. Dispose and
    ''' any closing handlers of this form do not run in that case.
    ''' </summary>
    Private Sub ExtenderLicenciaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExtenderLicenciaToolStripMenuItem1.Click

        Dim fLicencia = frmHabilitacionLicenciaUso
        fLicencia.ShowDialog()
        ' The empty branch means a cancel just falls through to Dispose.
        If fLicencia.CANCELADO = True Then
        Else
            MostrarInformacion("El sistema debe ser reiniciado.", "INICIAR > Extender liencia.")
            End
        End If
        fLicencia.Dispose()


    End Sub

    Private Sub LicenciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LicenciaToolStripMenuItem.Click

        If oSeguridad.INGRESO(USUARIO, "CONTADORES PUBLICOS", "AYUDA", "INFORMACION DEL SISTEMA") = False Then
            Exit Sub
        End If

        Dim fAyudaInformacionSistema = frmAyudaInformacionSistema
        fAyudaInformacionSistema.ShowDialog()
        fAyudaInformacionSistema.Dispose()


    End Sub

    Private Sub ControlDeVersiónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControlDeVersiónToolStripMenuItem.Click
        Try
            ' The proxy's Url is replaced with the configured address before the call. Any
            ' failure, such as network or a bad address, is shown as an error message instead of
            ' propagating.
            Dim wsVERSIONES As New wsVERSION.VERSIONES
            wsVERSIONES.Url = oConfiguracionLocal.wsVERSION
            MessageBox.Show("Última versión publicada " & wsVERSIONES.VersionCP, "Respuesta de Melrilia Web Service", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DescargaActualizaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DescargaActualizaciónToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "CONTADORES PUBLICOS", "AYUDA", "DESCARGAR ACTUALIZACION") = False Then
            Exit Sub
        End If

        frmDescargaSetup.ShowDialog()
    End Sub

    Private Sub SeguridadToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SeguridadToolStripMenuItem1.Click

        If oSeguridad.INGRESO(USUARIO, "CONTADORES PUBLICOS", "SEGURIDAD", "ADMINISTRACION") = False Then
            Exit Sub
        End If
        ' Opens user administration for the same system name that the access check used.
        oSeguridad.AbmUsuarios("CONTADORES PUBLICOS")

    End Sub

    Private Sub CambiarLaBaseDeDatosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarLaBaseDeDatosToolStripMenuItem.Click

        Dim fBaseDatos = frmBase_datos
        fBaseDatos.ShowDialog()

        Dim bCancelado As Boolean

        ' Only a confirmed change (cancelado False) leads to the restart message below.
        If fBaseDatos.cancelado = False Then
            'Estados.."
            bCancelado = False
        Else
            bCancelado = True
        End If

        fBaseDatos.Dispose()

        If bCancelado = False Then
            ' End stops the process after the message, so the user has to start the program again.
            MessageBox.Show("Ahora deberá reiniciar CP.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        End If

    End Sub

    Private Sub NovedadesDeLaVersiónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovedadesDeLaVersiónToolStripMenuItem.Click
        Dim fHTML_VERSIONES = frmWebBrowser
        fHTML_VERSIONES.PARAMETRO_ARCHIVO_TXT = "www.proveedor.example/archivos/cp/VERSIONES.htm"
        fHTML_VERSIONES.ShowDialog()
        fHTML_VERSIONES.Dispose()
    End Sub

    Private Sub AyudaExtenderLicenciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AyudaExtenderLicenciaToolStripMenuItem.Click

        ' CDate(Nothing) is DateTime.MinValue. An expiry equal to it makes the program show the
        ' key error and terminate immediately.
        If oHARDKEY.FechaVencimientoLicenciaUsoHARDKey = CDate(Nothing) Then
            MostrarError(HARDKEY_MENSAJE_ERROR, "Habilitar licencia de uso.", "Comuníquese con el soporte técnico de Melrilia.")
            End
        End If

        Dim bCancelado As Boolean

        ' The dialog's CANCELADO value is copied into bCancelado, but nothing after it branches on
        ' the result.
        Dim fLicencia = frmHabilitacionLicenciaUso
        fLicencia.ShowDialog()
        If fLicencia.CANCELADO = False Then
            'Estados.."
            bCancelado = False
        Else
            bCancelado = True
        End If
        fLicencia.Dispose()

    End Sub

    ''' <summary>
    ''' Keeps only letters, digits, hyphens and spaces, and Nothing becomes an empty string. For
    ''' example, "30-71234567-8" passes unchanged, while "A\"&amp;B" becomes "AB". IsLetterOrDigit
    ''' also accepts accented and other Unicode letters.
    ''' </summary>
    Private Function LimpiarArgumento(valor As Object) As String
        Dim sValor As String = If(valor Is Nothing, "", valor.ToString())
        Dim sLimpio As New System.Text.StringBuilder
        For Each c As Char In sValor
            If Char.IsLetterOrDigit(c) OrElse c = "-"c OrElse c = " "c Then
                sLimpio.Append(c)
            End If
        Next
        Return sLimpio.ToString()
    End Function

    ''' <summary>
    ''' Two steps run in sequence: create a 2048-bit RSA private key file named privada, then build
    ''' pedido.csr from it. Each step waits for its process, and an exception on start aborts before
    ''' the next step.
    ''' </summary>
    Private Sub GenerarPedidocsrToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GenerarPedidocsrToolStripMenuItem.Click

        If IO.File.Exists("C:\OpenSSL-Win32\bin\openssl.exe") = False Then
            MostrarError("La herramienta openssl.exe no se encuentra." & vbCrLf & vbCrLf &
                    "Recuerde instalar OPENSSL-WIN32 en C:\OpenSSL-Win32\bin\openssl.exe antes de continuar.",
                    "HERRAMIENTAS > IMPRESORAS FISCALES > Reporte semanal de IF Hasar",
                    "Instale la herramienta en la carpeta C:\OpenSSL-Win32 reintete.")
            Exit Sub
        End If


        Dim pr_1 As New Process

        'necesito que lo ejecute con permisos de admin
        pr_1.StartInfo.FileName = "cmd.exe"
        ' The /k switch keeps the console open after OpenSSL finishes, so WaitForExit returns only
        ' once the user closes that window.
        pr_1.StartInfo.Arguments = "/k C:\OpenSSL-Win32\bin\openssl.exe genrsa -out C:\OpenSSL-Win32\bin\privada 2048"
        pr_1.StartInfo.UseShellExecute = False
        pr_1.StartInfo.Verb = "runas"
        pr_1.StartInfo.CreateNoWindow = False
        Try
            pr_1.Start()
            pr_1.WaitForExit()
        Catch ex As Exception
            MostrarExepcion("Se produjo un error mientras se ejecutaba el proceso " & pr_1.StartInfo.Arguments, "HERRAMIENTAS > IMPRESORAS FISCALES > Reporte semanal de IF Hasar", ex)
            Exit Sub
        End Try


        ' A new Process object is used for the second command, with its own start settings.
        pr_1 = New Process
        pr_1.StartInfo.FileName = "cmd.exe"
        ' Both CUIT values go through LimpiarArgumento so quotes or shell characters cannot leave
        ' the quoted -subj value. For example, a CUIT of 30-71234567-8 yields /C=AR/O=ESTUDIO
        ' 30-71234567-8/serialNumber=CUIT 30-71234567-8.
        pr_1.StartInfo.Arguments = "/k C:\OpenSSL-Win32\bin\openssl.exe req -config  C:\OpenSSL-Win32\bin\openssl.cfg  -new -key C:\OpenSSL-Win32\bin\privada -subj ""/C=AR/O=ESTUDIO " & LimpiarArgumento(oPARAMETROS.SELECT_CUIT) & "/serialNumber=CUIT " & LimpiarArgumento(oPARAMETROS.SELECT_CUIT) & """ -out C:\OpenSSL-Win32\bin\pedido.csr"
        pr_1.StartInfo.UseShellExecute = False
        pr_1.StartInfo.Verb = "runas"
        pr_1.StartInfo.CreateNoWindow = False
        Try
            pr_1.Start()
            pr_1.WaitForExit()
        Catch ex As Exception
            MostrarExepcion("Se produjo un error mientras se ejecutaba el proceso " & pr_1.StartInfo.Arguments, "HERRAMIENTAS > IMPRESORAS FISCALES > Reporte semanal de IF Hasar", ex)
            Exit Sub
        End Try

        MostrarInformacion("El pedido pedido.csr fue generado en  C:\OpenSSL-Win32\bin\pedido.csr . " & vbCrLf &
                           "                         Ingrese con clave fiscal al servicio de gestión de certificados en el sitio " & vbCrLf &
                           "                         de afip y siga el procedimiento para la obtención del certificado." & vbCrLf &
                           "Una vez obtenido recuerde que debe realizar la conversión al tipo pkcs12." & vbCrLf & vbCrLf &
                           "Guarde el certificado en la carpeta " & vbCrLf &
                           "                         C:\OpenSSL-Win32\bin con el nombre certificado.crt y " & vbCrLf &
                           "                         contnúe con el paso sieguiente para obtener el " & vbCrLf &
                           "                         certificado convertido a formato pkcs12 alias.p12.")

    End Sub

    Private Sub ConvertirAlFormatoPkcs12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConvertirAlFormatoPkcs12ToolStripMenuItem.Click

        ' Button2 is the default, so pressing Enter on the question does not start the conversion.
        If MostrarPregunta("Se va a convertir el certificado C:\OpenSSL-Win32\bin\certificado.crt para obtener el archivo alias.pk12 en formato pkcs12.", "ATENCION", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If IO.File.Exists("C:\OpenSSL-Win32\bin\openssl.exe") = False Then
            MostrarError("La herramienta openssl.exe no se encuentra.",
                   "HERRAMIENTAS > IMPRESORAS FISCALES > Reporte semanal de IF Hasar",
                   "Instale la herramienta en la carpeta C:\OpenSSL-Win32 reintete.")
            Exit Sub
        End If

        Dim pr_1 As New Process
        pr_1.StartInfo.FileName = "cmd.exe"
        ' Combines the private key from the request step with certificado.crt, which the user must
        ' have saved in the same folder, into alias.p12.
        pr_1.StartInfo.Arguments = "/k C:\OpenSSL-Win32\bin\openssl.exe pkcs12 -export -inkey C:\OpenSSL-Win32\bin\privada -in C:\OpenSSL-Win32\bin\certificado.crt -out C:\OpenSSL-Win32\bin\alias.p12"
        pr_1.StartInfo.UseShellExecute = False
        pr_1.StartInfo.Verb = "runas"
        pr_1.StartInfo.CreateNoWindow = False
        Try
            pr_1.Start()
            pr_1.WaitForExit()
        Catch ex As Exception
            MostrarExepcion("Se produjo un error mientras se ejecutaba el proceso " & pr_1.StartInfo.Arguments, "HERRAMIENTAS > IMPRESORAS FISCALES > Reporte semanal de IF Hasar", ex)
            Exit Sub
        End Try

        ' An OpenSSL failure does not raise an exception here, since only a failed process start
        ' does. Checking for the output file is therefore how an unsuccessful conversion is
        ' detected.
        If IO.File.Exists("C:\OpenSSL-Win32\bin\alias.p12") = False Then
            MostrarError("El archivo C:\OpenSSL-Win32\bin\alias.p12 no ha sido generado.Verifique las carpetas y reintente.",
                   "HERRAMIENTAS > IMPRESORAS FISCALES > Reporte semanal de IF Hasar",
                   "Instale la herramienta en la carpeta C:\OpenSSL-Win32 reintete.")
            Exit Sub
        End If

        MostrarInformacion("El certificado alias.p12 fue generado. Ahora puede instalarlo en el sistema." & vbCrLf & vbCrLf & vbCrLf &
                           "                         Finalmente no olvide asociar el certificado con el Web Service de consulta del Padrón A5 mediante el administrador de relaciones AFIP.")


    End Sub

    Private Sub HerramientasAlterIndexAllRebuildToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasAlterIndexAllRebuildToolStripMenuItem.Click
        ' The default No button keeps an accidental Enter from starting a rebuild of every index.
        If MostrarPregunta("Se va a reconstruir los índices de toda la base de datos.", "ATENCION", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The wait cursor stays on while the maintenance call blocks the UI thread.
        Cursor = Cursors.WaitCursor
        oSQLServerManagement.ALTER_INDEX_ALL_REBUILD()
        Cursor = Cursors.Default
        MostrarInformacion("El proceso ha concluído.", "HERRAMIENTAS > Reconstruir índices.")
    End Sub

    Private Sub HerramientasAlerTableIndexAllReorganizeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasAlerTableIndexAllReorganizeToolStripMenuItem.Click
        If MostrarPregunta("Se va a reconstruir los índices de toda la base de datos.", "ATENCION", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        oSQLServerManagement.ALTER_INDEX_ALL_REORGANIZE()
        Cursor = Cursors.Default
        MostrarInformacion("El proceso ha concluído.", "HERRAMIENTAS > Reconstruir índices.")
    End Sub

    Private Sub HerramientasSETCOMPATIBILITYLEVEL100ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasSETCOMPATIBILITYLEVEL100ToolStripMenuItem.Click
        ' Sets compatibility level 100 on the configured database, with no confirmation step
        ' first.
        oSQLServerManagement.COMPATIBILITY_LEVEL(oConfiguracionLocal.NOMBRE_BASE_DATOS, 100)
        MostrarInformacion("El proceso ha concluído.", "HERRAMIENTAS > Compatibilidad con SQL Server 2008.")
    End Sub

    Private Sub EstablecerRelacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstablecerRelacionesToolStripMenuItem.Click
        Using dbConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            dbConnection.Open()

            ' Every table's relations are created inside this single transaction. If any call
            ' throws, Commit is skipped and disposing the connection rolls back everything already
            ' done.
            Dim dbTransaction As SqlClient.SqlTransaction = dbConnection.BeginTransaction()
            oLI_TABLA_ACTIVIDADES.CREATE_RELATIONS(dbTransaction)
            oLI_TABLA_CONCEPTOS.CREATE_RELATIONS(dbTransaction)
            oLI_TABLA_IMPUTACIONES_CONTABLES.CREATE_RELATIONS(dbTransaction)
            oLI_TABLA_PERSONAS.CREATE_RELATIONS(dbTransaction)
            oLI_TABLA_JURISDICCIONES_CM.CREATE_RELATIONS(dbTransaction)
            oLI_TABLA_PUNTOS_VENTA.CREATE_RELATIONS(dbTransaction)
            oLI_COMPRAS_FACTURAS.CREATE_RELATIONS(dbTransaction)
            oLI_VENTAS_FACTURAS.CREATE_RELATIONS(dbTransaction)
            oLI_VENTAS_FACTURAS_ITEMS.CREATE_RELATIONS(dbTransaction)
            oSEGURIDAD_MODULOS.CREATE_RELATIONS(dbTransaction)
            oSEGURIDAD_GRUPOS.CREATE_RELATIONS(dbTransaction)
            oSEGURIDAD_PERMISOS.CREATE_RELATIONS(dbTransaction)
            oSEGURIDAD_USUARIOS.CREATE_RELATIONS(dbTransaction)
            oSEGURIDAD_USUARIOS_GRUPOS.CREATE_RELATIONS(dbTransaction)
            oTABLA_CUIT.CREATE_RELATIONS(dbTransaction)
            ' Commit runs only after all fifteen tables have created their relations.
            dbTransaction.Commit()
        End Using
        MostrarInformacion("Proceso concluido.", "HERRAMIENTAS > BASE DE DATOS > Recontruir relaciones")
    End Sub
End Class
