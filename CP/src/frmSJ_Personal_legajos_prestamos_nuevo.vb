' Dialog for entering or editing an employee loan record. It checks the loan number, the
' registration date and an optional payer file number, then hides itself. Any failed check keeps
' the form open with the focus on the faulty field. Only a save that passes every check clears
' `cancelado`. The form is hidden rather than closed, so the code that showed it can still read
' its fields and the flag.
Imports GalteMex

Public Class frmSJ_Personal_legajos_prestamos_nuevo

    ''' <summary>
    ''' Starts True, and only a successful save sets it False, so any other way of leaving the form
    ''' counts as a cancel.
    ''' </summary>
    Public cancelado As Boolean = True
    Public legajo As Long

    Private Sub txtOperacion_GotFocus(sender As Object, e As System.EventArgs) Handles txtNumero_prestamo.GotFocus
        txtNumero_prestamo.SelectAll()

    End Sub

    ''' <summary>
    ''' The checks run in screen order. Each failure returns before `cancelado` changes.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As System.EventArgs) Handles cmdGrabar.Click
        If IsNumeric(txtNumero_prestamo.Text) = False Then
            MessageBox.Show("Número de operación no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_prestamo.Focus()
            Exit Sub
        End If

        ' An unfilled date box shows "  /  /", so a blank date is accepted without validation.
        If txtFecha_alta.Text <> "  /  /" Then
            If IsDate(txtFecha_alta.Text) = False Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtFecha_alta.Focus()
                Exit Sub
            End If
        End If

        ' The payer file number is optional, but when typed it must be numeric and exist in the
        ' file table.
        If txtLegajo_pagador.Text <> "" Then
            If IsNumeric(txtLegajo_pagador.Text) = False Then
                MessageBox.Show("Número de legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo_pagador.Focus()
                Exit Sub
            Else
                If oSJ_TABLA_LEGAJOS.EXISTE(Long.Parse(txtLegajo_pagador.Text)) = False Then
                    MessageBox.Show("Número de legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtLegajo_pagador.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' An enabled number box marks a new loan. Only then is the number checked for duplicates,
        ' so editing a loan does not collide with its own record.
        If txtNumero_prestamo.Enabled Then 'Si es un prestamo nuevo
            If oSJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.EXISTE(txtNumero_prestamo.Text) Then
                MessageBox.Show("Registro duplicado. El número de prestamo ya está cargado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero_prestamo.Focus()
                Exit Sub
            End If
        End If

        Me.cancelado = False

        ' Hiding keeps the instance and its field values available after the dialog returns.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As System.EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True

        Me.Hide()
    End Sub

    Private Sub txtOperacion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_prestamo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_alta_GotFocus(sender As Object, e As System.EventArgs) Handles txtFecha_alta.GotFocus
        txtFecha_alta.SelectAll()
    End Sub

    Private Sub txtFecha_alta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_alta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Pads a numeric loan number to ten digits, for example 123 becomes 0000000123. This padded
    ''' text is what the duplicate check looks up.
    ''' </summary>
    Private Sub txtOperacion_LostFocus(sender As Object, e As System.EventArgs) Handles txtNumero_prestamo.LostFocus
        Dim valor As Long

        If IsNumeric(txtNumero_prestamo.Text) Then
            valor = Long.Parse(txtNumero_prestamo.Text)
            txtNumero_prestamo.Text = Format(valor, "0000000000")
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' A result of 0 is treated as no selection and leaves the payer fields untouched.
    ''' </summary>
    Private Sub cmdBuscarLegajo_Click(sender As Object, e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo As Long

        legajo = oSJ_BuscarLegajo.Buscar(True, True)

        If legajo <> 0 Then
            txtLegajo_pagador.Text = legajo.ToString
            txtNombre_pagador.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo_pagador.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtLegajo_GotFocus(sender As Object, e As System.EventArgs) Handles txtLegajo_pagador.GotFocus
        txtLegajo_pagador.SelectAll()
    End Sub

    ''' <summary>
    ''' F3 runs the same search as the search button and suppresses further handling of the key.
    ''' </summary>
    Private Sub txtLegajo_pagador_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo_pagador.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarLegajo_Click(sender, e)
            Exit Sub
        End If
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo_pagador.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Refreshes the payer name only for numeric input, so non-numeric text leaves the previous
    ''' name showing.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(sender As Object, e As System.EventArgs) Handles txtLegajo_pagador.LostFocus
        If IsNumeric(txtLegajo_pagador.Text) Then
            txtNombre_pagador.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(CLng(txtLegajo_pagador.Text))
        End If
    End Sub

End Class
