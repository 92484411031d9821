' Options dialog for the salary-book listing. The caller shows it and then reads the public
' cancelado flag once it hides. Accept needs one of the two letterhead options, and with the
' letterhead option also a whole number in txtNumero. Only then is cancelado cleared. Both buttons
' hide the form rather than close it, so the caller can still read its controls afterwards.
Imports Melrilia_Logger.Module1

Public Class frmListados_movimientos_liquidacion_libro_sueldos_mebrete
    ''' <summary>
    ''' Starts True, so the flag reads as cancelled unless Accept gets through its checks.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If Not (opConMembrete.Checked Or opSinMebrete.Checked) Then
            MostrarError("Indique si desea imprimir el membrete o si no para hojas rubricadas.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS", "", Nothing)
            Exit Sub
        End If
        Dim numero As Integer
        If opConMembrete.Checked Then
            ' Only the letterhead option needs a number. For example, "12" passes, while "" or
            ' "1a" is reported and leaves the dialog open.
            If Not Integer.TryParse(txtNumero.Text, numero) Then
                MostrarError("Error en el número de página inicial.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS", "", Nothing)
                Exit Sub
            End If
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub opConMembrete_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opConMembrete.CheckedChanged
        If opConMembrete.Checked Then
            txtNumero.Enabled = True
            txtNumero.Focus()
        End If
    End Sub
End Class
