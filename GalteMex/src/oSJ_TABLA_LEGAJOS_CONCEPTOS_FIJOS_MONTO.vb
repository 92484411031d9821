' Keeps one fixed amount per REGISTRO_CUIT, legajo and concept code in
' SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO. CREATE, INSERT and UPDATE run on a SqlTransaction the
' caller owns, so their changes commit or roll back with the caller's other work. DELETE, EXISTE
' and CALCULAR_COUNT_CODIGO each open and close their own connection from
' CADENA_CONEXION_SQLSERVER, outside any such transaction. Every statement is scoped by the shared
' REGISTRO_CUIT value, and writes record the shared USUARIO value. CREATE has to run once before
' the other methods can find the table.
Imports System.Data.SqlClient

Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO
    ''' <summary>
    ''' LEFT JOINs keep an amount row even when its legajo, concept, category, area or situation
    ''' lookup is missing; those description columns then come back NULL. The concept's DESCRIPCION
    ''' keeps its own name, and the other three DESCRIPCION columns get aliases so the names do not
    ''' collide. Areas match on REGISTRO_CUIT and code, while categories and situations match on
    ''' code alone. There is no WHERE clause, so rows for every REGISTRO_CUIT are returned unless a
    ''' filter is added.
    ''' </summary>
    Public Const SQL = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION"

    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' The composite primary key allows one row per legajo and concept within a REGISTRO_CUIT.
        ' Running this when the table already exists makes SQL Server raise an error inside the
        ' caller's transaction.
        Dim SQL As String = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO( REGISTRO_CUIT INT NOT NULL, LEGAJO BIGINT NOT NULL, CODIGO int NOT NULL, MONTO float NOT NULL, COMENTARIOS NVARCHAR(255) NULL, F_ALTA DATETIME NOT NULL, F_MODI DATETIME NULL, USUARIO NVARCHAR(40) NULL, CONSTRAINT PK_LEGAJOS_CONCEPTOS_FIJOS_MONTO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, CODIGO))"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' A second insert of the same REGISTRO_CUIT, legajo and codigo breaks the primary key and
    ''' throws. EXISTE lets a caller choose between INSERT and UPDATE.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal legajo As Int64, ByVal codigo As Integer, ByVal monto As Decimal, ByVal comentarios As String)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO (REGISTRO_CUIT, LEGAJO, CODIGO, MONTO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @CODIGO, @MONTO, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@MONTO", monto)
            ' A comentarios value of Nothing is treated as an unsupplied parameter rather than
            ' NULL, and the command fails, so pass an empty string or DBNull.Value when there is
            ' no comment.
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' F_ALTA is stamped with local server time, and F_MODI is left NULL until a later
            ' UPDATE sets it.
            cmd.Parameters.AddWithValue("@F_ALTA", DateTime.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' If no row matches the three-part key, nothing changes and no error is raised. F_ALTA is
    ''' kept, and F_MODI and USUARIO are overwritten.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal legajo As Int64, ByVal codigo As Integer, ByVal monto As Decimal, ByVal comentarios As String)
        Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO SET MONTO = @MONTO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@MONTO", monto)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_MODI", DateTime.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs on its own connection, so the delete takes effect at once and is not undone by rolling
    ''' back a transaction passed to INSERT or UPDATE.
    ''' </summary>
    Public Shared Sub DELETE(ByVal legajo As Int64, ByVal codigo As Integer)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The key columns are the full primary key, so the count can only be 0 or 1.
    ''' </summary>
    Public Shared Function EXISTE(ByVal legajo As Int64, ByVal codigo As Integer) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            ' VB converts the Integer count to Boolean: 1 becomes True and 0 becomes False.
            Return cmd.ExecuteScalar
        End Using
    End Function

    ''' <summary>
    ''' Counts how many legajos in the current REGISTRO_CUIT carry this concept code. For example,
    ''' three legajos with code 100 give 3.
    ''' </summary>
    Public Shared Function CALCULAR_COUNT_CODIGO(ByVal codigo As Integer) As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function

End Class
