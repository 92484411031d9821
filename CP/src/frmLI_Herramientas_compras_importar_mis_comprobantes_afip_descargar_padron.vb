''' <summary>
''' Asks whose AFIP registration data the import looks up: every person in the file (rbTodos) or only
''' those not yet in the people table. The caller reads rbTodos when CANCELADO is False.
''' </summary>
Public Class frmLI_Herramientas_compras_importar_mis_comprobantes_afip_descargar_padron

    Public CANCELADO As Boolean = True

    Private Sub frmLI_Herramientas_compras_importar_mis_comprobantes_afip_descargar_padron_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rbNoExistentes.Checked = True
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
