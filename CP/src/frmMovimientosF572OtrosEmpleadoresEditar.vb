''' <summary>
''' Dialog for entering or editing one form-572 entry for another employer: a month, two groups of
''' gross amounts and withholdings, a date, and free-text fields. Each text box selects its contents
''' on focus and sends its keystrokes to the shared KeyPressed routine with a mode for that kind of
''' field. cmdGrabar_Click checks the fields in a fixed order and stops at the first bad one.
''' CANCELADO is set to False only when every check passes. Both buttons hide the form rather than
''' close it, so the caller reads CANCELADO and the text boxes from the same instance afterwards.
''' txtNombre, txtCuit, txtDomicilio and txtComentarios are never checked on save.
''' </summary>
Public Class frmMovimientosF572OtrosEmpleadoresEditar

    ''' <summary>
    ''' Only the two buttons set this flag. Closing the window any other way leaves it at its
    ''' previous value, which is True on a new instance.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_LEGAJO As Int64

    ''' <summary>
    ''' Each GotFocus handler selects the whole text, so the first keystroke replaces the old value
    ''' instead of adding to it. This matters most for the amount boxes, which save rejects when
    ''' left blank.
    ''' </summary>
    Private Sub txtBruto1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBruto1.GotFocus
        txtBruto1.SelectAll()
    End Sub

    Private Sub txtBruto2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBruto2.GotFocus
        txtBruto2.SelectAll()
    End Sub

    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtCuit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuit.GotFocus
        txtCuit.SelectAll()
    End Sub

    Private Sub txtDomicilio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDomicilio.GotFocus
        txtDomicilio.SelectAll()
    End Sub

    Private Sub txtFecha_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectAll()
    End Sub

    Private Sub txtMes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMes.GotFocus
        txtMes.SelectAll()
    End Sub

    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus
        txtNombre.SelectAll()
    End Sub

    Private Sub txtRetencion_ga_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_ga.GotFocus
        txtRetencion_ga.SelectAll()
    End Sub

    Private Sub txtRetencion_GR1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_gr1.GotFocus
        txtRetencion_gr1.SelectAll()
    End Sub

    Private Sub txtRetencion_GR2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_gr2.GotFocus
        txtRetencion_gr2.SelectAll()
    End Sub

    Private Sub txtRetencion_JU1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_ju1.GotFocus
        txtRetencion_ju1.SelectAll()
    End Sub

    Private Sub txtRetencion_ju2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_ju2.GotFocus
        txtRetencion_ju2.SelectAll()
    End Sub

    Private Sub txtRetencion_OS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_os1.GotFocus
        txtRetencion_os1.SelectAll()
    End Sub

    Private Sub txtRetencion_OS2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_os2.GotFocus
        txtRetencion_os2.SelectAll()
    End Sub

    Private Sub txtRetencion_SV1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_sv1.GotFocus
        txtRetencion_sv1.SelectAll()
    End Sub

    Private Sub txtRetencion_SV2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_sv2.GotFocus
        txtRetencion_sv2.SelectAll()
    End Sub

    ''' <summary>
    ''' Each KeyPress handler only passes the event to KeyPressed with a mode. Every amount box
    ''' (both Bruto boxes and every Retencion box) uses Dec. When adding a new amount field, give it
    ''' the same mode so its keystrokes are filtered the same way before cmdGrabar_Click validates
    ''' it.
    ''' </summary>
    Private Sub txtBruto1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBruto1.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtBruto2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBruto2.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' CUIT, date and month all use Entero, while txtNombre uses Mayusculas and the address and
    ''' comment boxes use Otros.
    ''' </summary>
    Private Sub txtCuit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuit.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDomicilio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDomicilio.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFecha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtMes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMes.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtRetencion_ga_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_ga.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtRetencion_GR1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_gr1.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtRetencion_GR2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_gr2.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtRetencion_JU1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_ju1.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtRetencion_ju2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_ju2.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtRetencion_OS1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_os1.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtRetencion_OS2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_os2.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtRetencion_SV1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_sv1.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtRetencion_SV2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_sv2.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' Sets the flag explicitly because an earlier successful save on the same hidden instance may
    ''' have left CANCELADO at False.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Validation runs top to bottom and exits at the first failure, after showing a message and
    ''' moving focus to the offending box. The user therefore fixes errors one at a time, in this
    ''' order: month, the first group (Bruto1, os1, ju1, sv1, gr1), the second group (Bruto2, os2,
    ''' ju2, sv2, gr2), then ga, then the date. No value is converted or stored here; the caller
    ''' reads the text boxes.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' This check looks only at the first four characters; an empty box fails because
        ' IsNumeric("") is False. For example, "abc" stops here, while "13" passes and is caught
        ' by the range test below.
        If Not IsNumeric(Mid(txtMes.Text, 1, 4)) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMes.Focus()
            Exit Sub
        End If

        Dim mes As Int16
        ' Parses the whole text, so the month must be an integer from 1 to 12. For example, "07"
        ' gives 7 and is accepted, while "0" and "13" parse but fail the range test. Text too
        ' large for Int16 makes TryParse fail and is rejected the same way.
        If Not Int16.TryParse(txtMes.Text, mes) OrElse mes < 1 OrElse mes > 12 Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMes.Focus()
            Exit Sub
        End If

        ' IsNumeric follows the current culture, so which decimal and thousands separators are
        ' accepted depends on the machine's regional settings. A blank amount is not numeric, so
        ' every amount box must hold at least "0" before the entry can be saved.
        If Not IsNumeric(txtBruto1.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBruto1.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtRetencion_os1.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_os1.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtRetencion_ju1.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_ju1.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtRetencion_sv1.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_sv1.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtRetencion_gr1.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_gr1.Focus()
            Exit Sub
        End If

        ' The second group is checked with the same rule as the first, only after every
        ' first-group box has passed.
        If Not IsNumeric(txtBruto2.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBruto2.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtRetencion_os2.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_os2.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtRetencion_ju2.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_ju2.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtRetencion_sv2.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_sv2.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtRetencion_gr2.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_gr2.Focus()
            Exit Sub
        End If

        ' ga is checked alone, after both groups, and just before the date.
        If Not IsNumeric(txtRetencion_ga.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_ga.Focus()
            Exit Sub
        End If

        ' IsDate also follows the current culture, so the accepted day and month order depends on
        ' regional settings.
        If Not IsDate(txtFecha.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If

        ' Reached only when every check above has passed. Clearing the flag here, and not earlier,
        ' means any early Exit Sub leaves CANCELADO unchanged.
        CANCELADO = False
        ' Hiding keeps the form and its controls alive, so the caller can still read the validated
        ' text after this handler returns.
        Me.Hide()

    End Sub

End Class
