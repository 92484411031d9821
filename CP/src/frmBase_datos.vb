''' <summary>
''' Offers two ways to pick a database, each through a modal child form, and records in cancelado
''' whether the child finished; it hides itself on success or cancel so the caller can read that
''' flag.
''' </summary>
Public Class frmBase_datos
    ''' <summary>
    ''' Starts True, so closing the form without choosing counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdCrearBaseDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCrearBaseDatos.Click
        With My.Forms.frmBase_datos_crear
            .ShowDialog()
            If Not .cancelado Then
                Me.cancelado = False
            Else
                Me.cancelado = True
            End If
            ' Disposed after its flag is read; My.Forms recreates the form on next access.
            .Dispose()
        End With

        ' On a child cancel this form stays open for another choice.
        If Me.cancelado = False Then
            Me.cancelado = False
            Me.Hide()
        End If
    End Sub

    Private Sub cmdBuscarBaseDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarBaseDatos.Click
        With My.Forms.frmBase_datos_buscar
            .ShowDialog()
            If Not .cancelado Then
                Me.cancelado = False
            Else
                Me.cancelado = True
            End If
            .Dispose()
        End With

        If Me.cancelado = False Then
            Me.Hide()
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        ' Hides instead of closing, keeping cancelado readable.
        Me.Hide()
    End Sub
End Class
