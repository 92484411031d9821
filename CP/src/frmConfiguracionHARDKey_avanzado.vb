Imports Melrilia_Logger.Module1

''' <summary>
''' Advanced HARDKEY connection values (auto-disconnection, network retries, timeout, watchdogs).
''' The caller fills the boxes from the local configuration and reads them back when CANCELADO is
''' False; each must hold a whole number.
''' </summary>
Public Class frmConfiguracionHARDKey_avanzado
    Public CANCELADO As Boolean = True

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        For Each txt As TextBox In New TextBox() {txtAutodesconexion, txtReintentosred, txtTimeout, txtWathdogs}
            Dim valor As Integer
            If Integer.TryParse(txt.Text, valor) = False Then
                MostrarError("Valor inválido.", "Configuración avanzada de la llave HARDKey.", "Ingrese un número entero.", Nothing)
                txt.Focus()
                Exit Sub
            End If
        Next
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAutodesconexion.KeyPress, txtReintentosred.KeyPress, txtTimeout.KeyPress, txtWathdogs.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

End Class
