Imports GalteMex

''' <summary>
''' A concept line of a purchase voucher that does not itemise VAT (letters C and B): concept code and the
''' whole amount. The caller reads txtCodigo, txtDescripcion and txtImporte when CANCELADO is False.
''' </summary>
Public Class frmLI_Movimientos_compras_facturas_grabar_concepto_CB

    ''' <summary>
    ''' Starts True so that any way of leaving the form other than a successful Aceptar reports a
    ''' cancellation. Both buttons hide the form instead of closing it, so the caller can still read
    ''' the text boxes afterwards.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmLI_Movimientos_compras_facturas_grabar_concepto_CB_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            cmdCancelar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConcepto.Click
        ' An empty code from the search means nothing was chosen, and the fields are left as they
        ' were.
        Dim CODIGO_CONCEPTO As String = oLI_Buscar_conceptos.Buscar()
        If CODIGO_CONCEPTO <> "" Then
            txtCodigo.Text = CODIGO_CONCEPTO
            txtDescripcion.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CODIGO_CONCEPTO)
            txtImporte.Focus()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        ' The code is trimmed before the lookup so that surrounding spaces don't make an existing
        ' code miss. An unknown code clears the description so that an old one doesn't stay on
        ' screen.
        txtCodigo.Text = txtCodigo.Text.Trim
        If oLI_TABLA_CONCEPTOS.EXISTE(txtCodigo.Text) Then
            txtDescripcion.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(txtCodigo.Text)
        Else
            txtDescripcion.Text = ""
        End If
    End Sub

    Private Sub txtImporte_GotFocus(sender As Object, e As EventArgs) Handles txtImporte.GotFocus
        txtImporte.SelectAll()
    End Sub

    Private Sub txtImporte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_LostFocus(sender As Object, e As EventArgs) Handles txtImporte.LostFocus
        Dim importe As Decimal
        ' Text that parses is normalised, so 1234.5 shows as 1,234.50 when '.' is the decimal
        ' separator. Text that doesn't parse is left alone for Aceptar to reject.
        If Decimal.TryParse(txtImporte.Text, importe) Then txtImporte.Text = Format(importe, "###,###,##0.00")
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click

        ' The concept is checked first, then the amount. A failure focuses the bad field and
        ' leaves CANCELADO as it was. Any amount that parses passes, including zero or a negative
        ' one.
        If Not oLI_TABLA_CONCEPTOS.EXISTE(txtCodigo.Text) Then
            MessageBox.Show("Concepto inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim importe As Decimal
        If Not Decimal.TryParse(txtImporte.Text, importe) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If

        CANCELADO = False
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
