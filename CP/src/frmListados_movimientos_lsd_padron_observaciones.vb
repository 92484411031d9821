''' <summary>
''' Read-only viewer for an observations table that the caller assigns to dtObservaciones before
''' showing the form. On load, the grid is bound through a BindingSource sorted by RENGLON and shows
''' only its designer-defined columns. The exit button and the Escape key handler both close it.
''' </summary>
Public Class frmListados_movimientos_lsd_padron_observaciones
    Public dtObservaciones As DataSetSM_Listados_libro_sueldos_digital.OBSERVACIONESDataTable

    Private Sub SalirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub frmListados_movimientos_lsd_padron_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmListados_movimientos_lsd_padron_observaciones_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.dgPadron.AutoGenerateColumns = False
        Dim bs As New BindingSource
        bs.DataSource = dtObservaciones
        bs.Sort = "RENGLON"
        dgPadron.DataSource = bs
    End Sub
End Class
