''' <summary>
''' Shows the database-location or database-creation dialog and, unless the user cancelled it, says
''' the application will close and stops it with End. Dispose therefore runs only when the dialog
''' was cancelled.
''' </summary>
Module mBase_datos


    Public Sub UbicacionBaseDatos()
        With frmBase_datos_buscar
            .ShowDialog()
            If .cancelado = False Then
                MessageBox.Show("La Aplicación se cerrará para que los cambios tengan efecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
            End If
            .Dispose()
        End With
    End Sub

    Public Sub CrearBaseDatos()
        With frmBase_datos_crear
            .ShowDialog()
            If .cancelado = False Then
                MessageBox.Show("La Aplicación se cerrará para que los cambios tengan efecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
            End If
            .Dispose()
        End With
    End Sub
End Module
