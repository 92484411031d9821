' Collects a legajo and an amount for one concept within a liquidation period, and validates them
' before handing them back. Whoever opens the form sets PERIODO and CODIGO first, then reads
' CANCELADO once the form hides. Only a save that passes every check clears CANCELADO. The form is
' hidden rather than closed, so its text boxes can still be read afterwards. Saving checks, in
' order, that the legajo exists, that the amount is numeric, that the record is not a duplicate,
' and that the legajo is active.
Imports GalteMex

Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importe

    ''' <summary>
    ''' PERIODO is split into year, month and liquidation by the GetAnioPeriodo, GetMesPeriodo and
    ''' GetLiquidacionPeriodo helpers. Those parts, together with CODIGO and the legajo, form the
    ''' duplicate key.
    ''' </summary>
    Public PERIODO As String
    Public CODIGO As Integer

    ''' <summary>
    ''' This starts as True, so any way of leaving the form other than a successful save counts as
    ''' cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtImporte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.GotFocus
        txtImporte.SelectAll()
    End Sub
    Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' The name is cleared first, so an empty txtNombre means the legajo is either not numeric or
    ''' not found. cmdGrabar relies on this.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus

        txtNombre.Text = ""

        If IsNumeric(txtLegajo.Text) Then
            If oSJ_TABLA_LEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If

    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' The lookup runs again because F12 can trigger a save while the legajo box still has
        ' focus and has not yet been checked.
        txtLegajo_LostFocus(sender, EventArgs.Empty)
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtImporte.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only while txtLegajo is enabled. When it is disabled, the
        ' existing key is accepted without the check.
        If txtLegajo.Enabled Then
            If oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.EXISTE(GetAnioPeriodo(PERIODO), GetMesPeriodo(PERIODO), GetLiquidacionPeriodo(PERIODO), Long.Parse(txtLegajo.Text), CODIGO) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        If Not oSJ_TABLA_LEGAJOS.ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        CANCELADO = False

        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click

        Dim oLegajo As Long = oSJ_BuscarLegajo.Buscar(True, False)

        ' A result of 0 means nothing was chosen, so the fields are left as they are.
        If oLegajo <> 0 Then
            txtLegajo.Text = oLegajo.ToString
            txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(oLegajo)
            txtLegajo.Focus()
            SendTab()
        End If

    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown

        Select Case e.KeyCode

            Case Keys.F3
                cmdBuscarLegajo_Click(sender, e)

        End Select

    End Sub

    Private Sub frmMovimientosPeriodosLiquidacionLegajosConceptosImporte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            Case Keys.F12
                cmdGrabar_Click(sender, e)

        End Select
    End Sub

    Private Sub txtImporte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.LostFocus

        If IsNumeric(txtImporte.Text) Then
            ' The format keeps two to ten decimals. For example, 1234.5 becomes 1234.50, and
            ' 0.123456789 stays 0.123456789.
            txtImporte.Text = Format(Decimal.Parse(txtImporte.Text), "0.00########")
        End If

    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

End Class
