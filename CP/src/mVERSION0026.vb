''' <summary>
''' Upgrade to version 26 that sets each purchase header's IMPORTE_IVA_COMPUTABLE to the sum over
''' its items, matched on REGISTRO_CUIT and REGISTRO, then records the version.
''' </summary>
Module mVERSION0026

    Public Sub VERSION0026(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 26

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2019, 2, 16)

        ' ACTUALIZA CABECERAS CON IMPORTE IVA COMPUTABLE ::::::::::
        Using cmd As New SqlClient.SqlCommand("UPDATE 
                                   LI_COMPRAS_FACTURAS SET IMPORTE_IVA_COMPUTABLE = 
                                   (
                                       SELECT 
                                       SUM(IMPORTE_IVA_COMPUTABLE) 
                                       FROM LI_COMPRAS_FACTURAS_ITEMS 
                                       WHERE 
                                       LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS.REGISTRO_CUIT AND 
                                       LI_COMPRAS_FACTURAS_ITEMS.REGISTRO = LI_COMPRAS_FACTURAS.REGISTRO
                                   )", trs.Connection, trs)
            ' Items of 21 and 10.5 give a header value of 31.5. A header with no items gets NULL,
            ' since SUM over no rows is NULL.
            cmd.ExecuteNonQuery()
        End Using

        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
