''' <summary>
''' Page range to number (first and last page) and the authorization number of the cooperative's book and its title; the caller reads them when CANCELADO is False.
''' </summary>
Public Class frmLI_Listados_numerar_hojas_pagina_formato_cooperativas

    ''' <summary>
    ''' Starts True, so closing the window without Aceptar counts as cancelled. Only an Aceptar that
    ''' passes every check sets it False.
    ''' </summary>
    Public CANCELADO As Boolean = True

    ''' <summary>
    ''' One handler filters keystrokes for both page boxes, using the Entero mode of KeyPressed.
    ''' </summary>
    Private Sub txtNumeros_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_pagina_desde.KeyPress, txtNumero_pagina_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim desde, hasta As Integer
        ' The checks run in order. The first failure focuses its box and returns with CANCELADO
        ' unchanged.
        If Not Integer.TryParse(txtNumero_pagina_desde.Text, desde) OrElse desde < 1 Then
            MessageBox.Show("Página desde incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_pagina_desde.Focus()
            Exit Sub
        End If
        ' Hasta may equal desde, so 5 to 5 is one page, but 5 to 4 is refused.
        If Not Integer.TryParse(txtNumero_pagina_hasta.Text, hasta) OrElse hasta < desde Then
            MessageBox.Show("Página hasta incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_pagina_hasta.Focus()
            Exit Sub
        End If

        Dim habilitacion As Integer
        ' The shared KeyPress handler does not cover this box, so its text is only checked here.
        If Not Integer.TryParse(txtNumero_habilitacion_SEACMCEL.Text, habilitacion) Then
            MessageBox.Show("Número de habilitación incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_habilitacion_SEACMCEL.Focus()
            Exit Sub
        End If
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        ' Hide rather than Close keeps the instance and its values for the caller.
        Me.Hide()
    End Sub

End Class
