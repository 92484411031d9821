Imports GalteMex.mLI_CONS

''' <summary>
''' Search criteria for templates: SQL_WHERE filters on CG_TABLA_PLANTILLAS, which both the template list and the
''' template records query hold.
''' </summary>
Public Class frmCG_Buscar_plantilla1
    Public CANCELADO As Boolean = True
    Public SQL_WHERE As String = ""

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If txtNombre.Text <> "" Then
            ' Quotes are doubled so a quote in the name stays inside the SQL literal.
            SQL_WHERE = "CG_TABLA_PLANTILLAS.NOMBRE LIKE '%" & txtNombre.Text.Replace("'", "''") & "%'"
        Else
            SQL_WHERE = CONST_WHERE_NULO
        End If
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
