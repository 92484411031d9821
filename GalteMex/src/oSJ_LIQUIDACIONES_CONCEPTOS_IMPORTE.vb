' Maintains rows of SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE, keyed by REGISTRO_CUIT, ANIO, MES,
' LIQUIDACION and CODIGO, each carrying a MONEY IMPORTE with description, comments and audit
' columns. CREATE either joins a caller's transaction or, given Nothing, runs on a connection of
' its own. EXISTE, INSERT, UPDATE and DELETE each open a fresh connection from
' CADENA_CONEXION_SQLSERVER and commit independently. REGISTRO_CUIT and USUARIO come from shared
' state read at call time. INSERT sets F_ALTA and UPDATE sets F_MODI from Date.Now.
Imports System.Data.SqlClient

Public Class oSJ_LIQUIDACIONES_CONCEPTOS_IMPORTE

    ''' <summary>
    ''' Reads the whole table with no REGISTRO_CUIT filter.
    ''' </summary>
    Public Shared SELECT_COMMAND As String = "SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE"

    ''' <summary>
    ''' Two paths keep the DDL on exactly one connection. With trs, the DDL runs enlisted in the
    ''' caller's transaction and returns before any new connection is opened, so rolling back trs
    ''' drops the table again. With Nothing, it opens a dedicated connection whose statement commits
    ''' at once.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sSQL As String = "CREATE TABLE SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE (REGISTRO_CUIT INT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, LIQUIDACION SMALLINT NOT NULL, CODIGO INT NOT NULL, " & _
                                " DESCRIPCION NVARCHAR(40), IMPORTE MONEY, COMENTARIOS NVARCHAR(255), F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(40), " & _
                                "CONSTRAINT PK_SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO))"
        If trs IsNot Nothing Then
            Using trsdb As SqlCommand = New SqlCommand(sSQL, trs.Connection, trs)
                trsdb.ExecuteNonQuery()
            End Using
            ' Without this Return, execution would fall through and run the CREATE a second time
            ' on a new connection.
            Return
        End If
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand(sSQL, cnn)
                trsdb.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Matches all five key columns, so at most one row counts: 1 gives True and 0 gives False.
    ''' </summary>
    Public Shared Function EXISTE(anio As Short, mes As Short, liquidacion As Short, codigo As Integer) As Boolean

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                trsdb.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                trsdb.Parameters.AddWithValue("@ANIO", anio)
                trsdb.Parameters.AddWithValue("@MES", mes)
                trsdb.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                trsdb.Parameters.AddWithValue("@CODIGO", codigo)
                ' Returning inside the Using blocks still disposes the command and the connection.
                Return CInt(trsdb.ExecuteScalar()) > 0
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Adds one row under the current REGISTRO_CUIT. An existing key raises a primary-key
    ''' SqlException, and a descripcion over 40 or comentarios over 255 characters raises a
    ''' truncation error.
    ''' </summary>
    Public Shared Sub INSERT(anio As Short, mes As Short, liquidacion As Short, codigo As Integer, descripcion As String, importe As Decimal,
                              comentarios As String)
        ' F_MODI is omitted and stays NULL until UPDATE.
        Dim sSQL As String = "INSERT INTO SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, IMPORTE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @IMPORTE, @COMENTARIOS, @F_ALTA, @USUARIO)"
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand(sSQL, cnn)
                trsdb.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                trsdb.Parameters.AddWithValue("@ANIO", anio)
                trsdb.Parameters.AddWithValue("@MES", mes)
                trsdb.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                trsdb.Parameters.AddWithValue("@CODIGO", codigo)
                trsdb.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                ' The Decimal importe binds as a decimal parameter, which the server converts to
                ' MONEY.
                trsdb.Parameters.AddWithValue("@IMPORTE", importe)
                trsdb.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                trsdb.Parameters.AddWithValue("@F_ALTA", Date.Now)
                trsdb.Parameters.AddWithValue("@USUARIO", USUARIO)
                trsdb.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Rewrites DESCRIPCION, IMPORTE and COMENTARIOS of one row and stamps F_MODI and USUARIO;
    ''' F_ALTA keeps its insert time. A key with no row updates nothing without raising, and the row
    ''' count from ExecuteNonQuery is dropped.
    ''' </summary>
    Public Shared Sub UPDATE(anio As Short, mes As Short, liquidacion As Short, codigo As Integer, descripcion As String,
                              importe As Decimal, comentarios As String)
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE SET DESCRIPCION = @DESCRIPCION, IMPORTE = @IMPORTE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO =  @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                ' SqlClient binds by parameter name, so the SET values can be added before the
                ' WHERE keys.
                trsdb.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                trsdb.Parameters.AddWithValue("@IMPORTE", importe)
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
    ''' Removes the row with this key if present; a missing row is not an error.
    ''' </summary>
    Public Shared Sub DELETE(anio As Short, mes As Short, liquidacion As Short, codigo As Integer)
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand("DELETE SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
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
