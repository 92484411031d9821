''' <summary>
''' Creates TABLA_ABONADOS and adds a REGISTRO_ABONADO column to TABLA_CUITS and the five SEGURIDAD
''' tables, then records 1242 as the database version. Actualizar handles the new table first and
''' then runs the column steps in a fixed order, all on the caller's transaction. Each step is
''' skipped when its table's stored version is already 1242 or more. Each one finishes by storing
''' 1242 with this class's date, so a rerun changes nothing. Every existing row ends with
''' REGISTRO_ABONADO set to 0.
''' </summary>
Public Class oVERSION1242

#Region "Propiedades comunes a todas las versiones"

    Private Shared numero_version As Integer = 1242
    Private Shared fecha_version As Date = #5/24/2023#
    Private Shared comentarios As String = ""

#End Region

#Region "Actualizar"
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

        ' TABLA_ABONADOS is handled before the column steps, so the table exists by the time any
        ' REGISTRO_ABONADO column is added.
        TABLA_ABONADOS(trs)
        TABLA_CUITS(trs)

        SEGURIDAD_GRUPOS(trs)
        SEGURIDAD_MODULOS(trs)
        SEGURIDAD_PERMISOS(trs)
        SEGURIDAD_USUARIOS(trs)
        SEGURIDAD_USUARIOS_GRUPOS(trs)


        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub
#End Region

#Region "Actualización de tablas SQL SERVER"

    Private Shared Sub TABLA_ABONADOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_ABONADOS") < numero_version Then
            ' The table is created and filled whenever its stored version is below 1242, with no
            ' separate existence check here. INSERT, not UPDATE, writes its tracking entry, as the
            ' other steps that create a table also do.
            GalteMex.oTABLA_ABONADOS.CREATE(trs)
            GalteMex.oTABLA_ABONADOS.INICIALIZA(trs)
            GalteMex.oCP_TABLAS.INSERT(trs, "TABLA_ABONADOS", numero_version, fecha_version)
        End If
    End Sub
    Private Shared Sub TABLA_CUITS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUITS") < numero_version Then
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD REGISTRO_ABONADO INTEGER", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            ' The literal 0 is concatenated into the SQL text, giving UPDATE TABLA_CUITS SET
            ' REGISTRO_ABONADO = 0. With no WHERE clause, every existing row, which holds NULL
            ' after the ALTER, gets 0.
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET REGISTRO_ABONADO = " & 0, trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_CUITS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SEGURIDAD_GRUPOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_GRUPOS") < numero_version Then
            ' Same pattern as the following SEGURIDAD steps: add REGISTRO_ABONADO as a nullable
            ' INT, then set every existing row to 0 in a separate command so the UPDATE compiles
            ' against the new column. After that, 1242 is stored for the table. INT and INTEGER in
            ' the TABLA_CUITS step name the same SQL Server type.
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE SEGURIDAD_GRUPOS ADD REGISTRO_ABONADO INT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE SEGURIDAD_GRUPOS SET REGISTRO_ABONADO = " & 0, trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            ' If either statement throws, this line is skipped, the table keeps its old stored
            ' version, and the remaining SEGURIDAD steps never run.
            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_GRUPOS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SEGURIDAD_MODULOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_MODULOS") < numero_version Then
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE SEGURIDAD_MODULOS ADD REGISTRO_ABONADO INT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE SEGURIDAD_MODULOS SET REGISTRO_ABONADO = " & 0, trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_MODULOS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SEGURIDAD_PERMISOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_PERMISOS") < numero_version Then
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE SEGURIDAD_PERMISOS ADD REGISTRO_ABONADO INT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE SEGURIDAD_PERMISOS SET REGISTRO_ABONADO = " & 0, trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_PERMISOS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SEGURIDAD_USUARIOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_USUARIOS") < numero_version Then
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS ADD REGISTRO_ABONADO INT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE SEGURIDAD_USUARIOS SET REGISTRO_ABONADO = " & 0, trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_USUARIOS", numero_version, fecha_version)
        End If
    End Sub
    Private Shared Sub SEGURIDAD_USUARIOS_GRUPOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_USUARIOS_GRUPOS") < numero_version Then
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS_GRUPOS ADD REGISTRO_ABONADO INT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE SEGURIDAD_USUARIOS_GRUPOS SET REGISTRO_ABONADO = " & 0, trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_USUARIOS_GRUPOS", numero_version, fecha_version)
        End If
    End Sub

#Region "Código estático para actualizaciones"

#End Region
#End Region
End Class
