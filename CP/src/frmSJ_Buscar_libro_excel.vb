''' <summary>
''' Lets the user pick a workbook name from a list, leaving it in Libro after hiding, or an emptied
''' Libro on cancel.
''' </summary>
Public Class frmSJ_Buscar_libro_excel
    Public Libro As String = ""
    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        ' With nothing selected the click is ignored and the form stays open.
        If Me.lb.SelectedIndex >= 0 Then
            Libro = Me.lb.SelectedItem.ToString
            Me.Hide()
        End If
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Libro = ""
        Me.Hide()
    End Sub
End Class
