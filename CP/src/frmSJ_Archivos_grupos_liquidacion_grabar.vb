Imports GalteMex

''' <summary>
''' Edit dialog for a settlement group description. frmSJ_Archivos_grupos_liquidacion opens it,
''' reads cancelado and txtDescripcion, then does the insert or update and disposes it.
''' </summary>
Public Class frmSJ_Archivos_grupos_liquidacion_grabar

    ''' <summary>
    ''' Empty for Nuevo. For Modificar it is the current description, which the list form then
    ''' passes to UPDATE as the old key.
    ''' </summary>
    Public parametro_descripcion As String = ""
    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public cancelado As Boolean = True

    Private Sub frmSJ_Archivos_grupos_liquidacion_grabar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDescripcion.Text = parametro_descripcion
    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        If txtDescripcion.Text.Trim = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If
        ' A description that is not new is not checked for duplicates. This check matters because
        ' the list form reads the saved row back by description and takes Rows(0).
        If txtDescripcion.Text <> parametro_descripcion AndAlso oSJ_TABLA_GRUPOS_LIQUIDACION.EXISTE(txtDescripcion.Text) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If

        cancelado = False
        ' Hide, not Close, so the list form can still read the controls before it calls Dispose.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 accepts from any control.
    Private Sub frmSJ_Archivos_grupos_liquidacion_grabar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
