''' <summary>
''' Devuelve REGISTRO con CANCELADO = False. mCG_Buscar_plantilla fills dg.
''' </summary>
Public Class frmCG_Buscar_plantilla2
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' REGISTRO is read from the dgcRegistro cell. It holds a value only when CANCELADO is False.
    ''' </summary>
    Public REGISTRO As Integer

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' An empty grid has no current row, so the dialog stays open until a template is chosen or
        ' the user cancels.
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        REGISTRO = CInt(dg.CurrentRow.Cells("dgcRegistro").Value)
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' This acts on the current row rather than on e.RowIndex.
    ''' </summary>
    Private Sub dg_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        cmdAceptar_Click(sender, e)
    End Sub

    Private Sub frmCG_Buscar_plantilla2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub
End Class
