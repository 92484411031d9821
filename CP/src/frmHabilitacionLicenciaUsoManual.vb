Imports Melrilia_Logger.Module1

''' <summary>
''' Manual renewal of the HARDKEY licence: the support staff give a new expiry date and the
''' habilitation code that belongs to it and to the key's serial number
''' (oHabilitacionLicenciaUsoRemotaHardKey.CalculaSerialDeLicenciaUso). Only a matching code
''' writes the date to the key.
''' </summary>
Public Class frmHabilitacionLicenciaUsoManual
    Public cancelado As Boolean = True

    Private Sub frmHabilitacionLicenciaUsoManual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The key's serial number is shown for the support staff. If reading fails, the error
            ' is reported and the box stays empty, but the form remains open.
            txtNumeroLlave.Text = Melrilia_Driver_HARDKey.oHARDKEY.LeerNumeSerieHARDKey()
        Catch ex As Exception
            MostrarExepcion("Error al leer la llave HARDKey.", "Habilitación manual de la licencia de uso.", ex, "Verifique la conexión con la llave.")
        End Try
    End Sub

    Private Sub cmdHabilitar_Click(sender As Object, e As EventArgs) Handles cmdHabilitar.Click
        Dim fecha As Date
        ' The date must be in exactly dd/MM/yyyy form. For example 05/01/2030 passes and 5/1/2030
        ' fails, so the code is checked against an unambiguous date.
        If Date.TryParseExact(txtFecha.Text, "dd/MM/yyyy", Nothing, Globalization.DateTimeStyles.None, fecha) = False Then
            MostrarError("Fecha inválida.", "Habilitación manual de la licencia de uso.", "Ingrese la fecha con el formato dd/mm/aaaa.", Nothing)
            txtFecha.Focus()
            Exit Sub
        End If

        Try
            ' The expected code is calculated from the typed date. Only surrounding spaces in the
            ' typed code are ignored before the comparison.
            If txtCodigo.Text.Trim <> oHabilitacionLicenciaUsoRemotaHardKey.CalculaSerialDeLicenciaUso(fecha) Then
                MostrarError("El código de habilitación no corresponde a la llave y a la fecha indicadas.", "Habilitación manual de la licencia de uso.", "Solicite el código al soporte técnico del Sistema.", Nothing)
                txtCodigo.Focus()
                Exit Sub
            End If
            ' The key is written only after the code matches. Because this is inside the Try, a
            ' failed write exits before the success message, and cancelado stays True.
            Melrilia_Driver_HARDKey.oHARDKEY.CambiarFechaVencimientoLicenciaUsoHARDKey(fecha)
        Catch ex As Exception
            MostrarExepcion("No se pudo habilitar la licencia de uso.", "Habilitación manual de la licencia de uso.", ex, "Verifique la conexión con la llave.")
            Exit Sub
        End Try

        MessageBox.Show("La habilitación ha sido realizada con éxito." & vbNewLine & "Próximo vencimiento el " & Format(fecha, "dd/MM/yyyy"), "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
