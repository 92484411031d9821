' Applies schema update 34 inside the caller's transaction. It creates two tables through their
' own classes, adds three columns to PARAMETROS and registers a security module, then records the
' version number. Every step shares trs, so a failure in any of them throws before UPDATE_VERSION
' is reached.
Imports GalteMex

Class oVERSION0034
    Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
        Dim numero_actualizacion As Integer = 34
        Dim fecha_actualizacion As DateTime = #4/12/2019#

        TICKETS(trs)
        TIPOS_WEBSERVICE(trs)
        PARAMETROS(trs)
        SEGURIDAD_MODULOS(trs)

        oVERSION.UPDATE_VERSION(trs, numero_actualizacion, fecha_actualizacion)
    End Sub

    Private Shared Sub TICKETS(trs As SqlClient.SqlTransaction)
        oTICKETS.CREATE(trs)
    End Sub

    Private Shared Sub TIPOS_WEBSERVICE(trs As SqlClient.SqlTransaction)
        oTIPOS_WEBSERVICES.CREATE(trs)
    End Sub

    Private Shared Sub SEGURIDAD_MODULOS(trs As SqlClient.SqlTransaction)
        oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "HERRAMIENTAS", "IMPORTAR PADRON DE CONDICION TRIBUTARIA", True, False, False, False, False)
    End Sub

    Private Shared Sub PARAMETROS(trs As SqlClient.SqlTransaction)
        ' These ALTERs have no existence check. If a column is already there, SQL Server raises an
        ' error that propagates out and skips the version record.
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD CUIT NVARCHAR(11)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD CERTIFICADO_X509 IMAGE", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD PASSWORD_CERTIFICADO_X509 NVARCHAR(30)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub


End Class
