' Manages fixed prices per REGISTRO_CUIT, legajo and concept code in
' SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO. CREATE, INSERT and UPDATE take the caller's
' SqlTransaction and run on its connection, so nothing they write is permanent until the caller
' commits. DELETE, EXISTE and CALCULAR_COUNT_CODIGO work on separate connections built from
' CADENA_CONEXION_SQLSERVER. Each statement is restricted by the shared REGISTRO_CUIT value, and
' the writes store the shared USUARIO value. The SQL constant returns price rows together with the
' names of their concept, legajo, category, situation and area.
Imports System.Data.SqlClient

Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO
    ''' <summary>
    ''' LEFT JOINs mean an orphaned price row is still listed, with NULL text columns. The area join
    ''' also matches REGISTRO_CUIT, while category and situation join by code only. The result has
    ''' no filter, so it spans every REGISTRO_CUIT.
    ''' </summary>
    Public Const SQL = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION"

    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' PRECIO is float and NOT NULL. The clustered primary key on the three identifying columns
        ' means a legajo has at most one price per concept within a REGISTRO_CUIT.
        Dim SQL As String = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO( REGISTRO_CUIT INT NOT NULL, LEGAJO BIGINT NOT NULL, CODIGO int NOT NULL, PRECIO float NOT NULL, COMENTARIOS NVARCHAR(255) NULL, F_ALTA DATETIME NOT NULL, F_MODI DATETIME NULL, USUARIO NVARCHAR(40) NULL, CONSTRAINT PK_LEGAJOS_CONCEPTOS_FIJOS_PRECIO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, CODIGO))"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Fails with a key violation if the REGISTRO_CUIT, legajo and codigo row already exists, which
    ''' also leaves the caller's transaction to be rolled back or handled.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal legajo As Int64, ByVal codigo As Integer, ByVal precio As Decimal, ByVal comentarios As String)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO (REGISTRO_CUIT, LEGAJO, CODIGO, PRECIO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @CODIGO, @PRECIO, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@PRECIO", precio)
            ' When comentarios is Nothing the parameter counts as not supplied and the INSERT
            ' fails. Pass DBNull.Value to store NULL in the nullable COMENTARIOS column.
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_ALTA", DateTime.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Overwrites PRECIO, COMENTARIOS and USUARIO and stamps F_MODI with the current local time. A
    ''' key with no row affects zero rows and does not raise an error.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal legajo As Int64, ByVal codigo As Integer, ByVal precio As Decimal, ByVal comentarios As String)
        Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO SET PRECIO = @PRECIO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@PRECIO", precio)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_MODI", DateTime.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Commits immediately on its own connection, independent of any transaction used with INSERT
    ''' or UPDATE.
    ''' </summary>
    Public Shared Sub DELETE(ByVal legajo As Int64, ByVal codigo As Integer)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function EXISTE(ByVal legajo As Int64, ByVal codigo As Integer) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            ' Runs on a fresh connection, so it does not take part in an open transaction from
            ' INSERT or UPDATE.
            cnn.Open()
            Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            ' The COUNT result is at most 1 because of the primary key, and VB turns it into
            ' Boolean: 0 gives False and 1 gives True.
            Return cmd.ExecuteScalar
        End Using
    End Function

    ''' <summary>
    ''' Totals the rows for this code across all legajos of the current REGISTRO_CUIT. For example,
    ''' four legajos priced under code 20 return 4.
    ''' </summary>
    Public Shared Function CALCULAR_COUNT_CODIGO(ByVal codigo As Integer) As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                ' COUNT always returns one row, so ExecuteScalar gives a number even when nothing
                ' matches, and the result is 0.
                Return cmd.ExecuteScalar
            End Using

        End Using
    End Function

End Class
