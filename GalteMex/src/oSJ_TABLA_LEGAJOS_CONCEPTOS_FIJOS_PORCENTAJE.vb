' Stores and queries a fixed percentage per REGISTRO_CUIT, legajo and concept code in
' SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE. Schema creation, insert and update share the
' caller's SqlTransaction and connection, so the caller decides when they commit. Delete, the
' existence check and the per-code count each open a short-lived connection from
' CADENA_CONEXION_SQLSERVER. The shared REGISTRO_CUIT value scopes every statement, and the shared
' USUARIO value is written on each insert and update. The SQL constant joins lookup tables to give
' each percentage row readable names.
Imports System.Data.SqlClient

Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE
    ''' <summary>
    ''' Every join is a LEFT JOIN, so percentage rows whose legajo or concept has no match still
    ''' appear, with NULL names and descriptions. Category and situation descriptions come through
    ''' the legajo's codes, so a missing legajo leaves all three of them NULL. Aliases separate the
    ''' category, situation and area DESCRIPCION columns from the concept's DESCRIPCION.
    ''' </summary>
    Public Const SQL = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION"

    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' PORCENTAJE is NOT NULL, and the primary key on REGISTRO_CUIT, LEGAJO and CODIGO limits
        ' each legajo to one percentage per concept.
        Dim SQL As String = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE( REGISTRO_CUIT INT NOT NULL, LEGAJO BIGINT NOT NULL, CODIGO int NOT NULL, PORCENTAJE float NOT NULL, COMENTARIOS NVARCHAR(255) NULL, F_ALTA DATETIME NOT NULL, F_MODI DATETIME NULL, USUARIO NVARCHAR(40) NULL, CONSTRAINT PK_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, CODIGO))"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The porcentaje Decimal is sent as given and stored in the float column. Inserting a key that
    ''' already exists throws a primary key violation.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal legajo As Int64, ByVal codigo As Integer, ByVal porcentaje As Decimal, ByVal comentarios As String)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE (REGISTRO_CUIT, LEGAJO, CODIGO, PORCENTAJE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @CODIGO, @PORCENTAJE, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
            ' The comentarios argument must not be Nothing, because a parameter whose value is
            ' Nothing counts as not supplied. Use DBNull.Value to store NULL.
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_ALTA", DateTime.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Changes only the row matching the current REGISTRO_CUIT, legajo and codigo. A missing row
    ''' gives zero affected rows without an exception.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal legajo As Int64, ByVal codigo As Integer, ByVal porcentaje As Decimal, ByVal comentarios As String)
        Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE SET PORCENTAJE = @PORCENTAJE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' The update time goes in F_MODI so that F_ALTA keeps the original creation time.
            cmd.Parameters.AddWithValue("@F_MODI", DateTime.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Opens its own connection instead of taking a transaction, so this delete commits on its own
    ''' and cannot be grouped with INSERT or UPDATE.
    ''' </summary>
    Public Shared Sub DELETE(ByVal legajo As Int64, ByVal codigo As Integer)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when the row for this legajo and code exists in the current REGISTRO_CUIT. The
    ''' primary key keeps the count at 0 or 1, which converts to False or True.
    ''' </summary>
    Public Shared Function EXISTE(ByVal legajo As Int64, ByVal codigo As Integer) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            Return cmd.ExecuteScalar
        End Using
    End Function

    ''' <summary>
    ''' The legajo is not filtered, so the result is the number of legajos sharing this code. For
    ''' example, codigo 5 assigned to two legajos returns 2, and an unused code returns 0.
    ''' </summary>
    Public Shared Function CALCULAR_COUNT_CODIGO(ByVal codigo As Integer) As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function

End Class
