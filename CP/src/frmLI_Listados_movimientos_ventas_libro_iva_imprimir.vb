''' <summary>
''' Printing options of the VAT book: letterhead or not and, with letterhead, the number of the first page.
''' The caller reads them when cancelado is False.
''' </summary>
Public Class frmLI_Listados_movimientos_ventas_libro_iva_imprimir

    Public cancelado As Boolean = True

    Private Sub frmLI_Listados_movimientos_ventas_libro_iva_imprimir_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        opConMembrete.Checked = True
        txtNumero_pagina.Text = "1"
    End Sub

    Private Sub txtNumero_pagina_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_pagina.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim pagina As Integer
        If opConMembrete.Checked AndAlso Not Integer.TryParse(txtNumero_pagina.Text, pagina) Then
            MessageBox.Show("Número de página incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_pagina.Focus()
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
