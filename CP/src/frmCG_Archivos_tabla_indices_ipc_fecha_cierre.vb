Imports Melrilia_Logger.Module1

''' <summary>
''' Asks for the closing month (MM/yyyy) that the index coefficients are computed to. The caller reads CANCELADO and
''' txtFecha after ShowDialog.
''' </summary>
Public Class frmCG_Archivos_tabla_indices_ipc_fecha_cierre
    Public CANCELADO As Boolean = True

    Private Sub frmCG_Archivos_tabla_indices_ipc_fecha_cierre_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Proposes the closing month of the open fiscal year.
        txtFecha.Text = Format(GalteMex.oCG_EJERCICIOS.SELECT_FECHA_HASTA, "MM/yyyy")
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Not PeriodoOk(txtFecha.Text) Then
            MostrarError("Período inválido.", "ARCHIVOS > TABLA DE INDICES > Cálculo de coeficientes", "", Nothing)
            txtFecha.Focus()
            Exit Sub
        End If
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub txtFecha_GotFocus(sender As Object, e As EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectAll()
    End Sub
End Class
