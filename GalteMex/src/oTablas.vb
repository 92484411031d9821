' Data-access classes for four SQL Server tables used when building liquidaciones. Each class
' exposes shared methods to create its table and to insert, update, delete and query rows, and
' keeps no instance state. Methods that take a SqlTransaction run on its connection, so several
' changes (a table's creation plus its seed rows, for example) commit or roll back together.
' Queries and some writes instead open their own connection from CADENA_CONEXION_SQLSERVER and
' commit at once. Most statements key or filter rows by REGISTRO_CUIT; inserts record USUARIO and
' F_ALTA, and updates of a table's own rows record USUARIO and F_MODI.
Imports System.Data.SqlClient

''' <summary>
''' Groups are keyed by name within each REGISTRO_CUIT, so the description itself is what UPDATE and
''' DELETE match and what SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION stores in GRUPO_LEGAJOS.
''' </summary>
Public Class oSJ_TABLA_GRUPOS_LIQUIDACION
    'Descripcion: Objeto para acceder a la tabla SJ_TABLA_GRUPOS_LIQUIDACION
    'Nueva tabla que permite definir grupos que se van a usar al confeccionar la liquidacion. Por ej: TODOS, O BIEN NOMINA A, B, F, etc.

    Public Const SQL As String = "SELECT * FROM SJ_TABLA_GRUPOS_LIQUIDACION"

    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim consulta As String
        consulta = "CREATE TABLE SJ_TABLA_GRUPOS_LIQUIDACION " + _
              "(REGISTRO_CUIT INT, " + _
              "DESCRIPCION NVARCHAR(40) NOT NULL, " + _
              "F_ALTA DATETIME, " + _
              "F_MODI DATETIME, " + _
              "USUARIO NVARCHAR(30), " + _
              "CONSTRAINT PK_SJ_TABLA_GRUPOS_LIQUIDACION PRIMARY KEY CLUSTERED (REGISTRO_CUIT, DESCRIPCION))"
        Using cmm As New SqlCommand(consulta, trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' REGISTRO_CUIT and USUARIO come from the current session values, not from parameters.
    ''' Inserting a name that already exists for this REGISTRO_CUIT throws a primary-key violation,
    ''' leaving trs for the caller to roll back.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, descripcion As String)
        Using cmm As New SqlCommand("INSERT INTO SJ_TABLA_GRUPOS_LIQUIDACION " +
                                    "(REGISTRO_CUIT, DESCRIPCION, F_ALTA, USUARIO) VALUES " +
                                    "(@REGISTRO_CUIT, @DESCRIPCION, @F_ALTA, @USUARIO)", trs.Connection, trs)

            cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmm.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmm.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Renames the group, then rewrites GRUPO_LEGAJOS in the assignment table from the old name to
    ''' the new one. Both statements use trs, so the rename and the reassignment commit or roll back
    ''' together. If nueva_descripcion already exists, the first statement fails before any
    ''' assignment changes.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, descripcion As String, nueva_descripcion As String)
        Using cmm As New SqlCommand("UPDATE SJ_TABLA_GRUPOS_LIQUIDACION SET DESCRIPCION = @NUEVA_DESCRIPCION, F_MODI = @F_MODI, USUARIO = @USUARIO " +
                                    "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND DESCRIPCION = @DESCRIPCION", trs.Connection, trs)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmm.Parameters.AddWithValue("@NUEVA_DESCRIPCION", nueva_descripcion)
            ' F_MODI gets Date.Today, a date at midnight, while INSERT stores Date.Now with the
            ' time.
            cmm.Parameters.AddWithValue("@F_MODI", Date.Today)
            cmm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmm.ExecuteNonQuery()
        End Using
        ' No USUARIO or F_MODI is stamped on assignment rows. For example, renaming NOMINA A to
        ' NOMINA B moves every assignment of this registry from the first value to the second.
        Using cmm As New SqlCommand("UPDATE SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION SET GRUPO_LEGAJOS = @NUEVO_GRUPO " +
                                    "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND GRUPO_LEGAJOS = @GRUPO_LEGAJOS", trs.Connection, trs)
            cmm.Parameters.AddWithValue("@GRUPO_LEGAJOS", descripcion)
            cmm.Parameters.AddWithValue("@NUEVO_GRUPO", nueva_descripcion)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Both deletes share trs, so a rollback restores the group and its assignments together.
    ''' Deleting an unknown name affects zero rows without error.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal descripcion As String)
        'Primero elimina de la tabla de grupos definidos por legajo ...
        Using cmm As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND GRUPO_LEGAJOS = @GRUPO_LEGAJOS", trs.Connection, trs)
            cmm.Parameters.AddWithValue("@GRUPO_LEGAJOS", descripcion)
            cmm.ExecuteNonQuery()
        End Using

        Using cmm As New SqlCommand("DELETE FROM SJ_TABLA_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND DESCRIPCION = @DESCRIPCION", trs.Connection, trs)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Opens its own connection outside any transaction, so rows from a transaction that has not
    ''' committed are not counted. Returns True when the count for this REGISTRO_CUIT and name is
    ''' one or more.
    ''' </summary>
    Public Shared Function EXISTE(descripcion As String) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND DESCRIPCION = @DESCRIPCION", cnn)
                cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                Return If(CLng(cmm.ExecuteScalar) > 0, True, False)
            End Using
        End Using
    End Function

    Public Shared Sub INICIALIZA(trs As SqlTransaction)
        INSERT(trs, "TODOS")
    End Sub

End Class


''' <summary>
''' Rows are keyed by a caller-supplied CODIGO within each REGISTRO_CUIT, so callers choose the code
''' and can test it with EXISTE before INSERT.
''' </summary>
Public Class oSJ_TABLA_LISTAS_ACREDITACION
    'Descripcion: Objeto para acceder a la tabla SJ_TABLA_LISTAS_ACREDITACION
    'Contiene los "Bancos" o "Grupos de Liquidaciones"
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sql As String
        sql = "CREATE TABLE SJ_TABLA_LISTAS_ACREDITACION " + _
              "(REGISTRO_CUIT INT, " + _
              "CODIGO SMALLINT NOT NULL, " + _
              "DESCRIPCION NVARCHAR(40) NOT NULL, " + _
              "F_ALTA DATETIME, " + _
              "F_MODI DATETIME, " + _
              "USUARIO NVARCHAR(30), " + _
              "CONSTRAINT PK_SJ_TABLA_LISTAS_ACREDITACION PRIMARY KEY CLUSTERED (REGISTRO_CUIT, CODIGO))"
        Using cmm As New SqlCommand(sql, trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs on its own connection rather than a transaction, so the delete commits at once and
    ''' cannot be rolled back with other changes. An unknown code affects zero rows without error.
    ''' </summary>
    Public Shared Sub DELETE(codigo As Short)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("DELETE FROM SJ_TABLA_LISTAS_ACREDITACION WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CODIGO = " & CStr(codigo), cnn)
                cmm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The caller supplies codigo; a code already used within this REGISTRO_CUIT throws a
    ''' primary-key violation.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, codigo As Short, ByVal descripcion As String)
        Using cmm As New SqlCommand("INSERT INTO SJ_TABLA_LISTAS_ACREDITACION " +
                                    "(REGISTRO_CUIT, CODIGO, DESCRIPCION, F_ALTA, USUARIO) VALUES " +
                                    "(@REGISTRO_CUIT, @CODIGO, @DESCRIPCION, @F_ALTA, @USUARIO)", trs.Connection, trs)

            cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmm.Parameters.AddWithValue("@CODIGO", codigo)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmm.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Only DESCRIPCION and the audit fields change. codigo selects the row, and an unknown code
    ''' updates nothing without error.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, codigo As Short, ByVal descripcion As String)
        Using cmm As New SqlCommand("UPDATE SJ_TABLA_LISTAS_ACREDITACION SET DESCRIPCION = @DESCRIPCION, F_MODI = @F_MODI, USUARIO = @USUARIO " +
                                    "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CODIGO = " & CStr(codigo), trs.Connection, trs)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmm.Parameters.AddWithValue("@F_MODI", Date.Today)
            cmm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function EXISTE(codigo As Short) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LISTAS_ACREDITACION WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CODIGO = " & CStr(codigo), cnn)
                Dim cant As Long
                cant = CLng(cmm.ExecuteScalar)
                Return If(cant > 0, True, False)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' ExecuteScalar yields Nothing when no row matches, so an unknown code returns Nothing rather
    ''' than a description.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(codigo As Short) As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("SELECT DESCRIPCION FROM SJ_TABLA_LISTAS_ACREDITACION WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CODIGO = " & CStr(codigo), cnn)
                Return CStr(cmm.ExecuteScalar)
            End Using
        End Using
    End Function
End Class

''' <summary>
''' The table has no REGISTRO_CUIT column, so its codes and descriptions are shared by every
''' registry and no method here filters by registry.
''' </summary>
Public Class oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA
    Public Shared SQL As String = "SELECT * FROM SJ_TABLA_SITUACIONES_REVISTA"

    ''' <summary>
    ''' Creates the table and seeds it through INICIALIZA in the same transaction, so a rollback of
    ''' trs leaves neither the table nor its rows.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim consulta As String
        consulta = "CREATE TABLE SJ_TABLA_SITUACIONES_REVISTA " +
              "(CODIGO SMALLINT NOT NULL, " +
              "DESCRIPCION NVARCHAR(30) NOT NULL, " +
              "F_ALTA DATETIME, " +
              "F_MODI DATETIME, " +
              "USUARIO NVARCHAR(30), " +
              "CONSTRAINT PK_SJ_TABLA_SITUACIONES_REVISTA PRIMARY KEY CLUSTERED (CODIGO))"
        Using cmm As New SqlCommand(consulta, trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' Generates the next CODIGO as MAX(CODIGO) + 1 and returns it. With codes 1 to 5 present, the
    ''' new row gets 6; on an empty table MAX yields NULL, so the DBNull branch gives 1.
    ''' </summary>
    Public Shared Function INSERT(trs As SqlTransaction, descripcion As String) As Short
        'Averigua el N° de Clave para cargar el la tabla
        Dim cod As Short
        ' UPDLOCK with HOLDLOCK keeps the lock until trs ends. Another transaction calling INSERT
        ' therefore waits here instead of reading the same maximum and producing a duplicate key.
        Using cmm As New SqlCommand("SELECT MAX(CODIGO) FROM SJ_TABLA_SITUACIONES_REVISTA WITH (UPDLOCK, HOLDLOCK)", trs.Connection, trs)
            Dim dr As SqlDataReader = cmm.ExecuteReader
            If dr.Read Then
                If Not dr(0) Is DBNull.Value Then
                    ' When the maximum is 32767, the sum 32768 does not fit a Short, so CShort
                    ' throws an OverflowException and no row is inserted.
                    cod = CShort(CShort(dr(0)) + 1)
                Else
                    cod = 1
                End If
            Else
                cod = 1
            End If
            ' The reader must be closed before the INSERT runs on the same connection, because a
            ' connection without multiple active result sets allows only one open reader.
            dr.Close()
        End Using
        Using cmm As New SqlCommand("INSERT INTO SJ_TABLA_SITUACIONES_REVISTA " +
                                    "(CODIGO, DESCRIPCION, F_ALTA, USUARIO) VALUES " +
                                    "(@CODIGO, @DESCRIPCION, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmm.Parameters.AddWithValue("@CODIGO", cod)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmm.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmm.ExecuteNonQuery()
        End Using
        Return cod
    End Function

    ''' <summary>
    ''' With a trs, the delete joins that transaction on trs.Connection. With Nothing, it runs on
    ''' the connection opened here and commits immediately.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal codigo As Short)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("DELETE FROM SJ_TABLA_SITUACIONES_REVISTA WHERE CODIGO = " & CStr(codigo), If(trs IsNot Nothing, trs.Connection, cnn), trs)
                cmm.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' trs must not be Nothing, since the command runs on trs.Connection within trs.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal codigo As Short, ByVal descripcion As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("UPDATE SJ_TABLA_SITUACIONES_REVISTA SET DESCRIPCION = @DESCRIPCION, F_MODI = @F_MODI, USUARIO = @USUARIO " +
                                        "WHERE CODIGO = " & CStr(codigo), trs.Connection, trs)
                cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmm.Parameters.AddWithValue("@F_MODI", Date.Today)
                cmm.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmm.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Checked on a fresh connection outside any transaction; True when a row has that code, which
    ''' the primary key limits to one.
    ''' </summary>
    Public Shared Function EXISTE(codigo As Short) As Boolean
        Dim cantidad As Long
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_SITUACIONES_REVISTA WHERE CODIGO = " & CStr(codigo), cnn)
                cantidad = CLng(cmm.ExecuteScalar)
                If cantidad > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' INSERT accepts a repeated description because only CODIGO is the key, so this overload is
    ''' what detects an existing name before inserting it again.
    ''' </summary>
    Public Shared Function EXISTE(descripcion As String) As Boolean
        Dim cantidad As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_SITUACIONES_REVISTA WHERE DESCRIPCION = @DESCRIPCION", cnn)
                cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cantidad = CInt(cmm.ExecuteScalar())
                If cantidad > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns an empty string when no row has that code.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(ByVal codigo As Short) As String
        Dim descripcion As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("SELECT DESCRIPCION FROM SJ_TABLA_SITUACIONES_REVISTA WHERE CODIGO = " & CStr(codigo), cnn)
                Dim dr As SqlDataReader = cmm.ExecuteReader
                If dr.Read Then
                    descripcion = dr.Item("descripcion").ToString
                Else
                    descripcion = ""
                End If
            End Using
        End Using
        Return descripcion
    End Function
    ''' <summary>
    ''' Returns -32768, the smallest Short, when no row has that description; INSERT never generates
    ''' this code, since its codes start at 1 and increase. If several rows share the description,
    ''' the first one read is returned.
    ''' </summary>
    Public Shared Function SELECT_CODIGO(ByVal descripcion As String) As Short
        Dim codigo As Short
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("SELECT CODIGO FROM SJ_TABLA_SITUACIONES_REVISTA WHERE DESCRIPCION = @DESCRIPCION", cnn)
                cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                Dim dr As SqlDataReader = cmm.ExecuteReader
                If dr.Read Then
                    codigo = CShort(dr.Item("CODIGO"))
                Else
                    codigo = -32768
                End If
                dr.Close()
            End Using
        End Using
        Return codigo
    End Function


    ''' <summary>
    ''' Clears every row, then inserts the five standard situations in order. Because the table is
    ''' empty within trs, they receive codes 1 to 5, from TEMPORARIO as 1 to PERMANENTE DISCONTINUO
    ''' as 5.
    ''' </summary>
    Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
        Using cmm As New SqlCommand("DELETE FROM SJ_TABLA_SITUACIONES_REVISTA", trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using

        INSERT(trs, "TEMPORARIO")
        INSERT(trs, "PERMANENTE")
        INSERT(trs, "A DESTAJO")
        INSERT(trs, "JORNAL")
        INSERT(trs, "PERMANENTE DISCONTINUO")
    End Sub

    ''' <summary>
    ''' Same delete as the start of INICIALIZA, but without reseeding, so the table is left empty
    ''' and the next INSERT restarts at code 1.
    ''' </summary>
    Public Shared Sub DELETE_ALL(trs As SqlTransaction)
        Using cmm As New SqlCommand("DELETE FROM SJ_TABLA_SITUACIONES_REVISTA", trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

End Class

''' <summary>
''' Holds one row per concept code within a liquidation identified by REGISTRO_CUIT, ANIO, MES and
''' LIQUIDACION. Apart from CREATE, the methods open their own connection, so each write commits by
''' itself.
''' </summary>
Public Class oSJ_LIQUIDACIONES_CONCEPTOS_VALIDO
    Public Shared SELECT_COMMAND As String = "SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_VALIDO"
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String
        sql = "CREATE TABLE SJ_LIQUIDACIONES_CONCEPTOS_VALIDO " +
              "(REGISTRO_CUIT INT NOT NULL, " +
              "ANIO SMALLINT NOT NULL, " +
              "MES SMALLINT NOT NULL, " +
              "LIQUIDACION SMALLINT NOT NULL, " +
              "CODIGO INT NOT NULL, " +
              " DESCRIPCION NVARCHAR(40), " +
              "COMENTARIOS NVARCHAR(255), " +
              "F_ALTA DATETIME, " +
              "F_MODI DATETIME, " +
              "USUARIO NVARCHAR(40), " +
              "CONSTRAINT PK_SJ_LIQUIDACIONES_CONCEPTOS_VALIDO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO))"
        Using cmm As New SqlCommand(sql, trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' If a row with the same five key values already exists, this throws a primary-key violation;
    ''' calling EXISTE with the same arguments tells whether to call INSERT or UPDATE.
    ''' </summary>
    Public Shared Sub INSERT(ByVal anio As Short, mes As Short, liquidacion As Short, codigo As Integer, descripcion As String, comentarios As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("INSERT INTO SJ_LIQUIDACIONES_CONCEPTOS_VALIDO " +
                                    "(REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, COMENTARIOS, F_ALTA, USUARIO) VALUES " +
                                    "(@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)
                cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmm.Parameters.AddWithValue("@ANIO", anio)
                cmm.Parameters.AddWithValue("@MES", mes)
                cmm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmm.Parameters.AddWithValue("@CODIGO", codigo)
                cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmm.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmm.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmm.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' The WHERE clause uses the same five values as the primary key, so at most one row changes.
    ''' F_MODI here is Date.Now with the time, unlike the other tables' UPDATE methods, which store
    ''' Date.Today.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal anio As Short, mes As Short, liquidacion As Short, codigo As Integer, descripcion As String, comentarios As String)
        Dim where As String
        where = "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO =  " & CStr(anio) & " AND MES = " & CStr(mes) & " AND LIQUIDACION = " & CStr(liquidacion) & " AND CODIGO = " & CStr(codigo)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_VALIDO SET DESCRIPCION = @DESCRIPCION, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO " + where, cnn)
                cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmm.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmm.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The count can only be 0 or 1 because the filter covers the whole primary key, so the result
    ''' is True exactly when that row exists.
    ''' </summary>
    Public Shared Function EXISTE(anio As Short, mes As Short, liquidacion As Short, codigo As Integer) As Boolean
        Dim cant As Long
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Using cmm As New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_CONCEPTOS_VALIDO " +
               "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & CStr(anio) & " AND MES = " & CStr(mes) & " AND LIQUIDACION = " & CStr(liquidacion) & " AND CODIGO = " & CStr(codigo), cnn)
                cnn.Open()
                cant = CLng(cmm.ExecuteScalar())
            End Using
        End Using
        Return cant > 0
    End Function

    ''' <summary>
    ''' Removes at most one row, the one with this exact key; a missing row is not an error.
    ''' </summary>
    Public Shared Sub DELETE(ByVal anio As Short, mes As Short, liquidacion As Short, codigo As Integer)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("DELETE SJ_LIQUIDACIONES_CONCEPTOS_VALIDO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & CStr(anio) & " AND MES = " & CStr(mes) & " AND LIQUIDACION = " & CStr(liquidacion) & " AND CODIGO = " & CStr(codigo), cnn)
                cmm.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
