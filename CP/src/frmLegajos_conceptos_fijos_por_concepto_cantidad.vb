Imports GalteMex

''' <summary>
''' Dialog that takes a legajo and a quantity for the fixed concept held in codigo, and reports the
''' outcome through cancelado and its own boxes. The legajo is typed in and resolved to a name when
''' the box loses focus, or it is picked with the search button or F3. Grabar runs its checks in
''' this order: legajo found, quantity numeric, no duplicate while adding, legajo active. It stops
''' at the first failure with focus on the box to fix, and only a full pass clears cancelado and
''' hides the form.
''' </summary>
Public Class frmLegajos_conceptos_fijos_por_concepto_cantidad

    ''' <summary>
    ''' Set by the caller and paired with the legajo number in the duplicate lookup; stays 0 if
    ''' never assigned.
    ''' </summary>
    Public codigo As Integer
    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public cancelado As Boolean = True

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' Marking the key handled keeps F3 from being processed further by the text box.
            e.Handled = True
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        ' Clearing first means a non-numeric or unknown legajo leaves the name empty. For example,
        ' 1234 with EXISTE(1234) False leaves txtNombre blank, which Grabar then reports as
        ' inexistente.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oSJ_TABLA_LEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim lLegajo As Long = oSJ_BuscarLegajo.Buscar(True, False)
        ' A 0 from the search is taken as no selection and changes nothing.
        If lLegajo <> 0 Then
            txtLegajo.Text = lLegajo.ToString
            txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(lLegajo)
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        txtCantidad.SelectAll()
    End Sub

    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        If txtLegajo.Enabled Then
            ' Repeating the lookup makes the name match the current text even when F12 is pressed
            ' inside the legajo box, where LostFocus has not yet run. A disabled box keeps the
            ' name it already has.
            txtLegajo_LostFocus(sender, e)
        End If
        ' The name is only filled after a successful lookup, so an empty name means the legajo does not exist.
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtCantidad.Text) Then
            MessageBox.Show("Cantidad incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCantidad.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only while the legajo box is enabled, that is, for a new record.
        If txtLegajo.Enabled Then
            If oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.EXISTE(Long.Parse(txtLegajo.Text), codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        If oSJ_TABLA_LEGAJOS.ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmLegajos_conceptos_fijos_por_concepto_cantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
