''' <summary>
''' Stores one CANTIDAD per REGISTRO_CUIT, LEGAJO, year and month in
''' SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS, together with a comment and audit columns. CREATE runs on the
''' caller's transaction. Every other method opens its own connection and uses no transaction, so
''' each INSERT, UPDATE and DELETE commits on its own. All of them scope rows to the REGISTRO_CUIT
''' in scope, and INSERT and UPDATE stamp USUARIO from the USUARIO value in scope. EXISTE reports
''' whether a row is present, which lets a caller choose between INSERT and UPDATE.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_DIAS_TRABAJADOS

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' REGISTRO_CUIT is declared without NOT NULL, but SQL Server makes it NOT NULL because it
        ' is part of the primary key. The key allows a single row per legajo, year and month.
        Dim sSql As String = "CREATE TABLE SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS (
         REGISTRO_CUIT INT, 
         LEGAJO BIGINT NOT NULL, 
         ANIO SMALLINT NOT NULL,
         MES SMALLINT NOT NULL,
         CANTIDAD INT, 
         COMENTARIOS NVARCHAR(50), 
         F_ALTA DATETIME, 
         F_MODI DATETIME, 
         USUARIO NVARCHAR(40), 
         CONSTRAINT PK_SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, ANIO, MES))"
        Using cmd As New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' cantidad arrives as a Short while the CANTIDAD column is INT, so values passed through this
    ''' method range from -32768 to 32767. Inserting an existing key fails on the primary key.
    ''' </summary>
    Public Shared Sub INSERT(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal cantidad As Short, ByVal comentarios As String)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS (REGISTRO_CUIT, LEGAJO, ANIO, MES, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) " &
                                                  "VALUES (@REGISTRO_CUIT, @LEGAJO, @ANIO, @MES, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' F_ALTA takes the client machine's local time at insert. F_MODI stays null until
                ' UPDATE sets it.
                cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub UPDATE(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal cantidad As Short, ByVal comentarios As String)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' Overwrites CANTIDAD and COMENTARIOS and replaces USUARIO, so USUARIO records whoever
            ' last wrote the row, while F_ALTA is kept. If the row is missing, the statement
            ' affects nothing and raises no error.
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS SET CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function EXISTE(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short) As Boolean

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                ' COUNT(*) comes back as an Integer and is widened to Long for the test. With the
                ' full key in the filter, it is 0 or 1.
                If CType(cmd.ExecuteScalar, Long) > 0 Then Return True Else Return False
            End Using
        End Using
    End Function

    Public Shared Sub DELETE(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' Deleting a key that has no row affects nothing and raises no error.
            Using cmd As New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function SELECT_CANTIDAD(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short) As Integer
        Dim returnValue As Integer

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT CANTIDAD FROM SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
                ' A missing row yields 0, so a caller cannot tell "no row" from a stored count of
                ' 0 without calling EXISTE.
                If rd.Read Then
                    returnValue = Convert.ToInt32(rd.Item(0))
                Else
                    returnValue = 0
                End If

                rd.Close()

            End Using
        End Using

        Return returnValue
    End Function


End Class
