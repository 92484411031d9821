' Stores per-settlement concept settings in four SQL Server tables, with one class per table. Each
' class exposes the same shared methods: CREATE builds the table, EXISTE checks for a row, and
' INSERT, UPDATE and DELETE change one row. All four tables share a five-column primary key of
' REGISTRO_CUIT, ANIO, MES, LIQUIDACION and CODIGO, and differ only in their value column: a MONEY
' price, a REAL percentage, a MONEY amount or a BIT include flag. REGISTRO_CUIT, USUARIO and the
' connection string are not passed in but read from the imported module, so each keyed call acts
' only within the current REGISTRO_CUIT. Apart from CREATE's optional transaction, each method
' opens, uses and closes its own connection.
Imports System.Data.SqlClient
Imports GalteMex.Module1

''' <summary>
''' SJ_LIQUIDACIONES_CONCEPTOS_PRECIO
''' </summary>
Public Class oSJ_LIQUIDACIONES_CONCEPTOS_PRECIO
    ''' <summary>
    ''' Returns every row of the table with no WHERE clause, so unlike the keyed methods below it is
    ''' not limited to the current REGISTRO_CUIT. Being a public shared field rather than a
    ''' constant, it can be reassigned, and the change applies for every user of the class.
    ''' </summary>
    Public Shared SELECT_COMMAND As String = "SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_PRECIO"

    ''' <summary>
    ''' Creates the table and raises a SqlException if it already exists, since the statement has no
    ''' existence check. Pass Nothing to run on a fresh connection, or pass a transaction to have
    ''' the creation commit or roll back with it.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' The clustered key is ordered REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO, so rows of
        ' one registro and period sit together. F_MODI stays NULL until UPDATE writes it.
        Dim SQL As String = "CREATE TABLE SJ_LIQUIDACIONES_CONCEPTOS_PRECIO (REGISTRO_CUIT INT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, LIQUIDACION SMALLINT NOT NULL, CODIGO INT NOT NULL,  DESCRIPCION NVARCHAR(40), PRECIO MONEY, COMENTARIOS NVARCHAR(255), F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(40), CONSTRAINT PK_SJ_LIQUIDACIONES_CONCEPTOS_PRECIO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO))"
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' When trs is given, the command must use trs.Connection, because SqlClient rejects a
            ' command whose transaction belongs to a different connection. The cnn opened above
            ' then goes unused and is closed by its Using block.
            Using cmd As New SqlClient.SqlCommand(SQL, If(trs Is Nothing, cnn, trs.Connection), trs)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Looks up one row by the full primary key. Because the key is unique the count can only be 0
    ''' or 1, so True means exactly one row exists.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_CONCEPTOS_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                ' REGISTRO_CUIT is read from the module-level value at call time, so the same
                ' arguments can give a different answer after that value changes.
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                ' ExecuteScalar returns the single COUNT(*) value as an Object; CInt converts it,
                ' and any count above zero yields True.
                Return CInt(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Adds one row. A row with the same five key values raises a primary-key violation
    ''' SqlException, so a caller that may repeat a key checks EXISTE first or calls UPDATE instead.
    ''' </summary>
    Public Shared Sub INSERT(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal descripcion As String, ByVal precio As Decimal, ByVal comentarios As String)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_LIQUIDACIONES_CONCEPTOS_PRECIO (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, PRECIO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @PRECIO, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                ' DESCRIPCION is NVARCHAR(40) and COMENTARIOS is NVARCHAR(255). Under SQL Server's
                ' default settings a longer string makes the whole insert fail with a truncation
                ' error instead of being cut.
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                ' PRECIO is a MONEY column, which keeps four decimal places, so a Decimal such as
                ' 10.12345 is stored with only four of its fractional digits.
                cmd.Parameters.AddWithValue("@PRECIO", precio)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' F_ALTA takes the client machine's local clock through Now, not the server's
                ' time. F_MODI is left out of the column list and stays NULL.
                cmd.Parameters.AddWithValue("@F_ALTA", Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Rewrites the value columns of the row that matches the key. If no row matches, zero rows
    ''' change and no error is raised, so an update for a missing key has no effect.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal descripcion As String, ByVal precio As Decimal, ByVal comentarios As String)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_PRECIO SET DESCRIPCION = @DESCRIPCION, PRECIO = @PRECIO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                ' SqlClient binds parameters by name, so adding the SET values before the key
                ' values does not change which row is updated.
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmd.Parameters.AddWithValue("@PRECIO", precio)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' F_MODI records the client's local time of this change while F_ALTA keeps its
                ' original value. USUARIO is overwritten, so the row keeps only the last user who
                ' changed it.
                cmd.Parameters.AddWithValue("@F_MODI", Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Removes the single row matching the key within the current REGISTRO_CUIT, and a missing row
    ''' is not an error. T-SQL accepts DELETE without FROM.
    ''' </summary>
    Public Shared Sub DELETE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("DELETE SJ_LIQUIDACIONES_CONCEPTOS_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class

''' <summary>
''' SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE
''' </summary>
Public Class oSJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE
    ''' <summary>
    ''' Unfiltered query over the percentage table, covering every REGISTRO_CUIT, like the price
    ''' table's field.
    ''' </summary>
    Public Shared SELECT_COMMAND As String = "SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE"

    ''' <summary>
    ''' Follows the same creation pattern as the price table, including the trs.Connection rule for
    ''' transactions.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' PORCENTAJE is REAL, a single-precision float, unlike the MONEY columns of the price and
        ' amount tables.
        Dim SQL As String = "CREATE TABLE SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE (REGISTRO_CUIT INT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, LIQUIDACION SMALLINT NOT NULL, CODIGO INT NOT NULL,  DESCRIPCION NVARCHAR(40), PORCENTAJE REAL, COMENTARIOS NVARCHAR(255), F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(40), CONSTRAINT PK_SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO))"
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand(SQL, If(trs Is Nothing, cnn, trs.Connection), trs)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when the percentage row for this key exists under the current REGISTRO_CUIT;
    ''' the count is 0 or 1 because the key is unique.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Return CInt(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Duplicate keys raise a primary-key violation here too, and F_ALTA is stamped with the
    ''' client's local time.
    ''' </summary>
    Public Shared Sub INSERT(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal descripcion As String, ByVal porcentaje As Decimal, ByVal comentarios As String)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, PORCENTAJE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @PORCENTAJE, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                ' porcentaje is a Decimal but the column is REAL, so SQL Server converts it on
                ' write. A value such as 12.345 is kept as the nearest single-precision number, so
                ' comparing the value read back for equality with the original Decimal can fail.
                cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_ALTA", Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Overwrites description, percentage, comments and user for the matching key; zero matching
    ''' rows is silent.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal descripcion As String, ByVal porcentaje As Decimal, ByVal comentarios As String)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE SET DESCRIPCION = @DESCRIPCION, PORCENTAJE = @PORCENTAJE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                ' The same Decimal-to-REAL conversion applies here as in INSERT.
                cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_MODI", Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the percentage row for the key under the current REGISTRO_CUIT; nothing happens if
    ''' it is absent.
    ''' </summary>
    Public Shared Sub DELETE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("DELETE SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class

''' <summary>
''' SJ_LIQUIDACIONES_CONCEPTOS_MONTO
''' </summary>
Public Class oSJ_LIQUIDACIONES_CONCEPTOS_MONTO
    ''' <summary>
    ''' Unfiltered query over the amount table, not limited to the current REGISTRO_CUIT.
    ''' </summary>
    Public Shared SELECT_COMMAND As String = "SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_MONTO"

    ''' <summary>
    ''' Same creation pattern as the other tables; a second call fails because the table already
    ''' exists.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' MONTO uses MONEY, the same column type as PRECIO, so amounts keep four decimal places.
        Dim SQL As String = "CREATE TABLE SJ_LIQUIDACIONES_CONCEPTOS_MONTO (REGISTRO_CUIT INT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, LIQUIDACION SMALLINT NOT NULL, CODIGO INT NOT NULL,  DESCRIPCION NVARCHAR(40), MONTO MONEY, COMENTARIOS NVARCHAR(255), F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(40), CONSTRAINT PK_SJ_LIQUIDACIONES_CONCEPTOS_MONTO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO))"
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand(SQL, If(trs Is Nothing, cnn, trs.Connection), trs)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when an amount row exists for the five-part key; the count is at most 1.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_CONCEPTOS_MONTO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Return CInt(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' MONEY holds roughly plus or minus 922 trillion, so a larger Decimal monto makes the insert
    ''' fail with an overflow. A repeated key fails with a primary-key violation.
    ''' </summary>
    Public Shared Sub INSERT(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal descripcion As String, ByVal monto As Decimal, ByVal comentarios As String)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_LIQUIDACIONES_CONCEPTOS_MONTO (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, MONTO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @MONTO, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                ' Fractional digits beyond the fourth are lost when the Decimal is stored in the
                ' MONEY column.
                cmd.Parameters.AddWithValue("@MONTO", monto)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_ALTA", Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Replaces the amount row's value columns and sets F_MODI; an unknown key updates nothing and
    ''' raises no error.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal descripcion As String, ByVal monto As Decimal, ByVal comentarios As String)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_MONTO SET DESCRIPCION = @DESCRIPCION, MONTO = @MONTO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmd.Parameters.AddWithValue("@MONTO", monto)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' Only F_MODI is stamped on update, so F_ALTA keeps the time of the original
                ' insert.
                cmd.Parameters.AddWithValue("@F_MODI", Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the amount row for the key; a missing row is silently ignored.
    ''' </summary>
    Public Shared Sub DELETE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("DELETE SJ_LIQUIDACIONES_CONCEPTOS_MONTO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class

''' <summary>
''' SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR
''' </summary>
Public Class oSJ_LIQUIDACIONES_CONCEPTOS_INCLUIR
    ''' <summary>
    ''' Unfiltered query over the include-flag table, across all REGISTRO_CUIT values.
    ''' </summary>
    Public Shared SELECT_COMMAND As String = "SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR"

    ''' <summary>
    ''' Same creation pattern as the other three tables, joining the given transaction when trs is
    ''' not Nothing.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' INCLUIR is a nullable BIT. Rows written through INSERT always set it, because the
        ' Boolean argument cannot be Nothing.
        Dim SQL As String = "CREATE TABLE SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR (REGISTRO_CUIT INT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, LIQUIDACION SMALLINT NOT NULL, CODIGO INT NOT NULL,  DESCRIPCION NVARCHAR(40), INCLUIR BIT, COMENTARIOS NVARCHAR(255), F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(40), CONSTRAINT PK_SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO))"
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand(SQL, If(trs Is Nothing, cnn, trs.Connection), trs)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when a flag row exists for the key, whatever its INCLUIR value. A row holding
    ''' False still counts as existing.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Return CInt(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' AddWithValue maps the Boolean to a BIT parameter, so True is stored as 1 and False as 0. A
    ''' repeated key raises a primary-key violation.
    ''' </summary>
    Public Shared Sub INSERT(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal descripcion As String, ByVal incluir As Boolean, ByVal comentarios As String)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, INCLUIR, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @INCLUIR, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmd.Parameters.AddWithValue("@INCLUIR", incluir)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_ALTA", Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Sets the include flag and the other value columns for the key; when no row matches, the call
    ''' changes nothing.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal descripcion As String, ByVal incluir As Boolean, ByVal comentarios As String)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR SET DESCRIPCION = @DESCRIPCION, INCLUIR = @INCLUIR, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                ' Writes False explicitly as 0, which is distinct from the NULL a row would hold
                ' if INCLUIR were never set.
                cmd.Parameters.AddWithValue("@INCLUIR", incluir)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_MODI", Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the flag row for the key under the current REGISTRO_CUIT; absence is not an error.
    ''' </summary>
    Public Shared Sub DELETE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("DELETE SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
