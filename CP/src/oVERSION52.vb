' Replaces four SJ_LIQUIDACIONES tables with two list tables and records version 52. Each step
' checks the oCP_TABLAS registry first. The drop steps act only when the table is listed and
' remove its entry afterwards. The create steps act only when the registered version is below
' numero_version, then add an entry stamped with this version. The drops run before the creates,
' and UPDATE_VERSION runs last, so it is reached only if every step returned without throwing.
Imports GalteMex

Class oVERSION52
    ''' <summary>
    ''' Shared with the guards below. The create steps compare against this value and stamp the
    ''' registry with it and fecha_version, so it must match the number passed to UPDATE_VERSION.
    ''' </summary>
    Private Shared numero_version As Integer = 52
    Private Shared fecha_version As DateTime = #11/4/2019#
    Private Shared comentarios As String = "Nueva tabla de Listas de pago."

    Public Shared Sub ACTUALIZAR(ByVal trs As SqlClient.SqlTransaction)
        SJ_LIQUIDACIONES_CR_MACRO1(trs)
        SJ_LIQUIDACIONES_CR_MACRO2(trs)

        SJ_LIQUIDACIONES_PAGOS1(trs)
        SJ_LIQUIDACIONES_PAGOS2(trs)
        SJ_LIQUIDACIONES_LISTAS_PAGO(trs)
        SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE(trs)

        oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub SJ_LIQUIDACIONES_CR_MACRO1(trs As SqlClient.SqlTransaction)
        ' The registry decides whether to drop, not the database catalog. The entry is deleted
        ' only after DROP TABLE succeeds, so a failed drop leaves the entry in place.
        If oCP_TABLAS.EXISTE(trs, "SJ_LIQUIDACIONES_CR_MACRO1") Then
            Using cmd As New SqlClient.SqlCommand("DROP TABLE SJ_LIQUIDACIONES_CR_MACRO1", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            oCP_TABLAS.DELETE(trs, "SJ_LIQUIDACIONES_CR_MACRO1")
        End If
    End Sub

    Private Shared Sub SJ_LIQUIDACIONES_CR_MACRO2(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.EXISTE(trs, "SJ_LIQUIDACIONES_CR_MACRO2") Then
            Using cmd As New SqlClient.SqlCommand("DROP TABLE SJ_LIQUIDACIONES_CR_MACRO2", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            oCP_TABLAS.DELETE(trs, "SJ_LIQUIDACIONES_CR_MACRO2")
        End If
    End Sub

    Private Shared Sub SJ_LIQUIDACIONES_PAGOS1(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.EXISTE(trs, "SJ_LIQUIDACIONES_PAGOS1") Then
            Using cmd As New SqlClient.SqlCommand("DROP TABLE SJ_LIQUIDACIONES_PAGOS1", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            oCP_TABLAS.DELETE(trs, "SJ_LIQUIDACIONES_PAGOS1")
        End If
    End Sub

    Private Shared Sub SJ_LIQUIDACIONES_PAGOS2(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.EXISTE(trs, "SJ_LIQUIDACIONES_PAGOS2") Then
            Using cmd As New SqlClient.SqlCommand("DROP TABLE SJ_LIQUIDACIONES_PAGOS2", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            oCP_TABLAS.DELETE(trs, "SJ_LIQUIDACIONES_PAGOS2")
        End If
    End Sub

    Private Shared Sub SJ_LIQUIDACIONES_LISTAS_PAGO(trs As SqlClient.SqlTransaction)
        ' New tables are registered with INSERT, whereas other files use UPDATE for tables whose
        ' entry already exists.
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_LIQUIDACIONES_LISTAS_PAGO") < numero_version Then
            oSJ_LIQUIDACIONES_LISTAS_PAGO.CREATE(trs)
            oCP_TABLAS.INSERT(trs, "SJ_LIQUIDACIONES_LISTAS_PAGO", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE") < numero_version Then
            oSJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.CREATE(trs)
            oCP_TABLAS.INSERT(trs, "SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE", numero_version, fecha_version)
        End If
    End Sub

End Class
