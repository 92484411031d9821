''' <summary>
''' Stores, for each REGISTRO_CUIT value, one account CODIGO per fixed posting type from
''' SJ_TiposImputacionContableFijosENUM. Every method filters or writes by the shared REGISTRO_CUIT
''' rather than taking it as a parameter, so each call works on whatever value it holds at that
''' moment. CREATE only builds the table; INICIALIZA then inserts the Neto and Contribuciones rows
''' with no code, UPDATE fills the code in, and EXISTE and SELECT_CODIGO read rows on their own
''' connections.
''' </summary>
Public Class oSJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS
    Public Shared Sub [CREATE](trs As SqlClient.SqlTransaction)

        Dim query As String

        ' The key (REGISTRO_CUIT, TIPO) allows one row per type for each REGISTRO_CUIT value;
        ' CODIGO holds at most 14 characters.
        query = "CREATE TABLE SJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS (REGISTRO_CUIT INT, TIPO TINYINT NOT NULL, CODIGO NVARCHAR(14), COMENTARIOS NVARCHAR(50), CONSTRAINT PK_SJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS PRIMARY KEY (REGISTRO_CUIT, TIPO))"

        Using cmd As New SqlClient.SqlCommand(query, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction,
                             tipo As SJ_TiposImputacionContableFijosENUM,
                             codigo As Object)

        Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS (REGISTRO_CUIT, TIPO, CODIGO) VALUES (@REGISTRO_CUIT, @TIPO, @CODIGO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            ' Both Nothing and DBNull.Value end up as DBNull.Value, storing NULL; a parameter
            ' whose value is Nothing would not be sent to the server, and the command would fail.
            If codigo IsNot Nothing Then
                If codigo IsNot DBNull.Value Then
                    cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Else
                    cmd.Parameters.AddWithValue("@CODIGO", DBNull.Value)
                End If
            Else
                cmd.Parameters.AddWithValue("@CODIGO", DBNull.Value)
            End If

            cmd.ExecuteNonQuery()
        End Using
    End Sub


    ''' <summary>
    ''' Changes only the code; if no row exists for the current REGISTRO_CUIT and tipo, zero rows
    ''' are affected and nothing is raised, so the row must first be created by INSERT.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction,
                             tipo As SJ_TiposImputacionContableFijosENUM,
                             codigo As Object)

        Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS SET CODIGO = @CODIGO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO = @TIPO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@TIPO", CByte(tipo))
            If codigo IsNot Nothing Then
                If codigo IsNot DBNull.Value Then
                    cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Else
                    cmd.Parameters.AddWithValue("@CODIGO", DBNull.Value)
                End If
            Else
                cmd.Parameters.AddWithValue("@CODIGO", DBNull.Value)
            End If
            cmd.ExecuteNonQuery()
        End Using

    End Sub


    Public Shared Function SELECT_CODIGO(tipo As SJ_TiposImputacionContableFijosENUM) As String

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT CODIGO FROM SJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@TIPO", CByte(tipo))

                Dim sdr As SqlClient.SqlDataReader = cmd.ExecuteReader()

                ' A missing row and a row with a NULL code both return an empty string, because
                ' DBNull.ToString returns one; EXISTE tells the two apart.
                If sdr.Read Then

                    SELECT_CODIGO = sdr("CODIGO").ToString()

                Else

                    SELECT_CODIGO = ""

                End If

                sdr.Close()

            End Using
        End Using

    End Function


    Public Shared Function EXISTE(tipo As SJ_TiposImputacionContableFijosENUM) As Boolean

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@TIPO", CByte(tipo))
                ' The primary key limits the count to 0 or 1 for a given REGISTRO_CUIT and tipo.
                EXISTE = CInt(cmd.ExecuteScalar()) > 0
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Running this twice for the same REGISTRO_CUIT violates the primary key on the first INSERT.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As SqlClient.SqlTransaction)
        INSERT(trs, SJ_TiposImputacionContableFijosENUM.Neto, Nothing)
        INSERT(trs, SJ_TiposImputacionContableFijosENUM.Contribuciones, Nothing)
    End Sub

End Class
