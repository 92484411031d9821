Imports GalteMex
Imports Melrilia_Logger.Module1

''' <summary>
''' Remote renewal of the HARDKEY licence: the vendor's wsLLAVES service gives the expiry date of
''' the key's serial number, which is written to the key when it is not older than the one the key
''' holds. Succeeds only when the key then carries a date from today on.
''' </summary>
Public Class frmHabilitacionLicenciausoRemota
    Public CANCELADO As Boolean = True

    Private Sub cmdHabilitar_Click(sender As Object, e As EventArgs) Handles cmdHabilitar.Click
        Dim Flag As Boolean

        ProgressBar1.Visible = True
        txtAguarde.Visible = True
        Cursor = Cursors.WaitCursor

        If oHabilitacionLicenciaUsoRemotaHardKey.HbilitacionRemotaAutomaticaHardKey(10000) Then
            Try
                Dim fecha_vence As Date = Melrilia_Driver_HARDKey.oHARDKEY.FechaVencimientoLicenciaUsoHARDKey()
                If fecha_vence >= Today Then
                    MessageBox.Show("La habilitación ha sido realizada con éxito." & vbNewLine & "Próximo vencimiento el " & Format(fecha_vence, "dd/MM/yyyy"), "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Flag = True
                Else
                    MostrarError("La fecha recibida del Web Service fue " & Format(fecha_vence, "dd/MM/yyyy") & ". Solicite extender la licencia.", "Habilitación remota de la licencia de uso.", "Solicite al proveedor del software que actualice la base de datos de licencias.", Nothing)
                End If
            Catch ex As Exception
                MostrarExepcion("Error al leer la fecha de la llave HARDKey.", "Habilitación remota de la licencia de uso.", ex, "Verifique la conexión con la llave.")
            End Try
        End If

        Cursor = Cursors.Default
        ProgressBar1.Visible = False
        txtAguarde.Visible = False

        If Flag Then
            CANCELADO = False
            Me.Hide()
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
