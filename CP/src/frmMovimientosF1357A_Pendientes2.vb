Imports System.Data.SqlClient
Imports GalteMex

Public Class frmMovimientosF1357A_Pendientes2
    ''' <summary>
    ''' Must be set before the form loads, because a Nothing list makes the Load loop throw.
    ''' </summary>
    Public PARAMETRO_LEGAJOS As List(Of Long)
    Public PARAMETRO_EJERCICIO As Short
    ' Stays True unless Aceptar is pressed with a selection.
    Public CANCELADO As Boolean = True

    ' Every legajo found for the year is listed ticked; the caller reads the legajo from SubItems(1).
    Private Sub frmMovimientosF1357A_Pendientes2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Legajos - Ejercicio " & PARAMETRO_EJERCICIO
        For Each legajo As Long In PARAMETRO_LEGAJOS
            ' The item's own text is empty, so the legajo lands in SubItems(1) and its name in
            ' SubItems(2).
            With lv.Items.Add("")
                .SubItems.Add(legajo.ToString)
                .SubItems.Add(oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo))
                .Checked = True
            End With
        Next
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Unticking every row keeps the dialog open and CANCELADO True.
        If lv.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        CANCELADO = False
        ' Hide rather than Close leaves the form alive, so the caller can still read lv after
        ' ShowDialog returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
