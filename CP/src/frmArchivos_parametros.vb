Imports System.Security.Cryptography.X509Certificates
Imports GalteMex
Imports Melrilia_Logger.Module1

''' <summary>
''' Office-wide parameters kept in the single PARAMETROS row: the office CUIT, the AFIP X.509
''' certificate (PKCS#12) with its password, the SMTP server used to send reports and the default
''' backup folder.
''' </summary>
Public Class frmArchivos_parametros

    ''' <summary>
    ''' Starts True; only a completed save sets it to False.
    ''' </summary>
    Public CANCELADO As Boolean = True

    ''' <summary>
    ''' Fills the boxes one by one from the PARAMETROS getters. If any getter throws, the boxes
    ''' after it, including the certificate summary, stay as designed and a single message is shown.
    ''' The certificate file and password boxes are never filled here, so they start empty.
    ''' </summary>
    Private Sub frmArchivos_parametros_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtCuit.Text = oPARAMETROS.SELECT_CUIT()

            txtSmtp_remitente.Text = oPARAMETROS.SELECT_SMTP_REMITENTE()
            txtSmtp_email.Text = oPARAMETROS.SELECT_SMTP_EMAIL()
            txtSmtp_usuario.Text = oPARAMETROS.SELECT_SMTP_USUARIO()
            txtSmtp_password.Text = oPARAMETROS.SELECT_SMTP_PASSWORD()
            txtSmtp_host.Text = oPARAMETROS.SELECT_SMTP_HOST()
            ' Integer.MinValue stands for a port never set.
            Dim puerto As Integer = oPARAMETROS.SELECT_SMTP_PUERTO()
            ' Round trip with cmdGrabar: a stored 587 shows as "587", and the Integer.MinValue
            ' marker shows as an empty box, which Grabar turns back into Integer.MinValue.
            txtSmtp_puerto.Text = IIf(puerto = Integer.MinValue, "", puerto.ToString)
            chkSmtp_ssl.Checked = oPARAMETROS.SELECT_SMTP_ENABLE_SSL()

            txtPath_backup.Text = oPARAMETROS.SELECT_PATH_BACKUP()

            ' Called last, and it traps its own errors, so an unreadable stored certificate is
            ' reported inside txtCertificado_actual rather than through the Load message.
            MostrarCertificado()
        Catch ex As Exception
            MostrarExepcion("No se pudieron leer los parámetros.", "ARCHIVOS > PARAMETROS", ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Puts one of three texts in txtCertificado_actual: the read error, a notice that none is
    ''' installed when the getter returns Nothing, or the subject followed by the NotAfter expiry as
    ''' dd/MM/yyyy.
    ''' </summary>
    Private Sub MostrarCertificado()
        Dim certificado As X509Certificate2 = Nothing
        Try
            certificado = oPARAMETROS.SELECT_CERTIFICADO_X509()
        Catch ex As Exception
            txtCertificado_actual.Text = "No se pudo leer el certificado instalado: " & ex.Message
            Exit Sub
        End Try

        If certificado Is Nothing Then
            txtCertificado_actual.Text = "No cuenta con un certificado instalado."
        Else
            txtCertificado_actual.Text = certificado.Subject & vbCrLf & "Vence el " & Format(certificado.NotAfter, "dd/MM/yyyy")
        End If
    End Sub

    ''' <summary>
    ''' Only records the chosen path; the file is not read until cmdGrabar, where it is also
    ''' test-opened with the password.
    ''' </summary>
    Private Sub cmdBuscarCertificado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCertificado.Click
        Using dlg As New OpenFileDialog
            dlg.Title = "Certificado digital X.509 (formato pkcs12)"
            dlg.Filter = "Certificado pkcs12 (*.p12;*.pfx)|*.p12;*.pfx|Todos los archivos (*.*)|*.*"
            If dlg.ShowDialog() = DialogResult.OK Then
                txtArchivo_certificado.Text = dlg.FileName
            End If
        End Using
    End Sub

    Private Sub cmdBuscarPathBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPathBackup.Click
        Using dlg As New FolderBrowserDialog
            ' The dialog opens at the folder already typed, and a cancelled dialog leaves the box
            ' unchanged.
            dlg.SelectedPath = txtPath_backup.Text
            If dlg.ShowDialog() = DialogResult.OK Then
                txtPath_backup.Text = dlg.SelectedPath
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Validates the CUIT, then the port, then the certificate, and writes nothing until all three
    ''' pass. The writes are separate calls made in order. If any of them throws, the message is
    ''' shown and the form stays open with CANCELADO still True.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' An empty CUIT is accepted and saved as empty. A non-empty one must pass CuitValido.
        If txtCuit.Text <> "" AndAlso CuitValido(txtCuit.Text) = False Then
            MostrarError("El CUIT no es válido.", "ARCHIVOS > PARAMETROS > Grabar", "Ingrese los 11 dígitos sin guiones.", Nothing)
            txtCuit.Focus()
            Exit Sub
        End If

        ' Integer.MinValue is the "unset" marker Load also uses, so an empty box is stored as
        ' unset. A value too big for Integer, such as 99999999999, makes TryParse fail and is
        ' rejected.
        Dim puerto As Integer = Integer.MinValue
        If txtSmtp_puerto.Text <> "" AndAlso Integer.TryParse(txtSmtp_puerto.Text, puerto) = False Then
            MostrarError("El puerto del servidor de correo no es válido.", "ARCHIVOS > PARAMETROS > Grabar", "", Nothing)
            txtSmtp_puerto.Focus()
            Exit Sub
        End If

        ' The certificate is stored only when a new file was chosen; it must open with the given
        ' password, because every later use imports it with the stored one.
        Dim certificado As Byte() = Nothing
        If txtArchivo_certificado.Text <> "" Then
            Try
                certificado = ReadBinaryFile(txtArchivo_certificado.Text)
                ' The trial object is not kept. It only proves that the bytes and the password go
                ' together, and only the raw bytes are passed on to the update.
                Dim prueba As New X509Certificate2(certificado, txtPassword_certificado.Text)
            Catch ex As Exception
                MostrarExepcion("No se pudo abrir el certificado con la contraseña indicada.", "ARCHIVOS > PARAMETROS > Grabar", ex, "")
                txtArchivo_certificado.Focus()
                Exit Sub
            End Try
        End If

        Try
            oPARAMETROS.UPDATE_CUIT(txtCuit.Text)
            oPARAMETROS.UPDATE_SMTP(txtSmtp_remitente.Text, txtSmtp_email.Text, txtSmtp_usuario.Text, txtSmtp_password.Text, txtSmtp_host.Text, puerto, chkSmtp_ssl.Checked)
            oPARAMETROS.UPDATE_PATH_BACKUP(txtPath_backup.Text)
            ' The certificate and its password are written together, and only when a new file was
            ' chosen. Without a file, whatever is typed in the password box is ignored.
            If certificado IsNot Nothing Then
                oPARAMETROS.UPDATE_PASSWORD_CERTIFICADO_X509(certificado, txtPassword_certificado.Text)
            End If
        Catch ex As Exception
            MostrarExepcion("No se pudieron grabar los parámetros.", "ARCHIVOS > PARAMETROS > Grabar", ex, "")
            Exit Sub
        End Try

        ' This is reached only after every write succeeded. Hide keeps the instance, so the caller
        ' can read CANCELADO after ShowDialog returns.
        CANCELADO = False
        Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Hide()
    End Sub

    ''' <summary>
    ''' Escape acts like cmdCancelar: it leaves CANCELADO True and saves nothing.
    ''' </summary>
    Private Sub frmArchivos_parametros_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            CANCELADO = True
            Hide()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both the CUIT and the port boxes, so both accept only what KeyPressed
    ''' allows for integers.
    ''' </summary>
    Private Sub txtCuit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuit.KeyPress, txtSmtp_puerto.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

End Class
