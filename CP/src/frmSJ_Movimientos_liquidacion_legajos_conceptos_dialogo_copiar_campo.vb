Imports GalteMex

''' <summary>
''' Dialog that asks for a concept code and a field chosen from the txtCampo list. The caller reads
''' both after the form hides, if cancelado is False.
''' </summary>
Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_dialogo_copiar_campo
    ' Stays True unless Aceptar passes every check.
    Public cancelado As Boolean = True

    ''' <summary>
    ''' The description is filled only when the code parses and the concept exists, so an empty
    ''' description is what Aceptar uses to reject the code.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        txtDescripcion.Text = ""
        If Integer.TryParse(txtCodigo.Text, Nothing) AndAlso oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        End If
    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        ' SJ_Buscar_concepto returns 0 when nothing was chosen, and then the boxes are left
        ' unchanged.
        Dim iCodigo As Integer = SJ_Buscar_concepto()
        If iCodigo <> 0 Then
            txtCodigo.Text = iCodigo.ToString
            txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(iCodigo)
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Relies on the description set by LostFocus or the search, so an unknown or non-numeric
        ' code is caught here.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Concepto inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' A SelectedIndex of -1 means no field has been picked from the list.
        If txtCampo.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCampo.Focus()
            Exit Sub
        End If

        ' Cleared only after both checks pass, and Hide keeps the chosen values readable.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
