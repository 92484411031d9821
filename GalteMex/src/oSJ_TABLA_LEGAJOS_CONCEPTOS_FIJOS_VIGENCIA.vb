' Stores a validity period as VIGENCIA_DESDE and VIGENCIA_HASTA strings, plus a message and a
' comment, for each combination of REGISTRO_CUIT, legajo and concept code in
' SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA. CREATE, INSERT and UPDATE run on the caller's
' SqlTransaction, so their effects depend on that commit. DELETE, EXISTE and CALCULAR_COUNT_CODIGO
' open their own short-lived connection instead. The REGISTRO_CUIT and USUARIO values in scope are
' applied to every statement, not taken as arguments, so one call reaches only that
' REGISTRO_CUIT's rows.
Option Strict On
Option Explicit On
Imports GalteMex.Module1
Imports System.Data
Imports System.Data.SqlClient
Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA
    ''' <summary>
    ''' Same join shape as the flag table's query. All joins are LEFT, so a period row survives a
    ''' missing concept, legajo, category, area or situation, with those descriptions NULL. The area
    ''' match uses REGISTRO_CUIT plus the legajo's area code. No WHERE clause is included.
    ''' </summary>
    Public Const SQL As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, " &
    "SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " &
    "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, " &
    "SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " &
    "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA " &
    "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO " &
    "LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO " &
    "LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " &
    "LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " &
    "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION"
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String
        ' Both period columns are text of at most 7 characters, so SQL Server orders and compares
        ' them as strings, not as dates. The composite primary key allows one period per legajo
        ' and concept.
        sql = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA( REGISTRO_CUIT INT NOT NULL, LEGAJO BIGINT NOT NULL, CODIGO int NOT NULL, VIGENCIA_DESDE NVARCHAR(7), " &
               "VIGENCIA_HASTA NVARCHAR(7), MENSAJE NVARCHAR(255), COMENTARIOS NVARCHAR(255) NULL, F_ALTA DATETIME NOT NULL, " &
               "F_MODI DATETIME NULL, USUARIO NVARCHAR(40) NULL, " &
               "CONSTRAINT PK_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, CODIGO))"
        ' Executed inside the caller's transaction, so a rollback also discards the new table.
        Using cmTabla = New SqlCommand(sql, trs.Connection, trs)
            cmTabla.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' A second INSERT for the same legajo and code violates the primary key and throws. F_MODI
    ''' stays NULL until UPDATE runs.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, legajo As Long, codigo As Integer, vigencia_desde As String, vigencia_hasta As String, mensaje As String, comentarios As String)
        Using cm As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA (REGISTRO_CUIT, LEGAJO, CODIGO, VIGENCIA_DESDE, VIGENCIA_HASTA, MENSAJE, COMENTARIOS, F_ALTA, USUARIO) " &
                                             "VALUES (@REGISTRO_CUIT, @LEGAJO, @CODIGO, @VIGENCIA_DESDE, @VIGENCIA_HASTA, @MENSAJE, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cm.Parameters.AddWithValue("@LEGAJO", legajo)
            cm.Parameters.AddWithValue("@CODIGO", codigo)
            ' The period strings are stored as given, and nothing here checks that desde comes
            ' before hasta or follows any format.
            cm.Parameters.AddWithValue("@VIGENCIA_DESDE", vigencia_desde)
            cm.Parameters.AddWithValue("@VIGENCIA_HASTA", vigencia_hasta)
            cm.Parameters.AddWithValue("@MENSAJE", mensaje)
            cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' The creation stamp uses the local machine's clock.
            cm.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Overwrites both period ends, the message, the comment and USUARIO together, so a caller
    ''' changing one field must pass the others again. If no row matches the key, zero rows change
    ''' and no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, legajo As Long, codigo As Integer, desde As String, hasta As String, mensaje As String, comentarios As String)
        Using cm As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA SET VIGENCIA_DESDE = @VIGENCIA_DESDE, VIGENCIA_HASTA = @VIGENCIA_HASTA, " &
                                             "MENSAJE = @MENSAJE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
            cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cm.Parameters.AddWithValue("@LEGAJO", legajo)
            cm.Parameters.AddWithValue("@CODIGO", codigo)
            cm.Parameters.AddWithValue("@VIGENCIA_DESDE", desde)
            cm.Parameters.AddWithValue("@VIGENCIA_HASTA", hasta)
            cm.Parameters.AddWithValue("@MENSAJE", mensaje)
            cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' F_MODI records the change time, while F_ALTA keeps the original creation time.
            cm.Parameters.AddWithValue("@F_MODI", Date.Now)
            cm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Opens its own connection with no transaction, so the delete cannot be rolled back with a
    ''' caller's INSERT or UPDATE. A key with no row is a no-op.
    ''' </summary>
    Public Shared Sub DELETE(legajo As Long, codigo As Integer)
        Using cnSQLServer = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQLServer.Open()
            Using cm = New SqlClient.SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnSQLServer)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function EXISTE(legajo As Long, codigo As Integer) As Boolean
        Using cnSQLServer = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQLServer.Open()
            Using cm = New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnSQLServer)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                ' With the key unique, the count is 0 or 1, and any value above 0 means the row
                ' exists.
                Return CInt(cm.ExecuteScalar()) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Counts how many legajos of the current REGISTRO_CUIT have a period for this concept code.
    ''' For example, two legajos with code 45 return 2, and a code with no rows returns 0.
    ''' </summary>
    Public Shared Function CALCULAR_COUNT_CODIGO(codigo As Integer) As Integer
        Using cnSQLServer = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQLServer.Open()
            Using cm = New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnSQLServer)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                Return CInt(cm.ExecuteScalar())
            End Using
        End Using
    End Function

End Class
