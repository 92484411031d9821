Imports System.Data.SqlClient

''' <summary>
''' Journal entries (header). REGISTRO is numbered per tax ID and fiscal year; NUMERO is the entry
''' number shown to the user, chosen by the caller. Every query is scoped by the module-level
''' REGISTRO_CUIT and CG_EJERCICIO. The lines are in CG_ASIENTOS_IMPUTACIONES.
''' </summary>
Public Class oCG_ASIENTOS

    ''' <summary>
    ''' Integer.MinValue, the default, means no TOP clause. The automatic-entry type is joined for
    ''' its description (DESCRIPCION_TIPO_AUTOMATICO); the join is LEFT, so an entry of an unknown
    ''' type is still listed.
    ''' </summary>
    Public Shared ReadOnly Property SQL(Optional ByVal nTop As Integer = Integer.MinValue) As String
        Get
            ' An nTop of 50 yields "SELECT TOP 50 CG_ASIENTOS.*, ..."; with the default the query
            ' reads "SELECT  CG_ASIENTOS.*, ..." and the extra space does no harm. TOP 0 returns
            ' no rows.
            Dim strTOP As String
            If nTop <> Integer.MinValue Then
                strTOP = "TOP " & nTop.ToString
            Else
                strTOP = ""
            End If
            ' TEXTO_BUSCAR joins the entry number and description into one searchable string. STR
            ' pads the number to the right, so LTRIM is needed: NUMERO 42 with DESCRIPCION
            ' "Apertura" gives "42Apertura". Under SQL Server's default null handling, a NULL
            ' DESCRIPCION makes TEXTO_BUSCAR NULL.
            Return "SELECT " & strTOP & " CG_ASIENTOS.*, LTRIM(STR(CG_ASIENTOS.NUMERO)) + CG_ASIENTOS.DESCRIPCION AS TEXTO_BUSCAR, CG_TIPOS_ASIENTO_AUTOMATICO.DESCRIPCION AS DESCRIPCION_TIPO_AUTOMATICO FROM CG_ASIENTOS " &
                   "LEFT JOIN CG_TIPOS_ASIENTO_AUTOMATICO ON CG_TIPOS_ASIENTO_AUTOMATICO.TIPO = CG_ASIENTOS.TIPO_AUTOMATICO"
        End Get
    End Property

    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' The clustered key makes REGISTRO unique only within one tax ID and fiscal year. NUMERO
        ' has no constraint, so the table itself accepts repeated or NULL entry numbers. F_ALTA is
        ' filled by INSERT and F_MODI by the update methods. Running this when the table already
        ' exists raises a SqlException in the caller's transaction.
        Dim sSQL As String = "CREATE TABLE CG_ASIENTOS (REGISTRO_CUIT INT NOT NULL, EJERCICIO SMALLINT NOT NULL, REGISTRO INT NOT NULL, NUMERO INT, FECHA DATETIME, DESCRIPCION NVARCHAR(255), TIPO_AUTOMATICO TINYINT, FECHA_ORIGEN DATETIME, F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(30), CONSTRAINT PK_CG_ASIENTOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, EJERCICIO, REGISTRO))"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Writes the header and the lines of dsCG_ASIENTOS in the caller's transaction and returns
    ''' the new REGISTRO, the next one within the current tax ID and fiscal year (1 for the first).
    ''' </summary>
    Public Shared Function INSERT(ByVal trs As SqlTransaction, ByVal numero As Integer, ByVal fecha As Date, ByVal descripcion As String, ByVal tipo_automatico As mCG_TIPOS.CG_TiposAsientoAutomaticoENUM, ByVal fecha_origen As Date, ByVal dsCG_ASIENTOS As DataSetCG_ASIENTOS) As Integer
        Dim nRegistro As Integer
        ' UPDLOCK with HOLDLOCK keeps a range lock on this tax ID and year until the transaction
        ' ends. A second concurrent INSERT therefore waits instead of reading the same MAX and
        ' failing on the primary key. ISNULL turns an empty set into 0. Existing REGISTROs 1, 2
        ' and 5 give 6: gaps are not refilled, but deleting the highest frees its number for
        ' reuse.
        Using sqlCommand As New SqlCommand("SELECT ISNULL(MAX(REGISTRO), 0) FROM CG_ASIENTOS WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            nRegistro = CInt(sqlCommand.ExecuteScalar()) + 1
        End Using
        ' F_MODI is left NULL here, so a new entry shows no modification date until one of the
        ' update methods runs.
        Dim sSQL As String = "INSERT INTO CG_ASIENTOS (REGISTRO_CUIT, EJERCICIO, REGISTRO, NUMERO, FECHA, DESCRIPCION, TIPO_AUTOMATICO, FECHA_ORIGEN, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @EJERCICIO, @REGISTRO, @NUMERO, @FECHA, @DESCRIPCION, @TIPO_AUTOMATICO, @FECHA_ORIGEN, @F_ALTA, @USUARIO)"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", nRegistro)
            sqlCommand.Parameters.AddWithValue("@NUMERO", numero)
            sqlCommand.Parameters.AddWithValue("@FECHA", fecha)
            sqlCommand.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            ' TIPO_AUTOMATICO is a TINYINT, so the enum is narrowed to a byte. An enum value above
            ' 255 would throw OverflowException before the command runs.
            sqlCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO", CByte(tipo_automatico))
            sqlCommand.Parameters.AddWithValue("@FECHA_ORIGEN", fecha_origen)
            ' The timestamp comes from the client machine's clock, not from the server.
            sqlCommand.Parameters.AddWithValue("@F_ALTA", Date.Now)
            sqlCommand.Parameters.AddWithValue("@USUARIO", USUARIO)
            sqlCommand.ExecuteNonQuery()
        End Using
        ' The lines take the REGISTRO just computed, so this call must come after the MAX read and
        ' runs under the same transaction and locks. If it throws, the caller's rollback also
        ' undoes the header written above.
        oCG_ASIENTOS_IMPUTACIONES.INSERT(trs, nRegistro, dsCG_ASIENTOS)
        Return nRegistro
    End Function

    ''' <summary>
    ''' Rewrites the header and replaces all its lines with those of dsCG_ASIENTOS.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal numero As Integer, ByVal fecha As Date, ByVal descripcion As String, ByVal tipo_automatico As mCG_TIPOS.CG_TiposAsientoAutomaticoENUM, ByVal fecha_origen As Date, ByVal dsCG_ASIENTOS As DataSetCG_ASIENTOS)
        ' REGISTRO is part of the key and is never changed here. A registro with no matching
        ' header updates zero rows without error, and the line replacement below still runs.
        Dim sSQL As String = "UPDATE CG_ASIENTOS SET NUMERO = @NUMERO, FECHA = @FECHA, DESCRIPCION = @DESCRIPCION, TIPO_AUTOMATICO = @TIPO_AUTOMATICO, FECHA_ORIGEN = @FECHA_ORIGEN, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
            sqlCommand.Parameters.AddWithValue("@NUMERO", numero)
            sqlCommand.Parameters.AddWithValue("@FECHA", fecha)
            sqlCommand.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            sqlCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO", CByte(tipo_automatico))
            sqlCommand.Parameters.AddWithValue("@FECHA_ORIGEN", fecha_origen)
            sqlCommand.Parameters.AddWithValue("@F_MODI", Date.Now)
            sqlCommand.Parameters.AddWithValue("@USUARIO", USUARIO)
            sqlCommand.ExecuteNonQuery()
        End Using
        ' Deleting every existing line before inserting the dataset's lines makes the result a
        ' full replacement rather than a merge. Lines removed in the dataset therefore disappear,
        ' and the two calls must stay in this order.
        oCG_ASIENTOS_IMPUTACIONES.DELETE(trs, registro)
        oCG_ASIENTOS_IMPUTACIONES.INSERT(trs, registro, dsCG_ASIENTOS)
    End Sub

    ''' <summary>
    ''' Removes the header and its lines in the caller's transaction.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal registro As Integer)
        ' The header and its lines are removed in the same transaction. A rollback by the caller
        ' restores both together, and a registro that does not exist deletes nothing without
        ' error.
        Using sqlCommand As New SqlCommand("DELETE FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
            sqlCommand.ExecuteNonQuery()
        End Using
        oCG_ASIENTOS_IMPUTACIONES.DELETE(trs, registro)
    End Sub

    ''' <summary>
    ''' Only the type and the audit fields change; the description, dates and lines are untouched.
    ''' Parameters are matched by name, so their order here differs harmlessly from the statement.
    ''' </summary>
    Public Shared Sub UPDATE_TIPO_AUTOMATICO(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal tipo_automatico As mCG_TIPOS.CG_TiposAsientoAutomaticoENUM)
        Using sqlCommand As New SqlCommand("UPDATE CG_ASIENTOS SET TIPO_AUTOMATICO = @TIPO_AUTOMATICO, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO", CByte(tipo_automatico))
            sqlCommand.Parameters.AddWithValue("@F_MODI", Date.Now)
            sqlCommand.Parameters.AddWithValue("@USUARIO", USUARIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Same pattern as UPDATE_TIPO_AUTOMATICO, touching only FECHA_ORIGEN and the audit fields.
    ''' </summary>
    Public Shared Sub UPDATE_FECHA_ORIGEN(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal fecha_origen As Date)
        Using sqlCommand As New SqlCommand("UPDATE CG_ASIENTOS SET FECHA_ORIGEN = @FECHA_ORIGEN, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@FECHA_ORIGEN", fecha_origen)
            sqlCommand.Parameters.AddWithValue("@F_MODI", Date.Now)
            sqlCommand.Parameters.AddWithValue("@USUARIO", USUARIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Own connection. An entry that does not exist reads as 0, which is no type.
    ''' </summary>
    Public Shared Function SELECT_TIPO_AUTOMATICO(ByVal registro As Integer) As mCG_TIPOS.CG_TiposAsientoAutomaticoENUM
        ' Because this connection is outside any caller transaction, it does not see that
        ' transaction's uncommitted changes. Under SQL Server's default READ COMMITTED it may wait
        ' while another transaction holds a lock on the row.
        Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()
            Using sqlCommand As New SqlCommand("SELECT TIPO_AUTOMATICO FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", sqlConnection)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
                Dim tipo As Object = sqlCommand.ExecuteScalar()
                ' ExecuteScalar returns Nothing when no row matches and DBNull when the column is
                ' NULL; both cases map to 0.
                If tipo Is Nothing OrElse tipo Is DBNull.Value Then Return 0
                Return CType(CByte(tipo), mCG_TIPOS.CG_TiposAsientoAutomaticoENUM)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Own connection. When no row exists CDate gives the default Date.
    ''' </summary>
    Public Shared Function SELECT_FECHA_ORIGEN(ByVal registro As Integer) As Date
        Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()
            Using sqlCommand As New SqlCommand("SELECT FECHA_ORIGEN FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", sqlConnection)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
                ' A matching row whose FECHA_ORIGEN is NULL yields DBNull, which CDate rejects
                ' with InvalidCastException.
                Return CDate(sqlCommand.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Number of entries of the current tax ID and fiscal year.
    ''' </summary>
    Public Shared Function SELECT_COUNT() As Integer
        Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()
            ' COUNT(*) always returns exactly one row, so ExecuteScalar never yields Nothing here
            ' and 0 means an empty tax ID and year.
            Using sqlCommand As New SqlCommand("SELECT COUNT(*) FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", sqlConnection)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                Return CInt(sqlCommand.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' True when an entry of the current tax ID and fiscal year has exactly this description.
    ''' </summary>
    Public Shared Function EXISTE_DESCRIPCION(ByVal descripcion As String) As Boolean
        Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()
            ' SQL Server's = ignores trailing spaces, so "Caja " matches "Caja". Whether letter
            ' case matters depends on the collation of the DESCRIPCION column. The check uses its
            ' own connection, so it is not part of any insert transaction that follows it.
            Using sqlCommand As New SqlCommand("SELECT COUNT(*) FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND DESCRIPCION = @DESCRIPCION", sqlConnection)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                sqlCommand.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                Return CInt(sqlCommand.ExecuteScalar()) > 0
            End Using
        End Using
    End Function

End Class
