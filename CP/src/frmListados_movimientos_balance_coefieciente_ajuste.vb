Imports Melrilia_Logger.Module1

''' <summary>
''' Asks for the base month and the final month (MM/yyyy) whose price indices give the adjustment coefficient. The
''' caller reads CANCELADO, txtMes_desde and txtMes_hasta after ShowDialog.
''' </summary>
Public Class frmListados_movimientos_balance_coefieciente_ajuste
    Public CANCELADO As Boolean = True

    Private Sub frmListados_movimientos_balance_coefieciente_ajuste_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtMes_desde.Text = Format(GalteMex.oCG_EJERCICIOS.SELECT_FECHA_DESDE, "MM/yyyy")
        txtMes_hasta.Text = Format(GalteMex.oCG_EJERCICIOS.SELECT_FECHA_HASTA, "MM/yyyy")
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        For Each txt As MaskedTextBox In New MaskedTextBox() {txtMes_desde, txtMes_hasta}
            If Not PeriodoOk(txt.Text) Then
                MostrarError("Período inválido.", "LISTADOS > BALANCE DE SUMAS Y SALDOS > Coeficiente", "", Nothing)
                txt.Focus()
                Exit Sub
            End If
            ' The coefficient divides by the base index, so both months must be in the table.
            If Not GalteMex.oCG_TABLA_INDICES_PRECIO.EXISTE(GetAnioPeriodo(txt.Text), GetMesPeriodo(txt.Text)) Then
                MostrarError("No existe el índice del período " & txt.Text & ".", "LISTADOS > BALANCE DE SUMAS Y SALDOS > Coeficiente", "", Nothing)
                txt.Focus()
                Exit Sub
            End If
        Next
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
