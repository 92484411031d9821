' Collects an employee file number and a percentage for one concept in a payroll period, and
' validates them before returning. PERIODO and CODIGO are set on the form before it is used, and
' CANCELADO reports the outcome. Saving checks, in order, that the file number resolves to a name,
' that the percentage is numeric, that no record exists yet for a new entry, and that the employee
' is active. Both buttons end with Hide rather than Close, so the form instance and its values
' stay available to whoever showed it.
Imports CP.Module1
Imports GalteMex.Module1

Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_porcentaje

    ''' <summary>
    ''' Packs year, month and settlement number, which the duplicate check splits apart with
    ''' GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo.
    ''' </summary>
    Public PERIODO As String          'AAAAMMLL
    Public CODIGO As Integer
    ''' <summary>
    ''' Starts as True, so any exit other than a successful save reads as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPorcentaje_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentaje.GotFocus
        txtPorcentaje.SelectAll()
    End Sub

    Private Sub txtPorcentaje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcentaje.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        ' The name is cleared first, so an unknown or non-numeric file number leaves it empty, and
        ' cmdGrabar treats an empty name as a missing file.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If GalteMex.oSJ_TABLA_LEGAJOS.EXISTE(txtLegajo.Text) Then txtNombre.Text = GalteMex.oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(txtLegajo.Text)
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Pressing F12 while still in the file box skips LostFocus, so the name lookup is forced
        ' here before the empty-name check.
        If txtLegajo.Focused Then txtLegajo_LostFocus(sender, e)
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtPorcentaje.Text) Then
            MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPorcentaje.Focus()
            Exit Sub
        End If

        ' An enabled file box marks a new entry; when it is disabled, an existing record is being
        ' edited and the duplicate check is skipped.
        If txtLegajo.Enabled Then
            If GalteMex.oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.EXISTE(GetAnioPeriodo(PERIODO), GetMesPeriodo(PERIODO), GetLiquidacionPeriodo(PERIODO), txtLegajo.Text, CODIGO) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        If Not GalteMex.oSJ_TABLA_LEGAJOS.ACTIVO(txtLegajo.Text) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' Reached only after every check has passed.
        Me.CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim LEG As Long = oSJ_BuscarLegajo.Buscar(True, False)
        ' A result of zero means the search picked nothing, so the fields are left untouched.
        If LEG <> 0 Then
            txtLegajo.Text = LEG.ToString
            txtNombre.Text = GalteMex.oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(LEG)
            txtLegajo.Focus()

            ' Focusing the file box and then sending Tab moves on to the next control, which fires
            ' LostFocus and repeats the name lookup.
            SendTab()
        End If
    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)
    End Sub

    Private Sub frmMovimientosConceptosVariablesPorcentaje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

End Class
