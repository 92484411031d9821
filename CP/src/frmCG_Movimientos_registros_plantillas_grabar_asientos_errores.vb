''' <summary>
''' Lists the template records whose entry could not be built, with the reason in MENSAJE. The caller sets
''' dg.DataSource.
''' </summary>
Public Class frmCG_Movimientos_registros_plantillas_grabar_asientos_errores
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
