''' <summary>
''' Downloads an installer over FTP into a folder the user picks, then offers to launch it. The
''' click handler first reads the FTP host, credentials, remote folder and file name from a version
''' web service; if that fails, the form closes. Cancellation works through cmdCancelar's
''' visibility: the cancel button hides itself, and the ftp Progreso handler sets its ByRef flag
''' whenever that button is hidden. After the transfer, that same visibility tells the handler
''' whether to report completion or cancellation.
''' </summary>
Public Class frmDescargaSetup
    Private WithEvents ftp As ClassFTP

    Private Sub cmdIniciarDescarga_Click(sender As Object, e As EventArgs) Handles cmdIniciarDescarga.Click
        Dim entroencancelado As Boolean = False
        Dim nombre As String = ""
        Dim pathftp As String = ""
        Dim urlftp As String = ""
        Dim usuarioftp As String = ""
        Dim passwordftp As String = ""

        Try
            Dim wsv As New wsVERSION.VERSIONES
            wsv.Url = GalteMex.oConfiguracionLocal.wsVERSION
            pathftp = wsv.PATHTInstaladorCP
            nombre = wsv.NAMEInstaladorCP
            urlftp = wsv.URLInstaladores
            usuarioftp = wsv.USERInstaladores
            passwordftp = wsv.PASSWORDInstaladores

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmdIniciarDescarga.Enabled = True
            Label1.Visible = False
            Me.Close()
            Exit Sub
        End Try

        Dim fd As New FolderBrowserDialog
        fd.RootFolder = Environment.SpecialFolder.UserProfile
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            cmdIniciarDescarga.Visible = False
            cmdCancelar.Visible = True
            Cursor = Cursors.WaitCursor
            ProgressBar1.Visible = True
            Label1.Visible = True
            ftp = New ClassFTP(urlftp, usuarioftp, passwordftp)
            Dim con_error As Boolean = False
            Try
                ' The local target is the chosen folder plus the installer name, joined with a
                ' backslash, while the remote path uses a forward slash.
                ftp.DescargarArchivoFTP(fd.SelectedPath + "\" + nombre, pathftp + "/" + nombre)

            Catch zex As Exception
                MessageBox.Show(zex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                con_error = True
            End Try
            ' The button can only be hidden here by cmdCancelar_Click during the transfer, so a
            ' visible button means the download was not cancelled.
            If cmdCancelar.Visible Then
                entroencancelado = False
            Else
                entroencancelado = True
            End If
            cmdCancelar.Visible = False
            ProgressBar1.Visible = False
            Cursor = Cursors.Default
            cmdIniciarDescarga.Visible = True
            ' An exception from the download has already been shown, so neither the completion nor
            ' the cancellation message is added.
            If Not con_error Then
                If entroencancelado = False Then
                    MessageBox.Show("Descarga completa. Ahora puede instalar la actualización." & vbCrLf & "Su archivo es " + fd.SelectedPath + "\" + nombre & vbCrLf + vbCrLf & "No olvide que si trabaja en red deberá instalar la misma actualización en cada terminal.", "ATENCION", MessageBoxButtons.OK,  MessageBoxIcon.Information)
                    If MessageBox.Show("Desea iniciar el instalador en este momento?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' End stops this whole application right after the installer process
                        ' starts, so the form never reaches Me.Close.
                        System.Diagnostics.Process.Start(fd.SelectedPath + "\" + nombre)
                        End
                    End If
                Else
                    MessageBox.Show("Proceso cancelado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            End If


            ' This is reached after success without launching, after cancellation, or after a
            ' download error.
            Me.Close()
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cmdCancelar.Visible = False
    End Sub

    ''' <summary>
    ''' ClassFTP raises this during the transfer, and it is how the cancel button reaches the
    ''' download: hiding the button sets cancelar to True.
    ''' </summary>
    Private Sub ftp_Progreso(ByRef cancelar As Boolean) Handles ftp.Progreso
        If Not cmdCancelar.Visible Then
            cancelar = True
        End If

    End Sub


End Class
