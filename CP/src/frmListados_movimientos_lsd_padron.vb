' Lists the rows of a padron table that the caller supplies in a grid sorted by name, and closes
' on the exit button or Escape.
Imports CP.DataSetSM_Listados_libro_sueldos_digital
Imports CP.DataSetSM_Listados_libro_sueldos_digitalTableAdapters

Public Class frmListados_movimientos_lsd_padron

    ''' <summary>
    ''' The caller must set this before the form loads, because Load binds whatever table it holds
    ''' at that moment.
    ''' </summary>
    Public dtPadron As PADRONDataTable

    Private Sub SalirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub frmListados_movimientos_lsd_padron_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmListados_movimientos_lsd_padron_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the columns defined on the grid are shown, not one per table column.
        dgPadron.AutoGenerateColumns = False
        Dim bs As New BindingSource
        bs.DataSource = dtPadron
        ' The sorted order is applied through the binding source, so the rows in the table are not
        ' reordered.
        bs.Sort = "NOMBRE"
        dgPadron.DataSource = bs
    End Sub
End Class
