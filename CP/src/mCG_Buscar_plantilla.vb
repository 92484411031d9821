Imports GalteMex

Module mCG_Buscar_plantilla

    ''' <summary>
    ''' Asks for criteria, then lists the matching templates of the company. Returns the chosen template's REGISTRO,
    ''' or 0 when cancelled.
    ''' </summary>
    Public Function CG_BuscarPlantilla() As Integer
        Dim registro As Integer = 0
        With frmCG_Buscar_plantilla1
            .ShowDialog()
            If Not .CANCELADO Then
                ' The company filter goes in as a parameter, while the criteria dialog's SQL_WHERE
                ' text is appended as it stands; the adapter opens and closes its own connection
                ' from the connection string.
                Using da As New SqlClient.SqlDataAdapter(oCG_TABLA_PLANTILLAS.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " & .SQL_WHERE & " ORDER BY NOMBRE", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    With frmCG_Buscar_plantilla2
                        .dg.DataSource = dt
                        .ShowDialog()
                        ' Cancelling the list leaves registro at 0, the same result as cancelling
                        ' the criteria.
                        If Not .CANCELADO Then registro = .REGISTRO
                        .Dispose()
                    End With
                End Using
            End If
            ' The criteria form is disposed on both paths.
            .Dispose()
        End With
        Return registro
    End Function

End Module
