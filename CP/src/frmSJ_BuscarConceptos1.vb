Public Class frmSJ_BuscarConceptos1
    ' Stays True unless Aceptar builds a condition.
    Public CANCELADO As Boolean = True
    ' The condition over SJ_TABLA_CONCEPTOS that the caller appends after WHERE.
    Public SQL_WHERE As String = ""

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If cboCampo.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboCampo.Focus()
            Exit Sub
        End If

        ' The value is quoted as a literal; quotes and LIKE wildcards in it are taken literally.
        Dim valor As String = txtValor.Text.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]")
        SQL_WHERE = "CAST(" & cboCampo.Text & " AS NVARCHAR(255)) LIKE '%" & valor & "%'"
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
