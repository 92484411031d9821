' Maintains rows of SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD, which has the same five-column key as the
' ACTIVO table but stores a FLOAT CANTIDAD beside the description and comments. CREATE can run
' inside a caller's transaction or on its own connection. EXISTE, INSERT, UPDATE and DELETE each
' open a fresh connection from CADENA_CONEXION_SQLSERVER and commit independently. Keyed
' statements read REGISTRO_CUIT and USUARIO from shared state at call time. INSERT stamps F_ALTA
' and UPDATE stamps F_MODI, both from the client clock.
Imports System.Data.SqlClient

Public Class oSJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD

    ''' <summary>
    ''' Unfiltered query over every row and column, including other REGISTRO_CUIT values.
    ''' </summary>
    Public Shared SELECT_COMMAND As String = "SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD"

    ''' <summary>
    ''' Accepts Nothing for trs. A connection is opened first in either case. When trs is given, the
    ''' command runs on trs.Connection inside trs, so the table is created as part of that
    ''' transaction and disappears on its rollback. When trs is Nothing, the command runs on the new
    ''' connection and commits on its own.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sSQL As String = "CREATE TABLE SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD (REGISTRO_CUIT INT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, LIQUIDACION SMALLINT NOT NULL, CODIGO INT NOT NULL, " & _
                                " DESCRIPCION NVARCHAR(40), CANTIDAD FLOAT, COMENTARIOS NVARCHAR(255), F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(40), " & _
                                "CONSTRAINT PK_SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO))"
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' The If picks the connection. SqlCommand accepts Nothing as the transaction argument
            ' and then runs the command without enlisting it.
            Using trsdb As SqlCommand = New SqlCommand(sSQL, If(trs IsNot Nothing, trs.Connection, cnn), trs)
                trsdb.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Looks up the full primary key, so the count is 0 or 1. Returning from inside both Using
    ''' blocks still disposes the command and closes the connection.
    ''' </summary>
    Public Shared Function EXISTE(anio As Short, mes As Short, liquidacion As Short, codigo As Integer) As Boolean

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                trsdb.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                trsdb.Parameters.AddWithValue("@ANIO", anio)
                trsdb.Parameters.AddWithValue("@MES", mes)
                trsdb.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                trsdb.Parameters.AddWithValue("@CODIGO", codigo)
                ' COUNT(*) yields an int, so CInt converts it without loss.
                Return CInt(trsdb.ExecuteScalar()) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The Decimal cantidad is sent as a decimal parameter, which the server converts to the FLOAT
    ''' column. A descripcion over 40 or comentarios over 255 characters fails with a truncation
    ''' error, and an existing key fails on the primary key.
    ''' </summary>
    Public Shared Sub INSERT(anio As Short, mes As Short, liquidacion As Short, codigo As Integer, descripcion As String,
                             cantidad As Decimal, comentarios As String)
        ' F_MODI is not listed, so new rows start with it NULL.
        Dim sSQL As String = "INSERT INTO SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)"
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand(sSQL, cnn)
                trsdb.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                trsdb.Parameters.AddWithValue("@ANIO", anio)
                trsdb.Parameters.AddWithValue("@MES", mes)
                trsdb.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                trsdb.Parameters.AddWithValue("@CODIGO", codigo)
                trsdb.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                trsdb.Parameters.AddWithValue("@CANTIDAD", cantidad)
                trsdb.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' Local client time, not the server's.
                trsdb.Parameters.AddWithValue("@F_ALTA", Date.Now)
                trsdb.Parameters.AddWithValue("@USUARIO", USUARIO)
                trsdb.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Overwrites DESCRIPCION, CANTIDAD and COMENTARIOS for one key and replaces USUARIO with the
    ''' current user, so the row records only the last editor; F_ALTA is untouched. No matching row
    ''' means zero rows updated and no error.
    ''' </summary>
    Public Shared Sub UPDATE(anio As Short, mes As Short, liquidacion As Short, codigo As Integer, descripcion As String,
                              cantidad As Decimal, comentarios As String)
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD SET DESCRIPCION = @DESCRIPCION, CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO =  @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                ' Named parameters bind regardless of the order they are added.
                trsdb.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                trsdb.Parameters.AddWithValue("@CANTIDAD", cantidad)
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
    ''' Deletes the single row with this key, if there is one. A missing key is not an error, and
    ''' the affected-row count is ignored.
    ''' </summary>
    Public Shared Sub DELETE(anio As Short, mes As Short, liquidacion As Short, codigo As Integer)
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand("DELETE SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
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
