' Dialog that collects an employee number (legajo) and checks it before a caller records it
' against a liquidation period and concept. The caller sets PERIODO and CODIGO before showing the
' form, then reads CANCELADO and the text boxes once it hides. Saving checks three things in
' order: the number resolves to a name, it is not already recorded for the period and concept, and
' it is active rather than historical. The legajo can be typed or picked with the search dialog.
Option Strict Off
Option Explicit On

Imports GalteMex

Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_valido

    Public PERIODO As String
    Public CODIGO As Integer
    ''' <summary>
    ''' Starts True so that closing the dialog any way other than a successful save reads as a
    ''' cancel.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus

        txtLegajo.SelectAll()

    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus

        ' Cleared first so that a non-numeric or unknown number leaves the name empty, which
        ' saving treats as "code does not exist".
        txtNombre.Text = ""

        If IsNumeric(txtLegajo.Text) Then
            If oSJ_TABLA_LEGAJOS.EXISTE(CLng(txtLegajo.Text)) Then
                txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(CLng(txtLegajo.Text))
            End If
        End If

    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' F12 can trigger saving while the legajo box still has focus, so LostFocus has not run
        ' yet; running it here refreshes the name before it is checked.
        If txtLegajo.Focused Then
            Call txtLegajo_LostFocus(sender, e)
        End If

        ' An empty name also guards the CLng calls below against non-numeric text.
        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only while the legajo box is enabled.
        If txtLegajo.Enabled = True Then
            If oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.EXISTE(GetAnioPeriodo(PERIODO), _
                            GetMesPeriodo(PERIODO), GetLiquidacionPeriodo(PERIODO), _
                            CLng(txtLegajo.Text), CODIGO) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        If Not oSJ_TABLA_LEGAJOS.ACTIVO(CLng(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus()
            Exit Sub
        End If

        CANCELADO = False

        ' Hides instead of closing so the caller can still read CANCELADO and the fields.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        CANCELADO = True

        Me.Hide()

    End Sub

    Private Sub frmMovimientosConceptosVariablesValido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If (e.KeyCode = Keys.F12) Then
            Call cmdGrabar_Click(sender, e)
        End If

    End Sub

    Private Sub frmMovimientosConceptosVariablesInclusion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtInclusion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click

        Dim LEGAJO As Long
        LEGAJO = oSJ_BuscarLegajo.Buscar(True, False)

        ' A result of 0 is taken to mean no legajo was chosen, and the fields are left unchanged.
        If LEGAJO <> 0 Then
            txtLegajo.Text = LEGAJO.ToString()
            txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(LEGAJO)
            Call txtLegajo.Focus()
            Call SendTab()
        End If

    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown

        If e.KeyCode = Keys.F3 Then
            Call cmdBuscarLegajo_Click(sender, e)
        End If

    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub
End Class
