Imports CP.wsLLAVES
Imports GalteMex
Imports Melrilia_Encripta_Lib
Imports Fenix_Mensajes_Pantalla
Imports ElvoRio

Public Class frmHabilitacionLicenciausoRemotaFingerprint
    ''' <summary>
    ''' Starts True, so any exit other than a successful enable counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Public parametro_fecha_vencida As Date

    Private Sub cmdHabilitar_Click(sender As Object, e As EventArgs) Handles cmdHabilitar.Click
        Dim Flag As Boolean


        ProgressBar1.Visible = True
        txtAguarde.Visible = True

        Cursor = Cursors.WaitCursor
        Try
            Dim ws As New TABLA_LLAVES
            ws.Url = oConfiguracionLocal.wsLLAVES
            ' The web service returns the expiry for this subscriber number and machine
            ' fingerprint, and an exception here skips the save and jumps to the Catch.
            Dim fecha_vence As Date = ws.SELECT_TABLA_LLAVES_FECHA_VENCE_LICENCIA_USO_FINGERPRINT(oConfiguracionLocal.NUMERO_ABONADO, oFingerPrintPC.GetUniqueSystemFingerprint)
            ' The encrypted text is the dd/MM/yyyy date, then the subscriber number left-padded
            ' with zeros to 12 characters (e.g. "123" becomes "000000000123"), then the
            ' fingerprint. Right keeps only the last 12 characters.
            oConfiguracionLocal.LICENCIA_FINGERPRINT = oEncripta.EncriptaDES(Format(fecha_vence, "dd/MM/yyyy") & Strings.Right(New String("0"c, 12) & oConfiguracionLocal.NUMERO_ABONADO, 12) + oFingerPrintPC.GetUniqueSystemFingerprint, oEncripta.KeyDES, oEncripta.KeyDES)
            ' Saved before the date check, so a date already in the past is still persisted.
            oConfiguracionLocal.Grabar()
            ' An expiry equal to today still counts as valid.
            If (fecha_vence >= Today) Then
                MessageBox.Show("La habilitación ha sido realizada con éxito." & vbNewLine & "Próximo vencimiento el " & Format(fecha_vence, "dd/MM/yyyy"), "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Flag = True
            Else
                oMessageBox.MostrarError("La fecha recibida del Web Service fue " & Format(fecha_vence, "dd/MM/yyyy") & ". Solicite extender la licencia.", "Habilitación remota de la licencia de uso.", "Solicite al proveedor del software que actualice la base de datos de licencias.", Nothing)
                Flag = False
            End If

        Catch ex As Exception
            oMessageBox.MostrarExepcion("Error de acceso al Web Service de Fénix.", "Habilitacino remota con web service de ServicioAbonados.", ex, "")
            Flag = False
        End Try

        ' The Catch does not rethrow, so the cursor and progress indicators are reset on both
        ' paths.
        Cursor = Cursors.Default

        ProgressBar1.Visible = False
        txtAguarde.Visible = False

        ' Hides only on success, so after a failure the dialog stays open for another try or a
        ' cancel.
        If Flag Then
            cancelado = False
            Me.Hide()
        End If

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
