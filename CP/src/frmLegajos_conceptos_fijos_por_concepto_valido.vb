' Collects a legajo number and a txtValido choice, checks them against oSJ_TABLA_LEGAJOS and
' oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR, and reports acceptance by setting cancelado to False
' and hiding rather than closing. The caller sets codigo beforehand, since the duplicate check
' pairs it with the legajo. Leaving txtLegajo refreshes txtNombre, which cmdGrabar_Click uses as
' its existence test.
Imports GalteMex

Public Class frmLegajos_conceptos_fijos_por_concepto_valido
    Public codigo As Integer
    ''' <summary>
    ''' Stays True unless every check in cmdGrabar_Click passes, so any other way of leaving reads
    ''' as a cancel.
    ''' </summary>
    Public cancelado As Boolean = True
    Public Sub New()
        InitializeComponent()
        ' Starts with no selection so saving demands an explicit choice.
        txtValido.SelectedIndex = -1
    End Sub

    Private Sub txtLegajo_GotFocus(sender As Object, e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            Call cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_LostFocus(sender As Object, e As System.EventArgs) Handles txtLegajo.LostFocus
        ' Cleared first so a non-numeric or unknown legajo leaves txtNombre empty, which saving
        ' treats as nonexistent.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oSJ_TABLA_LEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGrabar.Click
        ' Repeats the lookup because the text may have changed without losing focus, as when
        ' saving with F12; a disabled txtLegajo keeps its earlier name.
        If txtLegajo.Enabled Then
            Call txtLegajo_LostFocus(sender, e)
        End If
        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If txtValido.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValido.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only while the legajo is editable.
        If txtLegajo.Enabled Then
            If oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.EXISTE(Long.Parse(txtLegajo.Text), codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        ' Existing is not enough: a legajo for which ACTIVO returns False is rejected.
        If oSJ_TABLA_LEGAJOS.ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub txtComentarios_GotFocus(sender As Object, e As System.EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub frmPersonalConceptosFijosIncluir_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            Call cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub txtInclusion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValido.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim lObtenerLegajo As Long = oSJ_BuscarLegajo.Buscar(True, False)
        ' Zero means the search returned nothing, so the fields stay unchanged.
        If lObtenerLegajo <> 0 Then
            txtLegajo.Text = lObtenerLegajo.ToString
            txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(lObtenerLegajo)
            txtLegajo.Focus()
            ' Focus is placed on txtLegajo first so SendTab advances from it to the next field.
            SendTab()
        End If
    End Sub
End Class
