''' <summary>
''' Maintains SJ_TABLA_CONCEPTOS_LSD, which maps an integer CODIGO to a text CODIGO_LSD for each
''' REGISTRO_CUIT, and looks the mapping up in both directions. Every statement fills or filters
''' REGISTRO_CUIT from the value in scope, so callers pass only CODIGO or CODIGO_LSD. The writes
''' (INSERT, UPDATE, DELETE, DELETE_ALL) and the two-argument EXISTE run on the caller's
''' transaction. SELECT_CODIGO_LSD, SELECT_CODIGO and the one-argument EXISTE open their own
''' connection and run outside any transaction.
''' </summary>
Public Class oSJ_TABLA_CONCEPTOS_LSD

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' The key (REGISTRO_CUIT, CODIGO) allows one CODIGO_LSD per CODIGO, but nothing in the
        ' table stops two CODIGO values from sharing the same CODIGO_LSD.
        Dim sSql As String = "
          CREATE TABLE SJ_TABLA_CONCEPTOS_LSD( 
          REGISTRO_CUIT INT NOT NULL, 
          CODIGO INT NOT NULL, 
          CODIGO_LSD NVARCHAR(20), 
          CONSTRAINT PK_SJ_TABLA_CONCEPTOS_LSD PRIMARY KEY CLUSTERED (REGISTRO_CUIT, CODIGO))
         "
        Using cmd As New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal codigo As Integer, ByVal codigo_lsd As String)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_CONCEPTOS_LSD (REGISTRO_CUIT, CODIGO, CODIGO_LSD) VALUES (@REGISTRO_CUIT, @CODIGO, @CODIGO_LSD)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@CODIGO_LSD", codigo_lsd)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, ByVal codigo As Integer, ByVal codigo_lsd As String)
        ' An UPDATE for a CODIGO that has no row changes nothing and raises no error. EXISTE lets
        ' the caller decide whether to INSERT instead.
        Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS_LSD SET CODIGO_LSD = @CODIGO_LSD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@CODIGO_LSD", codigo_lsd)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal codigo As Integer)
        Using cmd As New SqlClient.SqlCommand("DELETE SJ_TABLA_CONCEPTOS_LSD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub DELETE_ALL(ByVal trs As SqlClient.SqlTransaction)
        ' Removes every mapping for the REGISTRO_CUIT in scope and leaves rows of other
        ' REGISTRO_CUIT values untouched.
        Using cmd As New SqlClient.SqlCommand("DELETE SJ_TABLA_CONCEPTOS_LSD WHERE REGISTRO_CUIT = @REGISTRO_CUIT", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Function SELECT_CODIGO_LSD(ByVal codigo As Integer) As String
        Dim returnValue As String

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' ISNULL turns a stored null CODIGO_LSD into an empty string, and Trim then strips
            ' surrounding spaces from the result.
            Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(CODIGO_LSD, '') FROM SJ_TABLA_CONCEPTOS_LSD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                returnValue = cmd.ExecuteScalar.ToString.Trim

            End Using

        End Using

        Return returnValue
    End Function

    Public Shared Function SELECT_CODIGO(ByVal codigo_lsd As String) As Integer
        Dim returnValue As Integer

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(CODIGO, 0) FROM SJ_TABLA_CONCEPTOS_LSD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO_LSD = @CODIGO_LSD", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO_LSD", codigo_lsd)
                returnValue = cmd.ExecuteScalar
            End Using
        End Using
        ' When no row matches, ExecuteScalar gives Nothing, which converts to 0. The 0 is then
        ' replaced by Integer.MinValue, so both "no match" and a stored CODIGO of 0 come back as
        ' Integer.MinValue.
        If returnValue = 0 Then returnValue = Integer.MinValue

        Return returnValue
    End Function

    Public Shared Function EXISTE(ByVal codigo As Integer) As Boolean

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_CONCEPTOS_LSD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)

                ' COUNT(*) here is either 0 or 1, because the filter pins the full primary key.
                If CInt(cmd.ExecuteScalar) > 0 Then Return True Else Return False

            End Using

        End Using

    End Function

    ''' <summary>
    ''' This overload runs on the transaction's connection, so it sees rows that the same
    ''' transaction has inserted or deleted but not yet committed.
    ''' </summary>
    Public Shared Function EXISTE(ByVal trs As SqlClient.SqlTransaction, ByVal codigo As Integer) As Boolean

        Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_CONCEPTOS_LSD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)

            If CInt(cmd.ExecuteScalar) > 0 Then Return True Else Return False

        End Using

    End Function

End Class
