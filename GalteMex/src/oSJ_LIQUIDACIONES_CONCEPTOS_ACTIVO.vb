' Maintains rows of SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO. Each row is keyed by REGISTRO_CUIT, ANIO,
' MES, LIQUIDACION and CODIGO and holds a description, comments and audit columns. CREATE builds
' the table inside a caller's transaction. INSERT, UPDATE, EXISTE and DELETE each open and close
' their own connection from CADENA_CONEXION_SQLSERVER, so each one commits on its own and takes no
' part in that transaction. Every keyed statement binds REGISTRO_CUIT and USUARIO from shared
' state read at call time, not from arguments, so the same arguments address different rows when
' REGISTRO_CUIT changes.
Imports System.Data.SqlClient

Public Class oSJ_LIQUIDACIONES_CONCEPTOS_ACTIVO

    ''' <summary>
    ''' Public Shared and not ReadOnly, so any code can replace this text; as it stands it returns
    ''' every column and every row for all REGISTRO_CUIT values.
    ''' </summary>
    Public Shared SELECT_COMMAND As String = "SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO"

    ''' <summary>
    ''' Runs the DDL on trs.Connection enlisted in trs, so a rollback of trs also removes the table.
    ''' trs must not be Nothing, since its Connection is read directly. Running it when the table
    ''' already exists makes the server raise a SqlException.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' The five key columns are NOT NULL and form the clustered primary key; F_MODI stays NULL
        ' until UPDATE writes it.
        Dim sSQL As String = "CREATE TABLE SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO (REGISTRO_CUIT INT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, LIQUIDACION SMALLINT NOT NULL, CODIGO INT NOT NULL, " & _
                                " DESCRIPCION NVARCHAR(40), COMENTARIOS NVARCHAR(255), F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(40), " & _
                                "CONSTRAINT PK_SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO))"
        Using trsdb As SqlCommand = New SqlCommand(sSQL, trs.Connection, trs)
            trsdb.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub INSERT(anio As Short, mes As Short, liquidacion As Short, codigo As Integer, descripcion As String,
                              comentarios As String)
        ' F_MODI is left out, so a new row keeps it NULL. If the key already exists, the primary
        ' key rejects the insert with a SqlException.
        Dim sSQL As String = "INSERT INTO SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @COMENTARIOS, @F_ALTA, @USUARIO)"
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand(sSQL, cnn)
                ' AddWithValue infers the SQL type from each .NET value, so the Short arguments go
                ' as smallint and the Integer as int, matching the table.
                trsdb.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                trsdb.Parameters.AddWithValue("@ANIO", anio)
                trsdb.Parameters.AddWithValue("@MES", mes)
                trsdb.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                trsdb.Parameters.AddWithValue("@CODIGO", codigo)
                ' A descripcion over 40 or comentarios over 255 characters makes the server reject
                ' the row with a truncation error. A Nothing value is reported as a parameter that
                ' was not supplied, so only DBNull.Value stores NULL.
                trsdb.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                trsdb.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' Date.Now is the client machine's local time, not the server's clock.
                trsdb.Parameters.AddWithValue("@F_ALTA", Date.Now)
                trsdb.Parameters.AddWithValue("@USUARIO", USUARIO)
                trsdb.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Overwrites DESCRIPCION and COMENTARIOS for one key and stamps F_MODI and USUARIO, leaving
    ''' F_ALTA as INSERT set it. A key with no row updates zero rows and raises nothing, and the
    ''' affected count is discarded, so the caller cannot tell from this method whether a row
    ''' changed.
    ''' </summary>
    Public Shared Sub UPDATE(anio As Short, mes As Short, liquidacion As Short, codigo As Integer, descripcion As String,
                              comentarios As String)
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO SET DESCRIPCION = @DESCRIPCION, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO =  @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                ' Parameters bind by name, so adding them in a different order from the SQL text
                ' is harmless.
                trsdb.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                trsdb.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                trsdb.Parameters.AddWithValue("@F_MODI", Date.Now)
                trsdb.Parameters.AddWithValue("@USUARIO", USUARIO)
                trsdb.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                trsdb.Parameters.AddWithValue("@ANIO", anio)
                trsdb.Parameters.AddWithValue("@MES", mes)
                trsdb.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                trsdb.Parameters.AddWithValue("@CODIGO", codigo)
                trsdb.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Counts rows matching the full primary key, so the count can only be 0 or 1: 1 gives True and
    ''' 0 gives False.
    ''' </summary>
    Public Shared Function EXISTE(anio As Short, mes As Short, liquidacion As Short, codigo As Integer) As Boolean

        Dim C As Long
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Using trsdb As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                trsdb.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                trsdb.Parameters.AddWithValue("@ANIO", anio)
                trsdb.Parameters.AddWithValue("@MES", mes)
                trsdb.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                trsdb.Parameters.AddWithValue("@CODIGO", codigo)
                ' Opening after the parameters are added works, because the connection only has to
                ' be open before ExecuteScalar.
                cnn.Open()
                ' COUNT(*) returns an int, which CLng widens into the Long C.
                C = CLng(trsdb.ExecuteScalar())
            End Using
        End Using

        Return (C > 0)
    End Function

    ''' <summary>
    ''' Removes at most the one row with this full key. A key with no row deletes nothing and raises
    ''' no error. SQL Server accepts DELETE without FROM.
    ''' </summary>
    Public Shared Sub DELETE(anio As Short, mes As Short, liquidacion As Short, codigo As Integer)
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand("DELETE SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                trsdb.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                trsdb.Parameters.AddWithValue("@ANIO", anio)
                trsdb.Parameters.AddWithValue("@MES", mes)
                trsdb.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                trsdb.Parameters.AddWithValue("@CODIGO", codigo)
                trsdb.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
