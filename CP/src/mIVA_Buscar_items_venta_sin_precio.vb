Imports GalteMex


Module mIVA_Buscar_items_venta_sin_precio

    ''' <summary>
    ''' Loops between a criteria form and a result form: an empty result or a cancel on the result
    ''' form shows the criteria form again, while a cancel on the criteria form ends with an empty
    ''' code.
    ''' </summary>
    Public Function Buscar_item_venta_sin_precio() As String
        Dim codigo_item As String = ""
        Dim salir As Boolean = False

        Do
            With frmIVA_Buscar_items_venta_sin_precio1
                ' Reset before each showing so a previous acceptance cannot carry over.
                .Cancelado = True
                .ShowDialog()

                If Not .Cancelado Then

                    Using SQL_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        SQL_CONEXION.Open()

                        ' Where is appended verbatim after AND, so it must be a complete SQL
                        ' condition; results are restricted to the current REGISTRO_CUIT.
                        Using SQL_DA_LI_CONCEPTOS As New SqlClient.SqlDataAdapter("SELECT LI_TABLA_CONCEPTOS.*, TIPOS_UNIDAD_MEDIDA.DESCRIPCION AS UNIDAD_MEDIDA FROM LI_TABLA_CONCEPTOS LEFT JOIN TIPOS_UNIDAD_MEDIDA ON TIPOS_UNIDAD_MEDIDA.TIPO = LI_TABLA_CONCEPTOS.TIPO_UNIDAD_MEDIDA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & .Where, SQL_CONEXION)
                            Dim DT_CONCEPTOS As New DataTable

                            SQL_DA_LI_CONCEPTOS.Fill(DT_CONCEPTOS)

                            If DT_CONCEPTOS.Rows.Count > 0 Then

                                With frmIVA_Buscar_items_venta_sin_precio2
                                    Dim bs As New BindingSource
                                    bs.DataSource = DT_CONCEPTOS
                                    ' The sort applies to the bound view, not to DT_CONCEPTOS
                                    ' itself.
                                    bs.Sort = "DESCRIPCION"

                                    With .dg
                                        .AutoGenerateColumns = False
                                        .DataSource = bs
                                    End With

                                    .ShowDialog()

                                    If Not .Cancelado Then
                                        codigo_item = .codigo
                                        salir = True
                                    End If

                                    ' Disposing the second form's default instance means the next
                                    ' pass gets a fresh one.
                                    .Dispose()
                                End With
                            Else
                                ' After the warning the loop repeats with the criteria form.
                                MessageBox.Show("La consulta no produjo resultados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                        End Using

                    End Using
                Else
                    salir = True
                    codigo_item = ""
                End If
            End With
        Loop Until salir

        ' The criteria form is disposed only after the loop, so its entries persist between
        ' passes.
        frmIVA_Buscar_items_venta_sin_precio1.Dispose()

        Return codigo_item
    End Function

    ''' <summary>
    ''' Single-form variant: returns the chosen codigo, or an empty string if cancelled.
    ''' </summary>
    Public Function Buscar_item_venta_sin_precio_facil() As String
        Dim codigo_item As String = ""

        With frmIVA_Buscar_items_venta_sin_precio
            .Cancelado = True
            .ShowDialog()

            If Not .Cancelado Then
                codigo_item = .codigo
            Else
                codigo_item = ""
            End If

            .Dispose()
        End With

        Return codigo_item
    End Function

End Module
