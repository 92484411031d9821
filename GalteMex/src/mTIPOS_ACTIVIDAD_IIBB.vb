' Manages a lookup table of IIBB activity types, keyed by a TINYINT code. Creating and seeding run
' on the caller's SqlTransaction, so they commit or roll back with the caller's other work.
' Seeding clears the table and reinserts the Gravada and Exenta enum members. Reading a
' description opens its own connection, outside any transaction.
Imports System.Data.SqlClient

Public Module mTIPOS_ACTIVIDAD_IIBB
    Public Sub CREATE_TIPOS_ACTIVIDAD_IIBB(ByVal trs As SqlClient.SqlTransaction)
        Dim cmdText As String = "CREATE TABLE LI_TIPOS_ACTIVIDAD_IIBB (" & _
                                "TIPO TINYINT NOT NULL, " & _
                                "DESCRIPCION NVARCHAR(60), " & _
                                "CONSTRAINT PK_LI_TIPOS_ACTIVIDAD_IIBB PRIMARY KEY CLUSTERED " & _
                                    "(TIPO))"
        ' The command takes both the transaction's connection and the transaction itself, because
        ' SqlClient rejects commands that are not enlisted in a connection's pending transaction.
        Using cmd As New SqlCommand(cmdText, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' The new table is seeded right away, so it starts with the two standard rows.
        INICIALIZA_TIPOS_ACTIVIDAD_IIBB(trs)
    End Sub

    Public Sub INSERT_TIPOS_ACTIVIDAD_IIBB(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As LI_TiposActividadIIBBENUM, ByVal descripcion As String)
        Dim cmdText As String = "INSERT INTO LI_TIPOS_ACTIVIDAD_IIBB (" & _
                                "TIPO, " & _
                                "DESCRIPCION) " & _
                                "VALUES (" & _
                                "@TIPO, " & _
                                "@DESCRIPCION)"
        Using cmd As New SqlCommand(cmdText, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function SELECT_TIPOS_ACTIVIDAD_IIBB_DESCRIPCION(ByVal tipo As LI_TiposActividadIIBBENUM) As String
        Dim descripcion As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION " & _
                                                  "FROM LI_TIPOS_ACTIVIDAD_IIBB " & _
                                                  "WHERE TIPO = @TIPO", cn)
                ' CByte matches the TINYINT column, and an enum value above 255 would overflow
                ' before the query runs.
                cmd.Parameters.AddWithValue("@TIPO", CByte(tipo))
                Dim dr As SqlDataReader = cmd.ExecuteReader
                ' TIPO is the primary key, so at most one row matches and only that row is read.
                dr.Read()
                descripcion = dr(0).ToString
                dr.Close()
            End Using
        End Using
        Return descripcion
    End Function

    Public Sub INICIALIZA_TIPOS_ACTIVIDAD_IIBB(ByVal trs As SqlClient.SqlTransaction)
        ' Every row is deleted first, so reseeding a filled table does not repeat primary keys.
        Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_TIPOS_ACTIVIDAD_IIBB", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        INSERT_TIPOS_ACTIVIDAD_IIBB(trs, LI_TiposActividadIIBBENUM.Gravada, "GRAVADA")
        INSERT_TIPOS_ACTIVIDAD_IIBB(trs, LI_TiposActividadIIBBENUM.Exenta, "EXENTA")
    End Sub

End Module
