' Keeps one include flag (INCLUIR) with comments and audit columns for each REGISTRO_CUIT, LEGAJO
' and concept CODIGO in table SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR. CREATE, INSERT and UPDATE
' take a SqlTransaction and leave commit or rollback to the caller. DELETE, EXISTE and
' CALCULAR_COUNT_CODIGO open a private connection and are not enlisted in it. Every statement
' fills REGISTRO_CUIT and USUARIO from shared values, not arguments, so callers supply only
' legajo, codigo, the flag and comments.
Imports System.Data.SqlClient

Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR
    'CAMPOS
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT             <CLAVE>
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO                    <CLAVE>
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO                    <CLAVE>
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.INCLUIR
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.COMENTARIOS
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.F_ALTA
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.F_MODI
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.USUARIO
    Public Const SQL As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION"

    ''' <summary>
    ''' Runs inside the caller's transaction, so a rollback removes the table again. If the table
    ''' already exists the statement throws.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)
        ' Inside this method the local SQL hides the class constant SQL.
        Dim SQL As String = "" & _
        "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR( " & _
        "REGISTRO_CUIT INT NOT NULL, " & _
        "LEGAJO BIGINT NOT NULL, " & _
        "CODIGO int NOT NULL, " & _
        "INCLUIR BIT NOT NULL, " & _
        "COMENTARIOS NVARCHAR(255) NULL, " & _
        "F_ALTA DATETIME NOT NULL, " & _
        "F_MODI DATETIME NULL, " & _
        "USUARIO NVARCHAR(40) NULL, " & _
        "CONSTRAINT PK_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, CODIGO)" & _
        ")"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Sets F_ALTA to Date.Now and leaves F_MODI NULL. Inserting an existing key violates the
    ''' primary key and raises a SqlException, so EXISTE tells whether to call UPDATE instead.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, legajo As Long, codigo As Integer, incluir As Boolean, comentarios As String)
        Dim SQL As String = "INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR (REGISTRO_CUIT, LEGAJO, CODIGO, INCLUIR, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @CODIGO, @INCLUIR, @COMENTARIOS, @F_ALTA, @USUARIO)"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            ' A Boolean parameter maps to the BIT column: True is stored as 1 and False as 0.
            cmd.Parameters.AddWithValue("@INCLUIR", incluir)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now())
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Rewrites INCLUIR, COMENTARIOS and USUARIO and sets F_MODI to the current time, with F_ALTA
    ''' unchanged. A key with no row affects nothing and no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, legajo As Long, codigo As Integer, incluir As Boolean, comentarios As String)
        Dim SQL As String = "UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR SET INCLUIR = @INCLUIR, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@INCLUIR", incluir)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now())
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Commits at once on its own connection, independent of any open transaction. A missing key
    ''' deletes zero rows quietly.
    ''' </summary>
    Public Shared Sub DELETE(legajo As Long, codigo As Integer)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Matching on the whole primary key gives a count of 0 or 1, which CBool turns into False or
    ''' True.
    ''' </summary>
    Public Shared Function EXISTE(legajo As Long, codigo As Integer) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            Return CBool(cmd.ExecuteScalar)
        End Using
    End Function

    ''' <summary>
    ''' Counts LEGAJO rows in the current REGISTRO_CUIT holding this code, whatever their INCLUIR
    ''' value. For example, four rows with code 50, two of them False, still give 4.
    ''' </summary>
    Public Shared Function CALCULAR_COUNT_CODIGO(codigo As Integer) As Integer
        Dim RETVAL As Integer = 0
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                RETVAL = CInt(cmd.ExecuteScalar)
            End Using
            Return RETVAL
        End Using
    End Function

End Class
