' Shows the padron table handed in by the caller in a grid sorted by name, and closes on the exit
' button or Escape.
Imports CP.DataSetSM_Listados_libro_sueldos_digital

Public Class frmListados_movimientos_lsd_padron_exprtar
    ''' <summary>
    ''' Must be set by the caller before the form loads, since Load binds it to the grid.
    ''' </summary>
    Public dtPadron As PADRONDataTable

    Private Sub SalirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub frmListados_movimientos_lsd_padron_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmListados_movimientos_lsd_padron_exprtar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgPadron.AutoGenerateColumns = False

        Dim bs As New BindingSource

        bs.DataSource = dtPadron
        ' Sorting through the binding source orders only the displayed view, so the table's own
        ' rows keep their order.
        bs.Sort = "NOMBRE"
        dgPadron.DataSource = bs

    End Sub
End Class
