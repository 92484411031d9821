' A dialog that adds or edits an area. Before showing it, the caller sets PARAMETRO_CODIGO to a
' nonzero code for an edit, and Load then shows that code and locks it. Grabar checks the code's
' range, checks for a duplicate only for a new record, and requires a description before it clears
' CANCELADO. Both buttons only hide the form, so txtCodigo and txtDescripcion stay readable after
' ShowDialog returns.
Imports GalteMex

Public Class frmSJ_Archivos_areas_grabar

    ''' <summary>
    ''' The default of 0 leaves the code box editable, as for a new record.
    ''' </summary>
    Public PARAMETRO_CODIGO As Short
    Public CANCELADO As Boolean = True

    ' An edit comes with PARAMETRO_CODIGO set: the code is shown and locked.
    Private Sub frmSJ_Archivos_areas_grabar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If PARAMETRO_CODIGO <> 0 Then
            txtCodigo.Text = PARAMETRO_CODIGO.ToString
            txtCodigo.Enabled = False
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' The upper bound keeps the code within Short, so 40000 is rejected with a message instead
        ' of overflowing in Short.Parse below.
        If Not IsNumeric(txtCodigo.Text) OrElse Val(txtCodigo.Text) < 1 OrElse Val(txtCodigo.Text) > Short.MaxValue Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' The duplicate check runs only while the code box is enabled, that is for a new record,
        ' because an edited record's own code would always be found.
        If txtCodigo.Enabled AndAlso oSJ_TABLA_AREAS.EXISTE(Short.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' Trim makes a description of only spaces count as missing.
        If txtDescripcion.Text.Trim = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If

        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub frmSJ_Archivos_areas_grabar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
