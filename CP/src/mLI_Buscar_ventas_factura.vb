Imports GalteMex

Module mLI_Buscar_ventas_factura
    ''' <summary>
    ''' Returns retorno_registro_factura from the results form for the chosen row, or 0 when the
    ''' criteria form is cancelled; cancelling the results form loops back to the criteria form
    ''' instead.
    ''' </summary>
    Friend Function BuscarVentasFactura() As Integer

        Dim buscar_ventas_facturas As Boolean

        buscar_ventas_facturas = False

        ' Stays False while the user backs out of the results list, so the search can be changed
        ' and run again.
        While buscar_ventas_facturas = False

            With frmLI_Buscar_ventas_factura1

                .ShowDialog()

                If Not .cancelado Then

                    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                        cn.Open()

                        ' Inner joins drop invoices with no matching voucher type or IVA
                        ' condition, while left joins keep invoices lacking a province or sale
                        ' condition and leave those names null. SQL_WHERE is appended after AND,
                        ' so it must be a complete condition.
                        Using da As New SqlClient.SqlDataAdapter("SELECT LI_VENTAS_FACTURAS.*, LI_TIPOS_COMPROBANTE.DESCRIPCION AS DESCRIPCION_TIPO_COMPROBANTE, LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IVA, LI_TIPOS_PROVINCIA.NOMBRE AS NOMBRE_JURISDICCION, LI_TIPOS_CONDICION_VENTA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_VENTA FROM ((((LI_VENTAS_FACTURAS INNER JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE) INNER JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_VENTAS_FACTURAS.TIPO_CONDICION_IVA) LEFT JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_VENTAS_FACTURAS.CODIGO_PROVINCIA) LEFT JOIN LI_TIPOS_CONDICION_VENTA ON LI_TIPOS_CONDICION_VENTA.TIPO = LI_VENTAS_FACTURAS.CONDICION_VENTA) WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " & .SQL_WHERE, cn)

                            ' Limits results to invoices of the current REGISTRO_CUIT.
                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

                            Dim dt As New DataTable

                            da.Fill(dt)

                            With frmLI_Buscar_ventas_factura2

                                Dim bs As New BindingSource

                                bs.DataSource = dt

                                ' Rows are ordered by date, then NUMERO1, voucher type and
                                ' NUMERO2.
                                bs.Sort = "FECHA, NUMERO1, TIPO_COMPROBANTE, NUMERO2"

                                ' Stops the grid from adding a column for every field in the
                                ' query.
                                .dg.AutoGenerateColumns = False
                                .dg.DataSource = bs
                                .ShowDialog()

                                If Not .cancelado Then

                                    BuscarVentasFactura = .retorno_registro_factura

                                    buscar_ventas_facturas = True

                                End If

                                ' Disposing the default form instance makes the next pass build a
                                ' fresh form, so no earlier cancelado or selection carries over.
                                .Dispose()

                            End With

                        End Using

                    End Using

                Else

                    ' Cancelling the criteria form ends the loop with no invoice chosen.
                    buscar_ventas_facturas = True

                    BuscarVentasFactura = 0

                End If

                .Dispose()

            End With

        End While

    End Function

End Module
