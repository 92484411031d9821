' Keeps one valid/not-valid flag and a comment for each combination of REGISTRO_CUIT, legajo and
' concept code in SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO. CREATE, INSERT and UPDATE run on a
' SqlTransaction the caller owns. DELETE, EXISTE and CALCULAR_COUNT_CODIGO each open and close
' their own connection. Every statement uses the REGISTRO_CUIT value in scope rather than a
' parameter, so a call only reaches rows of that REGISTRO_CUIT. Because the key forbids
' duplicates, a caller picks INSERT for a new pair and UPDATE for an existing one, and EXISTE
' tells which applies.
Option Strict On
Option Explicit On

Imports GalteMex.Module1
Imports System.Data
Imports System.Data.SqlClient
Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO
    ''' <summary>
    ''' Every join is LEFT, so a flag row still appears when its concept, legajo, category, area or
    ''' situation is missing, with those description columns NULL. The area is matched on both
    ''' REGISTRO_CUIT and the legajo's area code, while category and situation match by code only.
    ''' The text has no WHERE clause, so on its own it returns rows for every REGISTRO_CUIT.
    ''' </summary>
    Public Const SQL As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, " &
    "SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " &
    "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, " &
    "SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " &
    "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO " &
    "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO " &
    "LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO " &
    "LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " &
    "LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " &
    "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION"
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String
        ' The clustered primary key on (REGISTRO_CUIT, LEGAJO, CODIGO) allows one row per legajo
        ' and concept, so a second INSERT for the same pair raises a SqlException.
        sql = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO( REGISTRO_CUIT INT NOT NULL, LEGAJO BIGINT NOT NULL, CODIGO int NOT NULL, VALIDO BIT NOT NULL, " &
               "COMENTARIOS NVARCHAR(255) NULL, F_ALTA DATETIME NOT NULL, " &
               "F_MODI DATETIME NULL, USUARIO NVARCHAR(40) NULL, " &
               "CONSTRAINT PK_LEGAJOS_CONCEPTOS_FIJOS_VALIDO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, CODIGO))"
        ' Runs on the transaction's connection, so the table persists only if the caller commits.
        Using cmTabla = New SqlCommand(sql, trs.Connection, trs)
            cmTabla.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' F_MODI is left NULL here and is first set by UPDATE.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, legajo As Long, codigo As Integer, valido As Boolean, comentarios As String)
        Using cm As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VAlIDO (REGISTRO_CUIT, LEGAJO, CODIGO, VAlIDO, COMENTARIOS, F_ALTA, USUARIO)" &
                                             " VALUES (@REGISTRO_CUIT, @LEGAJO, @CODIGO, @VAlIDO, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cm.Parameters.AddWithValue("@LEGAJO", legajo)
            cm.Parameters.AddWithValue("@CODIGO", codigo)
            cm.Parameters.AddWithValue("@VAlIDO", valido)
            cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' F_ALTA comes from this machine's clock, not the database server's.
            cm.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cm.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Replaces the flag, the comment and USUARIO and stamps F_MODI, keeping F_ALTA. If no row
    ''' matches the three key values, nothing changes and no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, legajo As Long, codigo As Integer, valido As Boolean, comentarios As String)
        Using cm As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VAlIDO SET VAlIDO = @VAlIDO, " &
                                             "COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
            cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cm.Parameters.AddWithValue("@LEGAJO", legajo)
            cm.Parameters.AddWithValue("@CODIGO", codigo)
            cm.Parameters.AddWithValue("@VAlIDO", valido)
            cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cm.Parameters.AddWithValue("@F_MODI", Date.Now)
            cm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cm.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Uses a fresh connection outside any transaction, so the delete takes effect at once and is
    ''' not rolled back with INSERT or UPDATE work. Deleting a missing row does nothing.
    ''' </summary>
    Public Shared Sub DELETE(legajo As Long, codigo As Integer)
        Using cnSQLServer = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQLServer.Open()
            Using cm = New SqlClient.SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VAlIDO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnSQLServer)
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
            Dim cmTabla As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VAlIDO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnSQLServer)
            cmTabla.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmTabla.Parameters.AddWithValue("@LEGAJO", legajo)
            cmTabla.Parameters.AddWithValue("@CODIGO", codigo)
            ' The primary key limits COUNT(*) to 0 or 1, and CBool turns 0 into False and any
            ' other count into True.
            EXISTE = CBool(cmTabla.ExecuteScalar())
        End Using
    End Function
    ''' <summary>
    ''' Counts the legajos of the current REGISTRO_CUIT that carry this code. For example, three
    ''' legajos with code 120 give 3, and an unused code gives 0.
    ''' </summary>
    Public Shared Function CALCULAR_COUNT_CODIGO(codigo As Integer) As Integer
        Using cnSQLServer = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQLServer.Open()
            Using cm = New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VAlIDO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnSQLServer)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                Return CInt(cm.ExecuteScalar())
            End Using
        End Using
    End Function
End Class
