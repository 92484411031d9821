Imports System.Data.SqlClient
Imports GalteMex

Public Class frmListados_diseñador_mis_reportes_abrir
    ' Stays True unless Aceptar is pressed with a report selected.
    Public cancelado As Boolean = True

    ' The saved report designs are listed by name in SubItems(1).
    Private Sub frmListados_diseñador_mis_reportes_abrir_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The adapter opens and closes its own connection during Fill, and the names arrive in
        ' alphabetical order.
        Using da As New SqlDataAdapter("SELECT NOMBRE FROM SJ_TABLA_PLANTILLAS_REPORTE ORDER BY NOMBRE", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            For Each dr As DataRow In dt.Rows
                lv.Items.Add("").SubItems.Add(dr("NOMBRE").ToString)
            Next
        End Using
    End Sub

    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        ' A double-click runs the same check as Aceptar, so double-clicking with no row selected
        ' shows the warning.
        cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        cancelado = False
        ' The form is hidden rather than closed, so the caller can still read cancelado and the
        ' selected row afterwards.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' This is set again here because a hidden form that is shown a second time keeps False
        ' from an earlier accept.
        cancelado = True
        Me.Hide()
    End Sub
End Class
