''' <summary>
''' Records whether the user accepted or cancelled, and lets them check or uncheck every entry in
''' chkTipos at once. The buttons hide the form rather than close it, so the caller can still read
''' cancelado and the checked items afterwards.
''' </summary>
Public Class frmListados_movimientos_periodo_exportar_xlsx_agregar_campos_opciones

    ''' <summary>
    ''' Starts True, so leaving without pressing Aceptar counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        Me.cancelado = True

        Me.Hide()

    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        Me.cancelado = False
        Me.Hide()

    End Sub

    Private Sub TodoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodoToolStripButton1.Click

        ' With an empty list the loop does not run.
        For i As Integer = 0 To Me.chkTipos.Items.Count - 1 Step +1

            Me.chkTipos.SetItemChecked(i, True)

        Next

    End Sub

    Private Sub NadaToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NadaToolStripButton1.Click

        For i As Integer = 0 To Me.chkTipos.Items.Count - 1 Step +1

            Me.chkTipos.SetItemChecked(i, False)

        Next

    End Sub

End Class
