''' <summary>
''' Upgrade to version 23 that renumbers tax types in both invoice tax tables: rows of types 1 and 4
''' are deleted, type 2 becomes 1 and type 3 becomes 2. It then initialises the tax type table and
''' records the version, all in the caller's transaction.
''' </summary>
Module mVERSION0023

    Public Sub VERSION0023(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 23

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2019, 2, 9)

        ' QUITAR LAS PERCEPCIONES INCOMPLETAS YA CARGADAS EN LI_VENTAS_FACTURAS_IMPUESTOS y LI_COMPRAS_FACTURAS_IMPUESTOS ::
        Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_VENTAS_FACTURAS_IMPUESTOS WHERE TIPO = 1", trs.Connection, trs)
            ' Deleting type 1 first keeps the old type 1 rows from mixing with the rows renumbered
            ' into 1 below.
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_VENTAS_FACTURAS_IMPUESTOS WHERE TIPO = 4", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_COMPRAS_FACTURAS_IMPUESTOS WHERE TIPO = 1", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_COMPRAS_FACTURAS_IMPUESTOS WHERE TIPO = 4", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' ALGUNOS CAMPOS ANCIANOS VENIAN CON CONTENIDO CON ERRORES O SIN
        Using cmd As New SqlClient.SqlCommand("UPDATE LI_VENTAS_FACTURAS_IMPUESTOS SET TIPO = 1 WHERE TIPO = 2", trs.Connection, trs)
            ' The 2-to-1 update must run before 3-to-2, or a type 3 row would become 2 and then 1.
            ' In this order a type 3 row is untouched by the first update and ends as 2.
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("UPDATE LI_VENTAS_FACTURAS_IMPUESTOS SET TIPO = 2 WHERE TIPO = 3", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("UPDATE LI_COMPRAS_FACTURAS_IMPUESTOS SET TIPO = 1 WHERE TIPO = 2", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("UPDATE LI_COMPRAS_FACTURAS_IMPUESTOS SET TIPO = 2 WHERE TIPO = 3", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' INICIALIZAR TABLA DE IMPUESTOS :::::::::
        GalteMex.oLI_TIPOS_IMPUESTOS.INICIALIZA(trs)

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
