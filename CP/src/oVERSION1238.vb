''' <summary>
''' Upgrades five tables to the 1238 level and then records 1238 as the database version. Each step
''' first compares the table's stored version with numero_version, so steps already applied are
''' skipped. The LI_TABLA_CONCEPTOS, LI_TABLA_PUNTOS_VENTA and LI_TABLA_ACTIVIDADES steps call that
''' table's CREATE_RELATIONS before storing the new version. All commands run on the caller's
''' connection and transaction.
''' </summary>
Public Class oVERSION1238

#Region "Propiedades comunes a todas las versiones"

    Private Shared numero_version As Integer = 1238
    Private Shared fecha_version As Date = #5/6/2023#
    Private Shared comentarios As String = "Graba vistas personalizadas"

#End Region

#Region "Actualizar"
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)


        LI_TABLA_CONCEPTOS(trs)
        LI_TABLA_PUNTOS_VENTA(trs)
        LI_TABLA_ACTIVIDADES(trs)

        SJ_TABLA_CONCEPTOS_LSD(trs)
        TIPOS_WEBSERVICE(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub
#End Region

#Region "Actualización de tablas SQL SERVER"


    Private Shared Sub LI_TABLA_CONCEPTOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TABLA_CONCEPTOS") < numero_version Then
            ' Zeros in REGISTRO_ACTIVIDAD become NULL before CREATE_RELATIONS runs, so that call
            ' sees no row holding 0 there. For example, rows with 0, 5 and NULL end as NULL, 5 and
            ' NULL.
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE LI_TABLA_CONCEPTOS SET REGISTRO_ACTIVIDAD = NULL WHERE REGISTRO_ACTIVIDAD = 0", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            GalteMex.oLI_TABLA_CONCEPTOS.CREATE_RELATIONS(trs)
            GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TABLA_CONCEPTOS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub LI_TABLA_PUNTOS_VENTA(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TABLA_PUNTOS_VENTA") < numero_version Then
            ' The three new columns are not backfilled, so existing rows keep NULL in F_ALTA,
            ' F_MODI and USUARIO.
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA ADD F_ALTA DATETIME", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA ADD F_MODI DATETIME", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA ADD USUARIO NVARCHAR(30)", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            GalteMex.oLI_TABLA_PUNTOS_VENTA.CREATE_RELATIONS(trs)
            GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TABLA_PUNTOS_VENTA", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub LI_TABLA_ACTIVIDADES(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TABLA_ACTIVIDADES") < numero_version Then
            GalteMex.oLI_TABLA_ACTIVIDADES.CREATE_RELATIONS(trs)
            GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TABLA_ACTIVIDADES", numero_version, fecha_version)
        End If
    End Sub


    Private Shared Sub TIPOS_WEBSERVICE(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TIPOS_WEBSERVICE") < numero_version Then
            ' Both conditions must hold for anything to happen: a stored version below 1238 and no
            ' TIPOS_WEBSERVICE table. The new table is filled by INICIALIZA, and its tracking
            ' entry takes the version values from GalteMex.oVERSION rather than this class's
            ' number and date.
            If Not GalteMex.oSQLServerManagement.TABLA_EXISTE(trs, "TIPOS_WEBSERVICE") Then
                GalteMex.oTIPOS_WEBSERVICES.CREATE(trs)
                GalteMex.oTIPOS_WEBSERVICES.INICIALIZA(trs)
                GalteMex.oCP_TABLAS.INSERT(trs, "TIPOS_WEBSERVICE", GalteMex.oVERSION.VERSION_CODIGO_FUENTE, GalteMex.oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)
            End If
        End If
    End Sub
    Private Shared Sub SJ_TABLA_CONCEPTOS_LSD(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_CONCEPTOS_LSD") < numero_version Then
            ' If any stored CODIGO_LSD value is longer than 20 characters, SQL Server rejects the
            ' change and the exception leaves the table version unchanged.
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE SJ_TABLA_CONCEPTOS_LSD ALTER COLUMN CODIGO_LSD NVARCHAR(20)", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TABLA_CONCEPTOS_LSD", numero_version, fecha_version)
        End If
    End Sub

#Region "Código estático para actualizaciones"

#End Region
#End Region
End Class
