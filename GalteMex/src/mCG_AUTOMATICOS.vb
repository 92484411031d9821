''' <summary>
''' Persists three kinds of accounting records in SQL Server: named templates with their field rows,
''' fiscal years with date ranges and a lock flag, and links from an automatic entry type, year and
''' month to a journal entry. Every insert, update, delete and lookup is scoped by the shared
''' REGISTRO_CUIT value, and inserts and updates stamp the shared USUARIO value with the current
''' time. Methods that write take an open SqlTransaction and run on its connection, so a caller can
''' group several writes and commit or roll them back together. The EXISTE and SELECT_ lookups, and
''' UPDATE_BLOQUEAR, open their own connection from CADENA_CONEXION_SQLSERVER and run outside any
''' caller transaction. Template writes also maintain the child rows through
''' oCG_TABLA_PLANTILLAS_CAMPOS, passing the same transaction.
''' </summary>
Public Class oCG_TABLA_PLANTILLAS
    ''' <summary>
    ''' Base query over all template header rows; it has no WHERE clause, so rows of every
    ''' REGISTRO_CUIT are returned unless a caller adds a filter.
    ''' </summary>
    Public Shared ReadOnly Property SQL() As String
        Get
            Return "SELECT CG_TABLA_PLANTILLAS.* " & _
                "FROM CG_TABLA_PLANTILLAS"
        End Get
    End Property

    ''' <summary>
    ''' The composite key (REGISTRO_CUIT, REGISTRO) lets each REGISTRO_CUIT keep its own numbering,
    ''' starting at 1.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim texto As String = "CREATE TABLE CG_TABLA_PLANTILLAS (" & _
                              "REGISTRO_CUIT INT NOT NULL, " & _
                              "REGISTRO INT, " & _
                              "NOMBRE NVARCHAR(40), " & _
                              "F_ALTA DATETIME, " & _
                              "F_MODI DATETIME, " & _
                              "USUARIO NVARCHAR(30), " & _
                              "CONSTRAINT PK_CG_TABLA_PLANTILLAS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, REGISTRO))"
        Using cmd As New SqlClient.SqlCommand(texto, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns the new REGISTRO, computed as the highest existing REGISTRO for this REGISTRO_CUIT
    ''' plus one, then writes the header and one field row per row of dtCampos, all inside trs.
    ''' </summary>
    Public Shared Function INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal nombre As String, ByVal dtCampos As DataTable) As Integer
        Dim registro As Integer

        ' UPDLOCK with HOLDLOCK keeps a range lock on this REGISTRO_CUIT's rows until trs ends, so
        ' two concurrent inserts cannot both read the same maximum and collide on the primary key.
        Using cmd As New SqlClient.SqlCommand("SELECT MAX(REGISTRO) " & _
                                              "FROM CG_TABLA_PLANTILLAS WITH (UPDLOCK, HOLDLOCK) " & _
                                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            ' MAX over no rows still yields one row holding NULL, so the DBNull test is what
            ' starts numbering at 1; with existing numbers 1, 2 and 5 the result is 6.
            If dr.Read Then
                If dr(0) IsNot DBNull.Value Then
                    registro = CInt(dr(0)) + 1
                Else
                    registro = 1
                End If
            Else
                registro = 1
            End If

            ' The reader must be closed before the next command runs on the same connection, which
            ' cannot execute another command while a reader is open unless multiple active result
            ' sets are enabled.
            dr.Close()
        End Using

        Dim texto As String = "INSERT INTO CG_TABLA_PLANTILLAS (REGISTRO_CUIT, REGISTRO, NOMBRE, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @REGISTRO, @NOMBRE, @F_ALTA, @USUARIO)"
        Using cmd As New SqlClient.SqlCommand(texto, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using

        ' Each row of dtCampos must have NOMBRE, CODIGO_CUENTA, TIPO_IMPUTACION, IMPORTE_INICIAL
        ' and ORDEN columns, or the DataRow indexer throws; an empty table creates a template with
        ' no fields.
        For Each dr As DataRow In dtCampos.Rows
            oCG_TABLA_PLANTILLAS_CAMPOS.INSERT(trs, _
                                              registro, _
                                              dr("NOMBRE").ToString, _
                                              dr("CODIGO_CUENTA").ToString, _
                                              dr("TIPO_IMPUTACION"), _
                                              dr("IMPORTE_INICIAL"), _
                                              dr("ORDEN"))
        Next

        ' The caller gets the new number so it can refer to the template before or after
        ' committing trs.
        Return registro
    End Function

    ''' <summary>
    ''' Renames the template, stamps F_MODI and replaces its whole set of field rows with the
    ''' contents of dtCampos; F_ALTA is left as it was.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, ByVal registro As Integer, ByVal nombre As String, ByVal dtCampos As DataTable)
        Dim texto As String = "UPDATE CG_TABLA_PLANTILLAS " & _
                              "SET NOMBRE = @NOMBRE, " & _
                              "F_MODI = @F_MODI, " & _
                              "USUARIO = @USUARIO " & _
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                              "AND REGISTRO = @REGISTRO"
        Using cmd As New SqlClient.SqlCommand(texto, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using

        ' Deleting every existing field row before reinserting makes the final set exactly match
        ' dtCampos, including removed and reordered fields, without duplicates.
        oCG_TABLA_PLANTILLAS_CAMPOS.DELETE(trs, registro)
        For Each dr As DataRow In dtCampos.Rows
            oCG_TABLA_PLANTILLAS_CAMPOS.INSERT(trs, _
                                              registro, _
                                              dr("NOMBRE").ToString, _
                                              dr("CODIGO_CUENTA").ToString, _
                                              dr("TIPO_IMPUTACION"), _
                                              dr("IMPORTE_INICIAL"), _
                                              dr("ORDEN"))
        Next
    End Sub

    ''' <summary>
    ''' Removes the header and then all of its field rows in the same transaction, so a rollback
    ''' restores both together.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal registro As Integer)
        Dim texto As String = "DELETE FROM CG_TABLA_PLANTILLAS " & _
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                              "AND REGISTRO = @REGISTRO"
        Using cmd As New SqlClient.SqlCommand(texto, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.ExecuteNonQuery()
        End Using

        oCG_TABLA_PLANTILLAS_CAMPOS.DELETE(trs, registro)
    End Sub

    ''' <summary>
    ''' Counts templates of the current REGISTRO_CUIT with exactly this name; usable to reject a
    ''' duplicate name before INSERT, since the table itself has no unique constraint on NOMBRE.
    ''' </summary>
    Public Shared Function EXISTE(ByVal nombre As String) As Boolean
        Dim texto As String = "SELECT COUNT(*) " & _
                              "FROM CG_TABLA_PLANTILLAS " & _
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                              "AND NOMBRE = @NOMBRE"
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand(texto, cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                If CInt(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' True when a template with this number exists for the current REGISTRO_CUIT.
    ''' </summary>
    Public Shared Function EXISTE(ByVal registro As Integer) As Boolean
        Dim texto As String = "SELECT COUNT(*) " & _
                              "FROM CG_TABLA_PLANTILLAS " & _
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                              "AND REGISTRO = @REGISTRO"
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand(texto, cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@REGISTRO", registro)
                If CInt(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reads the name of one template by number.
    ''' </summary>
    Public Shared Function SELECT_NOMBRE(ByVal registro As Integer) As String
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT NOMBRE " & _
                                                  "FROM CG_TABLA_PLANTILLAS " & _
                                                  "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@REGISTRO", registro)

                ' ExecuteScalar gives Nothing when no row matches, and the conversion then returns
                ' Nothing rather than throwing.
                Return CType(cmd.ExecuteScalar, String)
            End Using
        End Using
    End Function
End Class

Public Class oCG_EJERCICIOS
    ''' <summary>
    ''' One row per fiscal year per REGISTRO_CUIT; FECHA_DESDE and FECHA_HASTA are required and hold
    ''' the year's range.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim texto As String = "CREATE TABLE CG_EJERCICIOS (" & _
                              "REGISTRO_CUIT INT NOT NULL, " & _
                              "EJERCICIO SMALLINT NOT NULL, " & _
                              "FECHA_DESDE DATETIME NOT NULL, " & _
                              "FECHA_HASTA DATETIME NOT NULL, " & _
                              "OBSERVACIONES NVARCHAR(50), " & _
                              "BLOQUEADO BIT, " & _
                              "F_ALTA DATETIME, " & _
                              "F_MODI DATETIME, " & _
                              "USUARIO NVARCHAR(30), " & _
                              "CONSTRAINT PK_CG_EJERCICIOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, EJERCICIO))"
        Using cmd As New SqlClient.SqlCommand(texto, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Creates a fiscal year with F_ALTA set to now and F_MODI left NULL.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, _
                             ByVal ejercicio As Integer, _
                             ByVal fecha_desde As Date, _
                             ByVal fecha_hasta As Date, _
                             ByVal observaciones As String)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO CG_EJERCICIOS " & _
                                              "(REGISTRO_CUIT, EJERCICIO, FECHA_DESDE, FECHA_HASTA, OBSERVACIONES, BLOQUEADO, F_ALTA, USUARIO) " & _
                                              "VALUES (@REGISTRO_CUIT, @EJERCICIO, @FECHA_DESDE, @FECHA_HASTA, @OBSERVACIONES, @BLOQUEADO, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
            cmd.Parameters.AddWithValue("@FECHA_DESDE", fecha_desde)
            cmd.Parameters.AddWithValue("@FECHA_HASTA", fecha_hasta)
            cmd.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
            ' A new fiscal year always starts unlocked; only UPDATE_BLOQUEAR changes this flag.
            cmd.Parameters.AddWithValue("@BLOQUEADO", False)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Replaces dates and notes of an existing fiscal year and stamps F_MODI; BLOQUEADO is not
    ''' touched here.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, _
                             ByVal ejercicio As Integer, _
                             ByVal fecha_desde As Date, _
                             ByVal fecha_hasta As Date, _
                             ByVal observaciones As String)
        Dim texto As String = "UPDATE CG_EJERCICIOS " & _
                              "SET FECHA_DESDE = @FECHA_DESDE, FECHA_HASTA = @FECHA_HASTA, OBSERVACIONES = @OBSERVACIONES, F_MODI = @F_MODI, USUARIO = @USUARIO " & _
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO"
        Using cmd As New SqlClient.SqlCommand(texto, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
            cmd.Parameters.AddWithValue("@FECHA_DESDE", fecha_desde)
            cmd.Parameters.AddWithValue("@FECHA_HASTA", fecha_hasta)
            cmd.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Deletes only the fiscal year row; rows in other tables that carry the same EJERCICIO are not
    ''' touched by this method.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal ejercicio As Integer)
        Using cmd As New SqlClient.SqlCommand("DELETE FROM CG_EJERCICIOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Start date of the fiscal year held in the shared CG_EJERCICIO value, not of one passed in.
    ''' </summary>
    Public Shared Function SELECT_FECHA_DESDE() As Date
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT FECHA_DESDE " & _
                                                  "FROM CG_EJERCICIOS " & _
                                                  "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@EJERCICIO", CInt(CG_EJERCICIO))

                ' The Object from ExecuteScalar is converted implicitly to Date; when no row
                ' matches it is Nothing, which converts to the default Date value instead of
                ' raising an error.
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' End date of the fiscal year held in CG_EJERCICIO; behaves like SELECT_FECHA_DESDE when the
    ''' year has no row.
    ''' </summary>
    Public Shared Function SELECT_FECHA_HASTA() As Date
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT FECHA_HASTA " & _
                                                  "FROM CG_EJERCICIOS " & _
                                                  "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)

                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Sets or clears the lock flag on its own connection and commits at once, independent of any
    ''' open transaction.
    ''' </summary>
    Public Shared Sub UPDATE_BLOQUEAR(ByVal ejercicio As Int16, ByVal bloqueado As Boolean)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("UPDATE CG_EJERCICIOS " & _
                                                  "SET BLOQUEADO = @BLOQUEADO " & _
                                                  "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cmd.Parameters.AddWithValue("@BLOQUEADO", bloqueado)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class

Public Class oCG_AUTOMATICOS_LI
    ''' <summary>
    ''' Lists automatic entry links with computed columns; the LEFT JOINs keep links whose journal
    ''' entry or type description is missing, with those columns returned as NULL, and no WHERE
    ''' limits the REGISTRO_CUIT.
    ''' </summary>
    Public Shared ReadOnly Property SQL() As String
        Get
            ' STR pads numbers, so LTRIM strips the padding and RIGHT('00' + value, 2) gives two
            ' digits: MES 3 and TIPO 7 give CLAVE_UNICA as the year followed by "0307", and
            ' PERIODO as "03/" followed by the year.
            Return "SELECT CG_AUTOMATICOS_LI.*, " & _
                    "LTRIM(STR(CG_AUTOMATICOS_LI.ANIO)) + RIGHT('00' + LTRIM(STR(CG_AUTOMATICOS_LI.MES)), 2) + RIGHT('00' + LTRIM(STR(CG_AUTOMATICOS_LI.TIPO)), 2) AS CLAVE_UNICA, " & _
                    "CG_TIPOS_ASIENTO_AUTOMATICO.DESCRIPCION AS DESCRIPCION_TIPO, " & _
                    "RIGHT('00' + LTRIM(STR(CG_AUTOMATICOS_LI.MES)), 2) + '/' + LTRIM(STR(CG_AUTOMATICOS_LI.ANIO)) AS PERIODO, " & _
                    "CG_ASIENTOS.FECHA AS FECHA_ASIENTO, " & _
                    "CG_ASIENTOS.NUMERO AS NUMERO_ASIENTO, " & _
                    "CG_ASIENTOS.DESCRIPCION AS DESCRIPCION_ASIENTO " & _
                    "FROM CG_AUTOMATICOS_LI LEFT JOIN CG_ASIENTOS " & _
                    "ON CG_ASIENTOS.REGISTRO_CUIT = CG_AUTOMATICOS_LI.REGISTRO_CUIT " & _
                    "AND CG_ASIENTOS.EJERCICIO = CG_AUTOMATICOS_LI.EJERCICIO " & _
                    "AND CG_ASIENTOS.REGISTRO = CG_AUTOMATICOS_LI.REGISTRO_ASIENTO " & _
                    "LEFT JOIN CG_TIPOS_ASIENTO_AUTOMATICO ON CG_TIPOS_ASIENTO_AUTOMATICO.TIPO = CG_AUTOMATICOS_LI.TIPO"
        End Get
    End Property

    ''' <summary>
    ''' The primary key allows one link per type per month and year within a fiscal year for each
    ''' REGISTRO_CUIT; REGISTRO_ASIENTO may be NULL.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim texto As String = "CREATE TABLE CG_AUTOMATICOS_LI (" & _
                              "REGISTRO_CUIT INT NOT NULL, " & _
                              "TIPO TINYINT, " & _
                              "ANIO SMALLINT, " & _
                              "MES SMALLINT, " & _
                              "REGISTRO_ASIENTO INT, " & _
                              "EJERCICIO SMALLINT NOT NULL, " & _
                              "DESCRIPCION NVARCHAR(50), " & _
                              "F_ALTA DATETIME, " & _
                              "F_MODI DATETIME, " & _
                              "USUARIO NVARCHAR(30), " & _
                              "CONSTRAINT PK_CG_AUTOMATICOS_LI PRIMARY KEY CLUSTERED (REGISTRO_CUIT, EJERCICIO, ANIO, MES, TIPO))"
        Using cmd As New SqlClient.SqlCommand(texto, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Records that the automatic entry of this type for this month was generated as journal entry
    ''' registro_asiento.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, _
                             ByVal tipo As CG_TiposAsientoAutomaticoENUM, _
                             ByVal anio As Short, _
                             ByVal mes As Short, _
                             ByVal ejercicio As Short, _
                             ByVal registro_asiento As Integer, _
                             ByVal descripcion As String)
        Dim texto As String = "INSERT INTO CG_AUTOMATICOS_LI " & _
                              "(REGISTRO_CUIT, TIPO, ANIO, MES, EJERCICIO, REGISTRO_ASIENTO, DESCRIPCION, F_ALTA, USUARIO) " & _
                              "VALUES (@REGISTRO_CUIT, @TIPO, @ANIO, @MES, @EJERCICIO, @REGISTRO_ASIENTO, @DESCRIPCION, @F_ALTA, @USUARIO)"
        Using cmd As New SqlClient.SqlCommand(texto, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            ' EJERCICIO is taken from the shared CG_EJERCICIO value, so the link is stored under
            ' the current fiscal year.
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@REGISTRO_ASIENTO", registro_asiento)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Locates the link by its full key, with EJERCICIO from CG_EJERCICIO, and rewrites the entry
    ''' number, description, F_MODI and USUARIO.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, _
                              ByVal tipo As CG_TiposAsientoAutomaticoENUM, _
                              ByVal anio As Short, _
                              ByVal mes As Short, _
                              ByVal ejercicio As Short, _
                              ByVal registro_asiento As Integer, _
                              ByVal descripcion As String)
        ' The key columns are set to the same values they are matched on, so only the non-key
        ' columns actually change.
        Dim texto As String = "UPDATE CG_AUTOMATICOS_LI " & _
                              "SET REGISTRO_CUIT = @REGISTRO_CUIT, TIPO = @TIPO, ANIO = @ANIO, MES = @MES, EJERCICIO = @EJERCICIO, REGISTRO_ASIENTO = @REGISTRO_ASIENTO, DESCRIPCION = @DESCRIPCION, F_MODI = @F_MODI, USUARIO = @USUARIO " & _
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND ANIO = @ANIO AND MES = @MES AND TIPO = @TIPO"
        Using cmd As New SqlClient.SqlCommand(texto, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@REGISTRO_ASIENTO", registro_asiento)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Matches on type, year and month without EJERCICIO, so a matching link is removed in every
    ''' fiscal year of this REGISTRO_CUIT.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal tipo_asiento As CG_TiposAsientoAutomaticoENUM, ByVal anio As Short, ByVal mes As Short)
        Dim texto As String = "DELETE FROM CG_AUTOMATICOS_LI " & _
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                              "AND TIPO = @TIPO AND ANIO = @ANIO AND MES = @MES"
        Using cmd As New SqlClient.SqlCommand(texto, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@TIPO", tipo_asiento)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes the links that point at one journal entry, restricted to the current fiscal year in
    ''' CG_EJERCICIO.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal registro_asiento As Integer)
        Dim texto As String = "DELETE FROM CG_AUTOMATICOS_LI " & _
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                              "AND EJERCICIO = @EJERCICIO AND REGISTRO_ASIENTO = @REGISTRO_ASIENTO"
        Using cmd As New SqlClient.SqlCommand(texto, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@REGISTRO_ASIENTO", registro_asiento)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Like the DELETE by type, year and month, this count ignores EJERCICIO, so a link in any
    ''' fiscal year makes it return True.
    ''' </summary>
    Public Shared Function EXISTE(ByVal tipo_asiento As CG_TiposAsientoAutomaticoENUM, ByVal anio As Short, ByVal mes As Short) As Boolean
        Dim texto As String = "SELECT COUNT(*) " & _
                              "FROM CG_AUTOMATICOS_LI " & _
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                              "AND TIPO = @TIPO AND ANIO = @ANIO AND MES = @MES"
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand(texto, cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@TIPO", tipo_asiento)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                If CInt(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Finds the journal entry number linked to this type and month in the current fiscal year.
    ''' </summary>
    Public Shared Function SELECT_REGISTRO_ASIENTO(ByVal tipo As CG_TiposAsientoAutomaticoENUM, ByVal anio As Short, ByVal mes As Short) As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Dim texto As String = "SELECT REGISTRO_ASIENTO 
                              FROM CG_AUTOMATICOS_LI 
                              WHERE 
                              REGISTRO_CUIT = @REGISTRO_CUIT AND 
                              EJERCICIO = @EJERCICIO AND 
                              TIPO = @TIPO AND 
                              ANIO = @ANIO AND 
                              MES = @MES"
            Using cmd As New SqlClient.SqlCommand(texto, cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                ' When no link exists ExecuteScalar returns Nothing, which converts to 0, so
                ' callers see 0 rather than an exception.
                Return CType(cmd.ExecuteScalar, Integer)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Repoints every link of the current fiscal year that references journal entry registro to
    ''' registro_asiento; for example registro 120 and registro_asiento 135 move those links from
    ''' entry 120 to entry 135.
    ''' </summary>
    Public Shared Sub UPDATE_REGISTRO_ASIENTO(ByVal trs As SqlClient.SqlTransaction, ByVal registro As Integer, ByVal registro_asiento As Integer)
        Dim texto As String = "UPDATE CG_AUTOMATICOS_LI " & _
                              "SET REGISTRO_ASIENTO = @REGISTRO_ASIENTO, " & _
                              "F_MODI = @F_MODI, " & _
                              "USUARIO = @USUARIO " & _
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                              "AND EJERCICIO = @EJERCICIO AND REGISTRO_ASIENTO = @REGISTRO"

        Using cmd As New SqlClient.SqlCommand(texto, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            ' Integer.MinValue is the marker for no entry, stored as NULL so the link stays but no
            ' longer points at any journal entry.
            If registro_asiento <> Integer.MinValue Then
                cmd.Parameters.AddWithValue("@REGISTRO_ASIENTO", registro_asiento)
            Else
                cmd.Parameters.AddWithValue("@REGISTRO_ASIENTO", DBNull.Value)
            End If
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
