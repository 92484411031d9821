' Keeps one fixed quantity with comments and audit columns for each REGISTRO_CUIT, LEGAJO and
' concept CODIGO in table SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD. CREATE, INSERT and UPDATE run
' on a transaction the caller owns and must commit. EXISTE, DELETE and CALCULAR_COUNT_CODIGO open
' their own connection, so they are not part of that transaction. No method takes REGISTRO_CUIT or
' USUARIO as an argument: every statement uses the same shared values, and callers pass only
' legajo, codigo and the data.
Imports System.Data.SqlClient

Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD
    'CAMPOS
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT             <CLAVE>
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO                    <CLAVE>
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO                    <CLAVE>
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CANTIDAD
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.COMENTARIOS
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.F_ALTA
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.F_MODI
    'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.USUARIO
    Public Const SQL As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION"

    ''' <summary>
    ''' The DDL runs on the caller's transaction, so rolling that transaction back also undoes the
    ''' CREATE TABLE. Running it when the table already exists raises a SqlException.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)
        ' This local SQL hides the class constant of the same name inside this method.
        Dim SQL As String = "" & _
        "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD( " & _
        "REGISTRO_CUIT INT NOT NULL, " & _
        "LEGAJO BIGINT NOT NULL, " & _
        "CODIGO int NOT NULL, " & _
        "CANTIDAD float NOT NULL, " & _
        "COMENTARIOS NVARCHAR(255) NULL, " & _
        "F_ALTA DATETIME NOT NULL, " & _
        "F_MODI DATETIME NULL, " & _
        "USUARIO NVARCHAR(40) NULL, " & _
        "CONSTRAINT PK_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, CODIGO)" & _
        ")"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Because the WHERE covers the whole primary key, the count is 0 or 1, and CBool maps 0 to
    ''' False and 1 to True.
    ''' </summary>
    Public Shared Function EXISTE(legajo As Long, codigo As Integer) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            Return CBool(cmd.ExecuteScalar)
        End Using
    End Function

    ''' <summary>
    ''' Stamps F_ALTA with the client's Date.Now and leaves F_MODI NULL. A key that already exists
    ''' fails on the primary key with a SqlException, so EXISTE decides between INSERT and UPDATE.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, legajo As Long, codigo As Integer, cantidad As Decimal, comentarios As String)
        Dim SQL As String = "INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD (REGISTRO_CUIT, LEGAJO, CODIGO, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @CODIGO, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now())
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Overwrites CANTIDAD, COMENTARIOS and USUARIO and sets F_MODI, keeping F_ALTA from the
    ''' insert. A key with no row changes nothing and raises no error, since the row count is
    ''' discarded.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, legajo As Long, codigo As Integer, cantidad As Decimal, comentarios As String)
        Dim SQL As String = "UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD SET CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now())
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Deletes at most one row and commits at once on its own connection. A missing key simply
    ''' deletes nothing.
    ''' </summary>
    Public Shared Sub DELETE(legajo As Long, codigo As Integer)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Counts the LEGAJO rows under the current REGISTRO_CUIT that carry this code. For example,
    ''' three rows with code 100 give 3, and no rows give 0, because COUNT(*) never returns NULL.
    ''' </summary>
    Public Shared Function CALCULAR_COUNT_CODIGO(codigo As Integer) As Integer
        Dim RETVAL As Integer = 0
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                RETVAL = CInt(cmd.ExecuteScalar)
            End Using
            Return RETVAL
        End Using
    End Function


End Class
