''' <summary>
''' Creates a SQL Server table of rows keyed by subscriber register, CUIT register and user name,
''' and inserts into it. Both shared methods run on the connection of a transaction the caller
''' passes in, so committing or rolling back is the caller's job, and CREATE must have run before
''' INSERT.
''' </summary>
Public Class oTABLA_USUARIOS

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' The primary key spans all three key columns, so inserting the same abonado, CUIT and
        ' user triple twice fails with a key violation.
        Dim SQL_CREATE As String = "CREATE TABLE TABLA_USUARIOS (" &
                                       "REGISTRO_ABONADO INT NOT NULL, " &
                                       "REGISTRO_CUIT INTEGER NOT NULL, " &
                                       "USUARIO NVARCHAR(255) NOT NULL, " &
                                       "LI_PERIODO_ANIO SMALLINT, " &
                                       "LI_PERIODO_MES SMALLINT, " &
                                       "SJ_PERIODO_ANIO SMALLINT, " &
                                       "SJ_PERIODO_MES SMALLINT, " &
                                       "SJ_PERIODO_LIQUIDACION SMALLINT, " &
                                       "CONSTRAINT PK_TABLA_USUARIOS PRIMARY KEY CLUSTERED (REGISTRO_ABONADO, REGISTRO_CUIT, USUARIO)" &
                                        ")"
        Using cmd As New SqlClient.SqlCommand(SQL_CREATE, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal registro_abonado As Integer, ByVal registro_cuit As Integer, ByVal usuario As String)
        ' Only the three key columns are written, so the five period columns of a new row start as
        ' NULL.
        Using cmd As New SqlClient.SqlCommand("INSERT INTO TABLA_USUARIOS (REGISTRO_ABONADO, REGISTRO_CUIT, USUARIO ) " &
                                              "VALUES (@REGISTRO_ABONADO, @REGISTRO_CUIT, @USUARIO )", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_ABONADO", registro_abonado)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", registro_cuit)
            cmd.Parameters.AddWithValue("@USUARIO", usuario)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
