Imports System.Data.SqlClient
Imports GalteMex

Public Class frmSJ_ListadosMovimientosGenerarLSDGrupo
    ' Stays True unless Aceptar is pressed with a selection.
    Public CANCELADO As Boolean = True

    ' The caller reads the group as the selected index plus one.
    Private Sub frmSJ_ListadosMovimientosGenerarLSDGrupo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Codes "1" and "2" sit in the first column, with their descriptions as subitems.
        lv.Items.Add("1").SubItems.Add("Legajos con recibo en el período")
        lv.Items.Add("2").SubItems.Add("Legajos con recibo en el período y legajos sin recibo mensual")
        ' The first option is preselected, so Aceptar works without a click.
        lv.Items(0).Selected = True
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Deselecting every item leaves Count at 0. Aceptar then refuses to close and CANCELADO
        ' stays True.
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        CANCELADO = False
        ' Hiding keeps lv's selection readable after the dialog returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Setting True again covers an instance reused after an earlier Aceptar.
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
