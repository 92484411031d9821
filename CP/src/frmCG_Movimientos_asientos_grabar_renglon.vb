Imports Melrilia_Logger.Module1
Imports GalteMex

''' <summary>
''' Edits one line of a journal entry: side (txtImputacion 0 = debe, 1 = haber), account, amount and description.
''' The caller presets the fields, and reads CANCELADO and the fields after ShowDialog.
''' </summary>
Public Class frmCG_Movimientos_asientos_grabar_renglon
    ''' <summary>
    ''' CANCELADO becomes False only when every check in Aceptar passes.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub txtCodigo_cuenta_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_cuenta.LostFocus
        ' The description is cleared first, so an unknown code leaves it blank instead of showing
        ' the previous account.
        txtDescripcion_cuenta.Text = ""
        If oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta.Text) Then
            txtDescripcion_cuenta.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(txtCodigo_cuenta.Text))
        End If
    End Sub

    Private Sub cmdBuscarCuenta_Click(sender As Object, e As EventArgs) Handles cmdBuscarCuenta.Click
        Dim registro As Integer = CG_BuscarCuenta()
        ' A result of 0 is taken as no selection and leaves the fields as they were. Otherwise
        ' code and description are filled from the chosen record, and focus moves on to the
        ' amount.
        If registro <> 0 Then
            txtCodigo_cuenta.Text = oCG_TABLA_CUENTAS.SELECT_CODIGO(registro)
            txtDescripcion_cuenta.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(registro)
            txtImporte.Focus()
        End If
    End Sub

    Private Sub txtCodigo_cuenta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo_cuenta.KeyDown
        ' F3 in the code box opens the same account search as the button.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarCuenta_Click(sender, e)
        End If
    End Sub

    Private Sub txtImporte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' A negative SelectedIndex means no side has been chosen. Index 0 is debe and 1 is haber.
        If txtImputacion.SelectedIndex < 0 Then
            MostrarError("Indique la imputación.", "MOVIMIENTOS > ASIENTOS > RENGLON > Aceptar", "", Nothing)
            txtImputacion.Focus()
            Exit Sub
        End If
        ' Existence is checked before the REGISTRO lookups below, so those lookups only ever run
        ' for a code that exists.
        If Not oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta.Text) Then
            MostrarError("El código de cuenta no existe.", "MOVIMIENTOS > ASIENTOS > RENGLON > Aceptar", "", Nothing)
            txtCodigo_cuenta.Focus()
            Exit Sub
        End If
        ' The account may exist and still be refused here, because only accounts marked imputable
        ' may take a line.
        If Not oCG_TABLA_CUENTAS.SELECT_IMPUTABLE(oCG_TABLA_CUENTAS.REGISTRO(txtCodigo_cuenta.Text)) Then
            MostrarError("Cuenta no imputable.", "MOVIMIENTOS > ASIENTOS > RENGLON > Aceptar", "", Nothing)
            txtCodigo_cuenta.Focus()
            Exit Sub
        End If
        ' The caller reads the amount with Decimal.Parse, so it must parse here.
        Dim importe As Decimal
        If Not Decimal.TryParse(txtImporte.Text, importe) Then
            MostrarError("Importe inválido.", "MOVIMIENTOS > ASIENTOS > RENGLON > Aceptar", "", Nothing)
            txtImporte.Focus()
            Exit Sub
        End If
        ' The description is reloaded so it matches the accepted code, however the code was filled
        ' in.
        txtDescripcion_cuenta.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(txtCodigo_cuenta.Text))
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
