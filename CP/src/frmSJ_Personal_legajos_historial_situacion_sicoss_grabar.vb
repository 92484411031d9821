Imports GalteMex

Public Class frmSJ_Personal_legajos_historial_situacion_sicoss_grabar

    ''' <summary>
    ''' Set by the caller before showing; Grabar refuses a date for which this file number already
    ''' has a SICOSS situation record.
    ''' </summary>
    Public LEGAJO As Long
    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public CANCELADO As Boolean = True

    ''' <summary>
    ''' Runs on every keystroke and on leaving the box. Clearing first means a code that is not
    ''' numeric, above Short.MaxValue (say 40000) or not found leaves the description empty, which
    ''' Grabar reads as a missing situation.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus, txtCodigo.TextChanged
        txtDescripcion.Text = ""
        If IsNumeric(txtCodigo.Text) AndAlso Val(txtCodigo.Text) <= Short.MaxValue Then
            If oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.EXISTE(Short.Parse(txtCodigo.Text)) Then
                txtDescripcion.Text = oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(Short.Parse(txtCodigo.Text))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date must parse before EXISTE can use it, and the last check relies on the code handler
    ''' having filled txtDescripcion; each failure focuses the field to correct and keeps the form
    ''' open.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        If Not IsDate(txtFecha.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If
        If oSJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS.EXISTE(LEGAJO, Date.Parse(txtFecha.Text)) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Situación inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        CANCELADO = False
        ' Hides rather than closes, so the caller can still read CANCELADO.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 accepts from any control.
    Private Sub frmSJ_Personal_legajos_historial_situacion_sicoss_grabar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
