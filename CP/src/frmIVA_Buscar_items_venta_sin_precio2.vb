''' <summary>
''' A row-picking dialog that hides instead of closing, so the caller reads Cancelado and codigo
''' afterwards. Aceptar, Enter in the grid or F12 takes the current row's code; Cancelar or closing
''' leaves Cancelado True.
''' </summary>
Public Class frmIVA_Buscar_items_venta_sin_precio2
    ''' <summary>
    ''' Stays True unless Aceptar picks a row, so closing the window with its close box reads as
    ''' cancelled.
    ''' </summary>
    Public Cancelado As Boolean = True

    ''' <summary>
    ''' Set only by Aceptar; a cancel keeps whatever value an earlier pick left.
    ''' </summary>
    Public codigo As String

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAceptar.Click
        ' With no current row the dialog stays open and Cancelado stays True.
        If dg.CurrentRow Is Nothing Then Exit Sub
        Cancelado = False
        codigo = dg.CurrentRow.Cells("dgcCodigo").Value.ToString
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marks Enter as handled so the grid does not also treat it as a move to the next row.
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub frmBuscar_items_venta_sin_precio2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub frmBuscarCuenta2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Counted once at load, so rows added later are not reflected.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
    End Sub
End Class
