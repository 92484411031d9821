Imports GalteMex

''' <summary>
''' A dialog that only collects a description. It saves nothing itself; the caller reads CANCELADO
''' and txtDescripcion after the form hides.
''' </summary>
Public Class frmSJ_Archivos_situaciones_revista_grabar

    ''' <summary>
    ''' Set this before the first show. Zero means a new entry with an empty box; any other code
    ''' preloads that entry's description.
    ''' </summary>
    Public PARAMETRO_CODIGO As Short
    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public CANCELADO As Boolean = True

    Private Sub frmSJ_Archivos_situaciones_revista_grabar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If PARAMETRO_CODIGO <> 0 Then
            txtDescripcion.Text = oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(PARAMETRO_CODIGO)
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Trim makes a box holding only spaces count as empty.
        If txtDescripcion.Text.Trim = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If

        CANCELADO = False
        ' The form stays alive after Hide, so the caller can still read the typed description.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 accepts from any control.
    Private Sub frmSJ_Archivos_situaciones_revista_grabar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
