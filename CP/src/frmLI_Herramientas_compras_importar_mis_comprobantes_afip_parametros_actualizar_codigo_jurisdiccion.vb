Imports GalteMex
Imports Melrilia_Logger

''' <summary>
''' Asks the gross-income jurisdiction given to the selected imported vouchers; the caller reads txtCodigo
''' when CANCELADO is False.
''' </summary>
Public Class frmLI_Herramientas_compras_importar_mis_comprobantes_afip_parametros_actualizar_codigo_jurisdiccion

    Public CANCELADO As Boolean = True

    Private Sub cmdBuscarJurisdiccion_Click(sender As Object, e As EventArgs) Handles cmdBuscarJurisdiccion.Click
        ' A zero result from Buscar leaves both boxes as they were; otherwise TIPO holds the
        ' chosen code, which fills the code and its province name.
        If oBuscar_tipos_jurisdiccion.Buscar() <> 0 Then
            txtCodigo.Text = oBuscar_tipos_jurisdiccion.TIPO.ToString
            txtDescripcion.Text = oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oBuscar_tipos_jurisdiccion.TIPO)
            ' Focus goes back to the code box, so leaving it later runs LostFocus, which looks the
            ' name up again.
            txtCodigo.Focus()
        End If
    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        Dim codigo As Short
        ' TryParse fails on empty text or on values beyond the Short range, such as "40000", and
        ' the description is then cleared without a lookup.
        If Short.TryParse(txtCodigo.Text, codigo) AndAlso oTIPOS_PROVINCIAS.EXISTE(codigo) Then
            txtDescripcion.Text = oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(codigo)
        Else
            txtDescripcion.Text = ""
        End If
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim codigo As Short
        ' The same test as LostFocus runs again here; on failure the dialog stays open, CANCELADO
        ' keeps its value and focus returns to the code.
        If Not Short.TryParse(txtCodigo.Text, codigo) OrElse Not oTIPOS_PROVINCIAS.EXISTE(codigo) Then
            MostrarError("Jurisdicción inexistente.", "HERRAMIENTAS > COMPRAS > Importar mis comprobantes de compra", "", Nothing)
            txtCodigo.Focus()
            Exit Sub
        End If
        CANCELADO = False
        ' Hide keeps the instance alive, so the caller can still read txtCodigo.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
