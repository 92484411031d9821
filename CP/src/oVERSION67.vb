' Applies version 67: it creates and fills LI_TIPOS_CARGA, adds a TINYINT TIPO_CARGA column to
' LI_VENTAS_FACTURAS and LI_COMPRAS_FACTURAS, and adds two legend columns to TABLA_CUITS. Each
' step checks its own oCP_TABLAS entry against numero_version and stamps that entry after its
' work. UPDATE_VERSION is called only once all four have returned.
Imports GalteMex

Public Class oVERSION67
    Private Shared numero_version As Integer = 67
    Private Shared fecha_version As DateTime = #3/5/2020#
    Private Shared comentarios As String = "Parámetros para impresión de recibos. Texto del título de ley."

    Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
        LI_TIPOS_CARGA(trs)
        LI_VENTAS_FACTURAS(trs)
        LI_COMPRAS_FACTURAS(trs)

        TABLA_CUITS(trs)

        oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub LI_TIPOS_CARGA(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_CARGA") < numero_version Then
            ' The new table gets its registry entry through INSERT, while the altered tables below
            ' use UPDATE.
            oLI_TIPOS_CARGA.CREATE(trs)
            oLI_TIPOS_CARGA.INICIALIZA(trs)
            oCP_TABLAS.INSERT(trs, "LI_TIPOS_CARGA", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub LI_VENTAS_FACTURAS(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "LI_VENTAS_FACTURAS") < numero_version Then
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS ADD TIPO_CARGA TINYINT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            ' CByte converts the enum member, and the result is concatenated into the SQL as a
            ' numeric literal for the TINYINT column. Every existing LI_VENTAS_FACTURAS row is
            ' marked ManualUsuario.
            Using cmd As New SqlClient.SqlCommand("UPDATE LI_VENTAS_FACTURAS SET TIPO_CARGA = " & CByte(mLI_TIPOS.LI_TiposCargaENUM.ManualUsuario), trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            oCP_TABLAS.UPDATE(trs, "LI_VENTAS_FACTURAS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub LI_COMPRAS_FACTURAS(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "LI_COMPRAS_FACTURAS") < numero_version Then
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS ADD TIPO_CARGA TINYINT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            ' Existing LI_COMPRAS_FACTURAS rows get the same marking. An enum value outside 0 to
            ' 255 would make CByte throw an OverflowException before the command runs.
            Using cmd As New SqlClient.SqlCommand("UPDATE LI_COMPRAS_FACTURAS SET TIPO_CARGA = " & CByte(mLI_TIPOS.LI_TiposCargaENUM.ManualUsuario), trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            oCP_TABLAS.UPDATE(trs, "LI_COMPRAS_FACTURAS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub TABLA_CUITS(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUITS") < numero_version Then
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD SJ_LEYENDA_RECIBO1 NVARCHAR(50)", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD SJ_LEYENDA_RECIBO2 NVARCHAR(50)", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            ' Both legends receive fixed text on every existing TABLA_CUITS row, and each literal
            ' fits within its NVARCHAR(50) column.
            Using cmd As New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET SJ_LEYENDA_RECIBO1 = 'RECIBO DE HABERES'", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET SJ_LEYENDA_RECIBO2 = 'LEY 21.297'", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            oCP_TABLAS.UPDATE(trs, "TABLA_CUITS", numero_version, fecha_version)
        End If
    End Sub

End Class
