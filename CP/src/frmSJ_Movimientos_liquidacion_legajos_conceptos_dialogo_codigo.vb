' Dialog that asks for a concept code and reports the outcome through the public cancelado flag,
' which starts True. Accept and cancel only hide the form, so the caller can read cancelado and
' txtCodigo afterwards. Leaving the box looks up the concept's description for display.
Imports GalteMex
Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_dialogo_codigo

    Public cancelado As Boolean = True


    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click

        ' Accept needs text that parses as an Integer before the table is queried.
        If Integer.TryParse(txtCodigo.Text, Nothing) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
            MessageBox.Show("Concepto inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        cancelado = False

        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True
        Me.Hide()

    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As System.EventArgs) Handles txtCodigo.GotFocus

        txtCodigo.SelectAll()

    End Sub

    Private Sub txtCodigo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As System.EventArgs) Handles txtCodigo.LostFocus

        ' Cleared first so an empty or unparsable code leaves no stale description from the
        ' previous entry.
        txtDescripcion.Text = ""

        If Integer.TryParse(txtCodigo.Text, Nothing) = False Then
            Exit Sub
        End If
        txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))

    End Sub

End Class
