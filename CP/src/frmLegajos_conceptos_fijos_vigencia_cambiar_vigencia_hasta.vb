''' <summary>
''' Asks for a new end period while txtHasta is disabled on load so it cannot be edited. Grabar
''' accepts txtNuevoHasta only when PeriodoOk passes; it does not compare it with txtHasta or any
''' start period. On success cancelado becomes False and the form hides; Cancelar sets it True, and
''' F12 triggers Grabar.
''' </summary>
Public Class frmLegajos_conceptos_fijos_vigencia_cambiar_vigencia_hasta

    Public cancelado As Boolean = True

    Private Sub frmLegajos_conceptos_fijos_vigencia_cambiar_vigencia_hasta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtHasta.Enabled = False
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        If Not PeriodoOk(txtNuevoHasta.Text) Then
            MessageBox.Show("Vigencia hasta incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNuevoHasta.Focus()
            Exit Sub
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmLegajos_conceptos_fijos_vigencia_cambiar_vigencia_hasta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
