Option Explicit On
Module mLI_Buscar_compras_factura
    ''' <summary>
    ''' Alternates a filter dialog and a results grid until the user picks a record, then returns
    ''' its registro value; cancelling the filter dialog ends the search and returns 0.
    ''' </summary>
    Function BuscarComprasFactura() As Long
        Dim concluido As Boolean = False
        Do
            Dim frm1 As frmLI_Buscar_compras_factura1 = frmLI_Buscar_compras_factura1
            frm1.ShowDialog()
            If frm1.CANCELADO = False Then
                Using cnn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                    cnn.Open()
                    ' The inner joins drop invoices with no matching voucher type or VAT
                    ' condition, while the left joins keep invoices lacking a jurisdiction or sale
                    ' condition, leaving those names null; rows are limited to the current CUIT
                    ' plus the filter form's WHERE text.
                    Using adp As New SqlClient.SqlDataAdapter("SELECT LI_COMPRAS_FACTURAS.*, LI_TIPOS_COMPROBANTE.DESCRIPCION AS TIPO_COMPROBANTE, LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IVA, LI_TIPOS_PROVINCIA.NOMBRE AS NOMBRE_JURISDICCION, LI_TIPOS_CONDICION_VENTA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_VENTA FROM ((((LI_COMPRAS_FACTURAS INNER JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE) INNER JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA) LEFT JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_COMPRAS_FACTURAS.CODIGO_JURISDICCION) LEFT JOIN LI_TIPOS_CONDICION_VENTA ON LI_TIPOS_CONDICION_VENTA.TIPO = LI_COMPRAS_FACTURAS.CONDICION_VENTA) " &
                                                      "WHERE REGISTRO_CUIT = " & GalteMex.Module1.REGISTRO_CUIT & " AND " & frm1.SQL_WHERE, cnn)
                        Dim dt As New DataTable
                        adp.Fill(dt)
                        Dim f As frmLI_Buscar_compras_factura2 = frmLI_Buscar_compras_factura2
                        Dim bs As New BindingSource
                        bs.DataSource = dt
                        ' Sorting requires a NOMBRE column in the result, otherwise setting Sort
                        ' throws.
                        bs.Sort = "NOMBRE"
                        f.dg.AutoGenerateColumns = False
                        f.dg.DataSource = bs
                        f.ShowDialog()
                        ' If the grid is cancelled, concluido stays False, so the loop reopens the
                        ' filter dialog.
                        If f.cancelado = False Then
                            BuscarComprasFactura = f.registro
                            concluido = True
                        End If
                        ' Disposing here means the next pass gets a fresh default instance of the
                        ' grid form.
                        f.Dispose()
                        f = Nothing
                    End Using
                End Using
            Else
                concluido = True
                BuscarComprasFactura = 0 'CANCELADA
            End If
            frm1 = Nothing
        Loop Until concluido
        frmLI_Buscar_compras_factura1.Dispose()
    End Function
End Module
