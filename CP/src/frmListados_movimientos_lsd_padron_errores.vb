''' <summary>
''' Shows a caller-supplied padron table in a grid sorted by NOMBRE, and closes on the exit button
''' or Escape.
''' </summary>
Public Class frmListados_movimientos_lsd_padron_errores

    ''' <summary>
    ''' Must be assigned before the form loads, because Load binds it at that point.
    ''' </summary>
    Public dtPadron As DataSetSM_Listados_libro_sueldos_digital.PADRONDataTable
    Private Sub SalirToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton1.Click

        Me.Close()

    End Sub

    Private Sub frmListados_movimientos_lsd_padron_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()


    End Sub

    Private Sub frmListados_movimientos_lsd_padron_errores_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only designer-defined columns appear, so table columns without one stay hidden.
        dgPadron.AutoGenerateColumns = False
        Dim bs As New BindingSource
        bs.DataSource = dtPadron
        ' Sorts the view only; dtPadron's row order is left unchanged.
        bs.Sort = "NOMBRE"
        dgPadron.DataSource = bs


    End Sub
End Class
