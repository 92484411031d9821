''' <summary>
''' Dialog for ticking entries in chkTipos that reports through cancelado whether it was accepted;
''' both buttons only hide the form, so the caller can still read the checked items.
''' </summary>
Public Class frmListados_movimientos_liquidacion_exportarXLSX_agregar_campos_opcion
    ''' <summary>
    ''' Starts True, so it reads as cancelled until accept is pressed; only cmdAceptar sets it
    ''' False.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        Me.cancelado = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Checks every entry; with an empty list the loop runs zero times.
    ''' </summary>
    Private Sub TodoToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles TodoToolStripButton1.Click
        For i As Integer = 0 To Me.chkTipos.Items.Count - 1
            Me.chkTipos.SetItemChecked(i, True)
        Next
    End Sub

    ''' <summary>
    ''' Clears every check mark, mirroring the select-all button.
    ''' </summary>
    Private Sub NadaToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles NadaToolStripButton1.Click
        For i As Integer = 0 To Me.chkTipos.Items.Count - 1
            Me.chkTipos.SetItemChecked(i, False)
        Next
    End Sub
End Class
