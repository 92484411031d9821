Imports System.Data.SqlClient

''' <summary>
''' Areas of the employer, keyed by REGISTRO_CUIT and CODIGO; each employee names his area in
''' SJ_TABLA_LEGAJOS.CODIGO_AREA. Every query is scoped by the module-level REGISTRO_CUIT.
''' </summary>
Public Class oSJ_TABLA_AREAS
    'Descripcion: Objeto para acceder a la tabla SJ_TABLA_AREAS

    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' Runs on the caller's transaction and fails if SJ_TABLA_AREAS already exists.
        ' REGISTRO_CUIT is declared without NOT NULL, but SQL Server makes primary key columns NOT
        ' NULL, so every row needs both key parts. The same CODIGO may repeat under different
        ' REGISTRO_CUIT values.
        Dim sql As String
        sql = "CREATE TABLE SJ_TABLA_AREAS " + _
              "(REGISTRO_CUIT INT, " + _
              "CODIGO SMALLINT NOT NULL, " + _
              "DESCRIPCION NVARCHAR(40) NOT NULL, " + _
              "F_ALTA DATETIME, " + _
              "F_MODI DATETIME, " + _
              "USUARIO NVARCHAR(30), " + _
              "CONSTRAINT PK_SJ_TABLA_AREAS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, CODIGO))"
        ' The command carries trs as well as its connection because SqlClient refuses to run a
        ' command that lacks the transaction on a connection with one pending.
        Using cmm As New SqlCommand(sql, trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Opens its own connection, so the delete commits on its own.
    ''' </summary>
    Public Shared Sub DELETE(codigo As Short)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' A code with no row deletes nothing and raises no error. This statement touches only
            ' SJ_TABLA_AREAS.
            Using cmm As New SqlCommand("DELETE FROM SJ_TABLA_AREAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmm.Parameters.AddWithValue("@CODIGO", codigo)
                cmm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs on the caller's transaction. A CODIGO already present for this REGISTRO_CUIT fails on
    ''' the primary key, and F_MODI stays NULL until the first UPDATE.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, codigo As Short, ByVal descripcion As String)
        Using cmm As New SqlCommand("INSERT INTO SJ_TABLA_AREAS " +
                                    "(REGISTRO_CUIT, CODIGO, DESCRIPCION, F_ALTA, USUARIO) VALUES " +
                                    "(@REGISTRO_CUIT, @CODIGO, @DESCRIPCION, @F_ALTA, @USUARIO)", trs.Connection, trs)

            cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmm.Parameters.AddWithValue("@CODIGO", codigo)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            ' F_ALTA keeps both date and time, while UPDATE's F_MODI keeps only the date.
            cmm.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' An unknown codigo matches no row and raises no error. F_ALTA keeps the value INSERT gave it.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, codigo As Short, ByVal descripcion As String)
        Using cmm As New SqlCommand("UPDATE SJ_TABLA_AREAS SET DESCRIPCION = @DESCRIPCION, F_MODI = @F_MODI, USUARIO = @USUARIO " +
                                    "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", trs.Connection, trs)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            ' Date.Today is midnight of the current day, so a change made at 15:30 is stored as
            ' 00:00 of that day.
            cmm.Parameters.AddWithValue("@F_MODI", Date.Today)
            cmm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmm.Parameters.AddWithValue("@CODIGO", codigo)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs on its own connection outside any transaction. Another session can add the same code
    ''' between this check and a later INSERT, and the primary key then rejects the second row.
    ''' </summary>
    Public Shared Function EXISTE(codigo As Short) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_AREAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmm.Parameters.AddWithValue("@CODIGO", codigo)
                ' COUNT(*) always yields one row, so ExecuteScalar is never Nothing here. Because
                ' of the primary key, the count is only 0 or 1.
                Return CLng(cmm.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' When no row matches, ExecuteScalar returns Nothing and CStr keeps it as Nothing.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(codigo As Short) As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("SELECT DESCRIPCION FROM SJ_TABLA_AREAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmm.Parameters.AddWithValue("@CODIGO", codigo)
                ' DESCRIPCION is NOT NULL, so a matching row never hands DBNull to CStr.
                Return CStr(cmm.ExecuteScalar)
            End Using
        End Using
    End Function
End Class
