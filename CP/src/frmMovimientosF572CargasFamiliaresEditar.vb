' Edits one family-dependent entry for the F.572 deductions of an employee file and year that the
' caller sets in PARAMETRO_LEGAJO and PARAMETRO_ANIO before showing the form. Each input selects
' its text on focus and routes keystrokes through the shared KeyPressed filter, with a mode per
' field. Grabar checks the fields in screen order, stopping at the first failure with a message
' and focus on that field. It runs the duplicate-range lookup only when the DNI box is enabled. It
' saves nothing itself: it only clears CANCELADO and hides the form, leaving the entered values on
' the still-live form.
Imports GalteMex

Public Class frmMovimientosF572CargasFamiliaresEditar

    ''' <summary>
    ''' Starts True so any exit other than a fully validated Grabar reports a cancel.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Used only as the file-number key of the duplicate lookup in Grabar.
    ''' </summary>
    Public PARAMETRO_LEGAJO As Long
    Public PARAMETRO_ANIO As Short

    ''' <summary>
    ''' Selecting everything on focus lets a typed value replace the old one instead of being
    ''' appended to it.
    ''' </summary>
    Private Sub txtFecha_GotFocus(sender As Object, e As EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectAll()
    End Sub

    Private Sub txtFecha_alta_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_alta.GotFocus
        txtFecha_alta.SelectAll()
    End Sub

    Private Sub txtFecha_baja_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_baja.GotFocus
        txtFecha_baja.SelectAll()
    End Sub

    Private Sub txtNacimiento_GotFocus(sender As Object, e As EventArgs) Handles txtNacimiento.GotFocus
        txtNacimiento.SelectAll()
    End Sub

    Private Sub txtNombre_GotFocus(sender As Object, e As EventArgs) Handles txtNombre.GotFocus
        txtNombre.SelectAll()
    End Sub

    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtMes.GotFocus
        txtMes.SelectAll()
    End Sub

    ''' <summary>
    ''' Date boxes use the same integer mode as the DNI and period boxes.
    ''' </summary>
    Private Sub txtFecha_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_alta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_alta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_baja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_baja.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNacimiento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNacimiento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The name box is the only one filtered in Mayusculas mode.
    ''' </summary>
    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMes.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        ' The period is read as year then month, so for "202405" the left four characters "2024"
        ' and the right two "05" must both be numeric.
        If IsNumeric(Strings.Left(txtMes.Text, 4)) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMes.Focus()
            Exit Sub
        End If

        If IsNumeric(Strings.Right(txtMes.Text, 2)) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMes.Focus()
            Exit Sub
        End If

        Dim EJERCICIO_MES As Short
        If Short.TryParse(txtMes.Text, EJERCICIO_MES) = False Then
            MessageBox.Show("El período no puede ser anterior al Ejercicio declarado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMes.Focus()
            Exit Sub
        End If

        ' Name and DNI are only checked for being non-empty; the DNI's digits rely on the
        ' keystroke filter.
        If txtNombre.Text = "" Then
            MessageBox.Show("Falta el nombre.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If

        If txtDNI.Text = "" Then
            MessageBox.Show("Falta el DNI.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDNI.Focus()
            Exit Sub
        End If

        If IsDate(txtNacimiento.Text) = False Then
            MessageBox.Show("Fecha de nacimiento incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNacimiento.Focus()
            Exit Sub
        End If

        ' Index 0 of the relationship list counts as no choice made.
        If txtParentesco.SelectedIndex = 0 Then
            MessageBox.Show("Seleccione un parentesco.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtParentesco.Focus()
            Exit Sub
        End If

        ' Both alta and baja must be real dates, so the CDate calls in the duplicate check below
        ' cannot fail.
        If IsDate(txtFecha_alta.Text) = False Then
            MessageBox.Show("Fecha de alta incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_alta.Focus()
            Exit Sub
        End If

        If IsDate(txtFecha_baja.Text) = False Then
            MessageBox.Show("Fecha de baja incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_baja.Focus()
            Exit Sub
        End If

        If IsDate(txtFecha.Text) = False Then
            MessageBox.Show("Fecha F.572 incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If

        ' When the DNI box is disabled the overlap lookup is skipped and the entry passes with
        ' only the field checks.
        If txtDNI.Enabled = True Then
            ' The lookup gets year, file number, DNI and the alta-to-baja range. True means an
            ' entry with the same DNI already exists for that range or overlaps it, so the save is
            ' refused.
            If oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA.EXISTE_POR_FECHA(PARAMETRO_ANIO, PARAMETRO_LEGAJO, txtDNI.Text, CDate(txtFecha_alta.Text), CDate(txtFecha_baja.Text)) = True Then
                MessageBox.Show("El registro está duplicado o el rango de alta y baja entra en conflicto con otro registro con el mismo DNI.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' The flag is set before Hide so it is already False when control returns to the code that
        ' showed the form.
        CANCELADO = False
        Me.Hide()

    End Sub

    Private Sub txtComentarios_GotFocus(sender As Object, e As EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    ''' <summary>
    ''' Comments, relationship and the incapacity checkbox use the Otros mode of the filter.
    ''' </summary>
    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtDNI_GotFocus(sender As Object, e As EventArgs) Handles txtDNI.GotFocus
        txtDNI.SelectAll()
    End Sub

    Private Sub txtDNI_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDNI.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtParentesco_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtParentesco.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Cancelar resets the flag to True even if an earlier Grabar had cleared it, so only the last
    ''' button pressed counts.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub chkIncapacitado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkIncapacitado.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

End Class
