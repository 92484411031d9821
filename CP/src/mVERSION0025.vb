''' <summary>
''' Upgrade to version 25 that drops BASE_IMPONIBLE and ALICUOTA from the purchase tax table and
''' adds IMPORTE_IVA_COMPUTABLE to purchase items and headers. The new column is seeded with each
''' row's IMPORTE_IVA before the version is recorded.
''' </summary>
Module mVERSION0025

    Public Sub VERSION0025(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 25

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2019, 2, 16)

        ' ACTUALIZA COMPRAS 
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS_IMPUESTOS DROP COLUMN BASE_IMPONIBLE", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS_IMPUESTOS DROP COLUMN ALICUOTA", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS_ITEMS ADD IMPORTE_IVA_COMPUTABLE MONEY", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' The column is filled by a separate command because SQL Server compiles a batch before
        ' running it and would not see a column added in that same batch. A row with IVA 21 starts
        ' with 21 computable.
        Using cmd As New SqlClient.SqlCommand("UPDATE LI_COMPRAS_FACTURAS_ITEMS SET IMPORTE_IVA_COMPUTABLE = IMPORTE_IVA", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS ADD IMPORTE_IVA_COMPUTABLE MONEY", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("UPDATE LI_COMPRAS_FACTURAS SET IMPORTE_IVA_COMPUTABLE = IMPORTE_IVA", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
