''' <summary>
''' Dialog that collects a legajo number, a calculation type and a value, checks them, and reports
''' the outcome through `cancelado`. The legajo's name is looked up with
''' `oSJ_TABLA_LEGAJOS.SELECT_NOMBRE`, either after a search or when the number box loses focus.
''' `cmdGrabar` treats a filled name box as proof that the legajo exists. On success the form is
''' hidden rather than closed, so the form and its field values stay available to whoever showed it.
''' </summary>
Public Class frmMovimientos_listas_pago_agregar_legajo

    ''' <summary>
    ''' Starts True, so any way of leaving other than a successful `cmdGrabar` counts as cancelled.
    ''' Only `cmdGrabar` sets it to False.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim codigo As Long = oSJ_BuscarLegajo.Buscar(True, False)
        ' A result of 0 is treated as no selection and leaves both boxes unchanged.
        If codigo <> 0 Then
            txtLegajo1.Text = codigo.ToString
            txtLegajo2.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(codigo)
            txtLegajo1.Focus()
            SendTab()
        End If
    End Sub
    Private Sub txtCalculo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCalculo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCalculo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCalculo.SelectedIndexChanged
        ' Any other index, including the blank item 0, shows "$".
        txtSimbolo.Text = IIf(txtCalculo.SelectedIndex = 1, "%", "$") 'que calcula un porcentaje (1)
    End Sub

    Private Sub txtLegajo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo1.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo1.LostFocus
        ' The name box is cleared first, so text that is not a valid number leaves it empty, and
        ' `cmdGrabar` then rejects it as a nonexistent legajo.
        txtLegajo2.Text = ""
        Dim nroLegajo As Long
        If IsNumeric(txtLegajo1.Text) AndAlso Long.TryParse(txtLegajo1.Text, nroLegajo) Then
            txtLegajo2.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(nroLegajo)
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        If txtLegajo2.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo1.Focus()
            Exit Sub
        End If

        ' Index 0 is the blank item; -1 means nothing was selected.
        If txtCalculo.SelectedIndex <= 0 Then
            MessageBox.Show("Seleccione el cálculo que realiza.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCalculo.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtValor.Text) Then
            MessageBox.Show(txtLeyenda.Text & " incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValor.Focus()
            Exit Sub
        End If

        ' Only percentages are capped. For example, 150 is rejected when index 1 is selected but
        ' accepted for any higher index.
        If txtCalculo.SelectedIndex = 1 AndAlso Decimal.Parse(txtValor.Text) > 100 Then
            MessageBox.Show("El porcentaje es incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValor.Focus()
            Exit Sub
        End If

        cancelado = False
        ' Hiding keeps the form alive, so the caller can still read `cancelado` and the entered
        ' fields.
        Me.Hide()

    End Sub

    Private Sub txtValor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValor.GotFocus
        ' Selecting all lets typing replace the previous value.
        txtValor.SelectAll()
    End Sub

    Private Sub txtValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

End Class
