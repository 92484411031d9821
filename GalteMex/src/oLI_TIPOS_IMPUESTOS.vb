''' <summary>
''' Creates, seeds and reads the LI_TIPOS_IMPUESTOS lookup table of numeric TIPO codes and their
''' descriptions. CREATE builds the table and calls INICIALIZA, which empties it and inserts two
''' fixed rows through INSERT, all on the caller's transaction. SELECT_DESCRIPCION and SELECT_ALL
''' read on connections of their own.
''' </summary>
Public Class oLI_TIPOS_IMPUESTOS

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim sSql As String = "CREATE TABLE LI_TIPOS_IMPUESTOS " &
                             "(TIPO TINYINT NOT NULL, " &
                             "DESCRIPCION NVARCHAR(60), " &
                             "CONSTRAINT PK_TIPOS_IMPUESTOS PRIMARY KEY (TIPO))"
        Using cmd As New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Seeding here means that once the transaction commits, a freshly created table holds rows
        ' 1 and 2.
        INICIALIZA(trs)

    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Byte, ByVal descripcion As String)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO LI_TIPOS_IMPUESTOS (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Function SELECT_DESCRIPCION(ByVal tipo As Byte) As String
        Dim returnValue As String
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_IMPUESTOS WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
                rd.Read()
                returnValue = rd(0).ToString()
                rd.Close()
            End Using
        End Using

        Return returnValue
    End Function

    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' Clearing first lets INICIALIZA be rerun on an existing table without primary key
        ' violations on TIPO 1 or 2.
        Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_TIPOS_IMPUESTOS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INSERT(trs, 1, "PERCEPCION IIBB")
        INSERT(trs, 2, "PERCEPCION MUNICIPAL")

    End Sub

    Public Shared Function SELECT_ALL() As DataTable
        Dim returnValue As New DataTable
        ' The adapter opens and closes the connection itself. The result has the columns TIPO and
        ' DESCRIPCION and has no rows if the table is empty.
        Using da As New SqlClient.SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_IMPUESTOS", CADENA_CONEXION_SQLSERVER)
            da.Fill(returnValue)
        End Using
        Return returnValue
    End Function

End Class
