''' <summary>
''' Upgrade to version 21 that replaces LI_VENTAS_FACTURAS_IMPUESTOS, dropping it with all its rows,
''' then creates the tax type, sales tax and purchase tax tables and records the version.
''' </summary>
Module mVERSION0021

    Public Sub VERSION0021(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 21

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2019, 1, 11)

        ' ACTUALIZAR NUEVA TABLA DE IMPUESTOS MAS ROBUSTA

        ' ELIMINAR :::
        Using cmd As New SqlClient.SqlCommand("DROP TABLE LI_VENTAS_FACTURAS_IMPUESTOS", trs.Connection, trs)
            ' DROP TABLE fails if the table is missing, aborting the upgrade.
            cmd.ExecuteNonQuery()
        End Using

        ' CREAR :::
        GalteMex.oLI_TIPOS_IMPUESTOS.CREATE(trs)
        GalteMex.oLI_VENTAS_FACTURAS_IMPUESTOS.CREATE(trs)
        GalteMex.oLI_COMPRAS_FACTURAS_IMPUESTOS.CREATE(trs)

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
