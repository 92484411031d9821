' A dialog that collects an employee file number and an include/exclude choice for a concept
' within a payroll period, then validates them and reports the outcome through public fields. The
' caller sets PERIODO and CODIGO, shows the form, and reads CANCELADO after it hides. The form
' only hides itself, so its controls stay readable afterwards. The save handler checks, in order,
' that the name resolved, that a choice was made, that the entry is not a duplicate (when the file
' number is editable), and that the file number is still active.
Imports CP.Module1
Imports Fenix_Mensajes_Pantalla.Module1
Imports GalteMex
''' <summary>
''' Formulario para incluir o excluir un concepto (variable) a un legajo para una determinada liquidacion
''' </summary>
''' <remarks></remarks>
Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_incluir
    Public PERIODO As String
    Public CODIGO As Integer
    ''' <summary>
    ''' Starts True, so any exit other than a passing save counts as cancelled; only cmdGrabar sets
    ''' it False.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public Sub New()
        InitializeComponent()
        ' Clears any selection so that the empty-text check in cmdGrabar catches a missing choice.
        txtIncluir.SelectedIndex = -1
    End Sub

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        Me.txtLegajo.SelectAll()
    End Sub
    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    ''' <summary>
    ''' The name box doubles as the validity marker. It stays blank unless the text is numeric and
    ''' the file number exists, and cmdGrabar rejects the entry when it is empty.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        Me.txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oSJ_TABLA_LEGAJOS.EXISTE(CLng(txtLegajo.Text)) Then
                Me.txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(CLng(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Pressing F12 saves without moving focus, so LostFocus has not run yet. Calling it here
        ' refreshes the name for the typed number before it is checked.
        If Me.txtLegajo.Focused Then txtLegajo_LostFocus(sender, e)
        If Me.txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtLegajo.Focus()
            Exit Sub
        End If
        If Me.txtIncluir.Text = "" Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtIncluir.Focus()
            Exit Sub
        End If
        ' The duplicate check, keyed on year, month and liquidation taken from PERIODO plus the
        ' file number and CODIGO, runs only while the file number box is enabled.
        If Me.txtLegajo.Enabled Then
            If oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.EXISTE(GetAnioPeriodo(PERIODO), GetMesPeriodo(PERIODO), GetLiquidacionPeriodo(PERIODO), CLng(Me.txtLegajo.Text), CODIGO) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtLegajo.Focus()
                Exit Sub
            End If
        End If
        If Not oSJ_TABLA_LEGAJOS.ACTIVO(CLng(Me.txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtLegajo.Focus()
            Exit Sub
        End If
        CANCELADO = False
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
    Private Sub frmMovimientosConceptosVariablesInclusion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub
    Private Sub txtInclusion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIncluir.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        ' A result of 0 is treated as no selection, which leaves the fields untouched.
        Dim Legajo As Long = oSJ_BuscarLegajo.Buscar(True, False)
        If Legajo <> 0 Then
            Me.txtLegajo.Text = Legajo.ToString
            Me.txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(Legajo)
            Me.txtLegajo.Focus()
            ' Moving focus on from the box fires LostFocus, which resolves the name again for the
            ' chosen number.
            SendTab()
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
