' Applies schema version 50 through the one transaction it is given. It adds payroll and VAT flag
' columns, creates a payment-form table and registers a security module. Each helper first
' compares the version oCP_TABLAS reports for its table key with numero_version. It makes its
' changes only when the stored value is lower, then stamps that key with 50, so a re-run skips
' tables already upgraded. ACTUALIZAR calls the helpers in a fixed order and writes the global
' version last.
Imports System.Data.SqlClient

Class oVERSION0050

    ''' <summary>
    ''' Every helper uses this value both as the threshold for SELECT_VERSION and as the value
    ''' written back. A key stored at 49 is upgraded and stamped 50; a key at 50 is left alone.
    ''' </summary>
    Private Shared numero_version As Integer = 50
    Private Shared fecha_version As DateTime = #10/10/2019#
    Private Shared comentarios As String = "Campos para el Libro de Sueldos Digital."

    Public Shared Sub ACTUALIZAR(ByVal trs As SqlClient.SqlTransaction)

        PARAMETROS(trs)
        TABLA_CUITS(trs)
        SJ_TIPOS_FORMA_PAGO(trs)
        SEGURIDAD_MODULOS(trs)
        SJ_TABLA_LEGAJOS(trs)
        SJ_LIQUIDACIONES(trs)
        SJ_LIQUIDACIONES_RECIBOS(trs)

        ' This runs only after every helper has returned; an exception from any of them leaves
        ' before the global version is written.
        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub PARAMETROS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "PARAMETROS") < numero_version Then

            ' Each new column is added and then filled by separate commands. SQL Server compiles a
            ' batch before running it, so it would reject an UPDATE naming a column added in the
            ' same batch.
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD LI_CALCULO_IVA_VENTAS_AUTOMATICO BIT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            ' Every existing PARAMETROS row gets 1 rather than NULL in the new flag.
            Using cmd As New SqlClient.SqlCommand("UPDATE PARAMETROS SET LI_CALCULO_IVA_VENTAS_AUTOMATICO = 1", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD LI_CALCULO_IVA_COMPRAS_AUTOMATICO BIT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE PARAMETROS SET LI_CALCULO_IVA_COMPRAS_AUTOMATICO = 1", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using


            GalteMex.oCP_TABLAS.UPDATE(trs, "PARAMETROS", numero_version, fecha_version)
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other helpers this one is Public, so it can be called from outside the class. It
    ''' still checks the stored version, so calling it again after the upgrade changes nothing.
    ''' </summary>
    Public Shared Sub TABLA_CUITS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUITS") < numero_version Then

            Using cmd As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD SJ_FIRMA_RECIBOS IMAGE", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_CUITS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SEGURIDAD_MODULOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_MODULOS") < numero_version Then

            ' No Try wraps this insert, so if it fails the exception stops ACTUALIZAR before the
            ' remaining helpers run.
            GalteMex.oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "REGIMEN LIBRO DE SUELDOS DIGITAL", True, False, False, False, True)

            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_MODULOS", numero_version, fecha_version)
        End If
    End Sub


    Private Shared Sub SJ_TIPOS_FORMA_PAGO(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TIPOS_SICOSS_FORMA_PAGO") < numero_version Then
            GalteMex.oSJ_TIPOS_SICOSS_FORMA_PAGO.CREATE(trs)

            ' This helper records its key with oCP_TABLAS.INSERT, while the others use UPDATE. It
            ' does so after oSJ_TIPOS_SICOSS_FORMA_PAGO.CREATE has built the table.
            GalteMex.oCP_TABLAS.INSERT(trs, "SJ_TIPOS_SICOSS_FORMA_PAGO", numero_version, fecha_version)

        End If
    End Sub

    Private Shared Sub SJ_TABLA_LEGAJOS(ByVal trs As SqlClient.SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_LEGAJOS") < numero_version Then

            ' Any error from adding the column is swallowed, so the UPDATE below still runs. If
            ' the column already exists, that UPDATE fills it just the same.
            Try
                Using cmd As New SqlClient.SqlCommand("ALTER TABLE SJ_TABLA_LEGAJOS ADD SICOSS_FORMA_PAGO TINYINT", trs.Connection, trs)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception

            End Try

            ' Sets every row to 1, overwriting any value already present.
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET SICOSS_FORMA_PAGO = 1", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using


            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TABLA_LEGAJOS", numero_version, fecha_version)
        End If
    End Sub
    Private Shared Sub SJ_LIQUIDACIONES(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_LIQUIDACIONES") < numero_version Then

            Using cmd As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES ADD FECHA_PAGO DATETIME", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_LIQUIDACIONES", numero_version, fecha_version)
        End If
    End Sub
    Private Shared Sub SJ_LIQUIDACIONES_RECIBOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_LIQUIDACIONES_RECIBOS") < numero_version Then

            Using cmd As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS ADD FECHA_PAGO DATETIME", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using

            ' Copies each receipt's FECHA into the new FECHA_PAGO so existing receipts are not
            ' left NULL.
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS SET FECHA_PAGO = FECHA", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS ADD SICOSS_FORMA_PAGO TINYINT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS SET SICOSS_FORMA_PAGO = 1", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using


            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_LIQUIDACIONES_RECIBOS", numero_version, fecha_version)
        End If
    End Sub

End Class
