' Keeps one fixed amount (IMPORTE) with comments and audit columns for each REGISTRO_CUIT, LEGAJO
' and concept CODIGO in table SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE. Writes go through CREATE,
' INSERT and UPDATE on a transaction the caller opens and commits. DELETE, EXISTE and
' CALCULAR_COUNT_CODIGO each open and close their own connection, outside that transaction.
' REGISTRO_CUIT and USUARIO are never parameters; every statement reads the same shared values, so
' one REGISTRO_CUIT is in effect for all calls.
Imports System.Data.SqlClient

Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE
    'CAMPOS
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT             <CLAVE>
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO                    <CLAVE>
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO                    <CLAVE>
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.IMPORTE
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.COMENTARIOS
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.F_ALTA
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.F_MODI
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.USUARIO
    Public Const SQL As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION"

    ''' <summary>
    ''' Executes on the caller's transaction, so a rollback also drops the new table. Calling it
    ''' when the table exists fails with a SqlException.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)
        ' Local SQL shadows the class constant SQL within this method.
        Dim SQL As String = "" & _
        "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE( " & _
        "REGISTRO_CUIT INT NOT NULL, " & _
        "LEGAJO BIGINT NOT NULL, " & _
        "CODIGO int NOT NULL, " & _
        "IMPORTE float NOT NULL, " & _
        "COMENTARIOS NVARCHAR(255) NULL, " & _
        "F_ALTA DATETIME NOT NULL, " & _
        "F_MODI DATETIME NULL, " & _
        "USUARIO NVARCHAR(40) NULL, " & _
        "CONSTRAINT PK_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, CODIGO)" & _
        ")"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' F_ALTA takes the client clock and F_MODI stays NULL. A duplicate (REGISTRO_CUIT, LEGAJO,
    ''' CODIGO) breaks the primary key and throws, so EXISTE is the way to choose UPDATE instead.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, legajo As Long, codigo As Integer, importe As Decimal, comentarios As String)
        Dim SQL As String = "INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE (REGISTRO_CUIT, LEGAJO, CODIGO, IMPORTE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @CODIGO, @IMPORTE, @COMENTARIOS, @F_ALTA, @USUARIO)"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            ' The Decimal is sent as a decimal parameter and the server converts it to the float
            ' column, e.g. 1500.75 is stored as float 1500.75.
            cmd.Parameters.AddWithValue("@IMPORTE", importe)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now())
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Replaces IMPORTE, COMENTARIOS and USUARIO and stamps F_MODI while F_ALTA keeps its insert
    ''' time. A nonexistent key updates zero rows silently.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, legajo As Long, codigo As Integer, importe As Decimal, comentarios As String)
        Dim SQL As String = "UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE SET IMPORTE = @IMPORTE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@IMPORTE", importe)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now())
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs and commits immediately on a separate connection. An absent key leaves the table
    ''' unchanged without error.
    ''' </summary>
    Public Shared Sub DELETE(legajo As Long, codigo As Integer)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The filter is the full primary key, so COUNT(*) is 0 or 1, and CBool gives False or True.
    ''' </summary>
    Public Shared Function EXISTE(legajo As Long, codigo As Integer) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            Return CBool(cmd.ExecuteScalar)
        End Using
    End Function

    ''' <summary>
    ''' Returns how many LEGAJO rows in the current REGISTRO_CUIT use this code. For example, two
    ''' LEGAJO rows with code 300 return 2, and an unused code returns 0.
    ''' </summary>
    Public Shared Function CALCULAR_COUNT_CODIGO(codigo As Integer) As Integer
        Dim RETVAL As Integer = 0
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                RETVAL = CInt(cmd.ExecuteScalar)
            End Using
            Return RETVAL
        End Using
    End Function

End Class
