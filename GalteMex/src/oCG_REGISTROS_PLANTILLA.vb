' Stores entries created from templates in CG_REGISTROS_PLANTILLA: one header row per entry,
' holding its template, date, description and optional link to a journal entry, with its amount
' lines kept in CG_REGISTROS_PLANTILLA_CAMPOS. INSERT numbers the header and writes its lines,
' UPDATE replaces all lines, and DELETE removes the header and its lines together, all on the
' caller's transaction. Header and lines therefore stay consistent as long as the caller commits
' or rolls back the whole transaction. The SELECT_ functions read single columns on their own
' connections and report a missing link as Integer.MinValue, the same sentinel that
' UPDATE_REGISTRO_ASIENTO writes as NULL. All keys are scoped by the shared REGISTRO_CUIT and
' CG_EJERCICIO.
Imports System.Data.SqlClient

Public Class oCG_REGISTROS_PLANTILLA

    ''' <summary>
    ''' nTop limits the number of rows returned; the default Long.MinValue means no limit. With nTop
    ''' 50 the text starts 'SELECT TOP 50  CG_REGISTROS_PLANTILLA.*', and the doubled space is
    ''' harmless. Both joins are LEFT, so a header with no matching template or no linked entry
    ''' still appears, with NOMBRE_PLANTILLA or NUMERO_ASIENTO NULL.
    ''' </summary>
    Public Shared ReadOnly Property SQL(Optional ByVal nTop As Long = Long.MinValue) As String
        Get
            Dim strTOP As String
            If nTop <> Long.MinValue Then
                strTOP = "TOP " & nTop.ToString
            Else
                strTOP = ""
            End If
            Dim strSQL As String = "SELECT " & strTOP & " CG_REGISTROS_PLANTILLA.*, CG_TABLA_PLANTILLAS.NOMBRE AS NOMBRE_PLANTILLA, CG_ASIENTOS.NUMERO AS NUMERO_ASIENTO FROM CG_REGISTROS_PLANTILLA " &
                                   "LEFT JOIN CG_TABLA_PLANTILLAS ON CG_TABLA_PLANTILLAS.REGISTRO_CUIT = CG_REGISTROS_PLANTILLA.REGISTRO_CUIT AND CG_TABLA_PLANTILLAS.REGISTRO = CG_REGISTROS_PLANTILLA.REGISTRO_PLANTILLA " &
                                   "LEFT JOIN CG_ASIENTOS ON CG_ASIENTOS.REGISTRO_CUIT = CG_REGISTROS_PLANTILLA.REGISTRO_CUIT AND CG_ASIENTOS.EJERCICIO = CG_REGISTROS_PLANTILLA.EJERCICIO AND CG_ASIENTOS.REGISTRO = CG_REGISTROS_PLANTILLA.REGISTRO_ASIENTO"
            Return strSQL
        End Get
    End Property

    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' The key is (REGISTRO_CUIT, EJERCICIO, REGISTRO). REGISTRO is allocated by INSERT, not by
        ' an identity column.
        Dim sSQL As String = "CREATE TABLE CG_REGISTROS_PLANTILLA (REGISTRO_CUIT INT NOT NULL, EJERCICIO INT, REGISTRO INT, REGISTRO_PLANTILLA INT, FECHA DATETIME, DESCRIPCION NVARCHAR(50), REGISTRO_ASIENTO INT, F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(30), CONSTRAINT PK_CG_REGISTROS_PLANTILLA PRIMARY KEY CLUSTERED (REGISTRO_CUIT, EJERCICIO, REGISTRO))"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns the new REGISTRO. dtCampos must have the columns IMPORTE_CARGADO, NOMBRE and ORDEN.
    ''' A DBNull amount makes CDec throw after the header is already written, so the caller must
    ''' roll back. REGISTRO_ASIENTO is not set here and stays NULL until UPDATE_REGISTRO_ASIENTO is
    ''' called.
    ''' </summary>
    Public Shared Function INSERT(ByVal trs As SqlTransaction, ByVal registro_plantilla As Integer, ByVal fecha As Date, ByVal descripcion As String, ByVal dtCampos As DataTable) As Integer
        Dim nRegistro As Integer

        ' UPDLOCK with HOLDLOCK keeps a range lock on this company and year until the transaction
        ' ends. This stops two concurrent inserts from reading the same MAX and picking the same
        ' number: the second waits until the first finishes.
        Using sqlCommand As New SqlCommand("SELECT MAX(REGISTRO) FROM CG_REGISTROS_PLANTILLA WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            Dim sqlReader As SqlDataReader = sqlCommand.ExecuteReader()
            If sqlReader.Read() Then
                ' MAX over no rows still returns one row, holding NULL, which gives 1. Otherwise
                ' the result is the next number; for example, MAX 7 gives 8. The outer Else
                ' handles the case where no row is read at all.
                If sqlReader(0) Is DBNull.Value = False Then nRegistro = CInt(sqlReader(0)) + 1 Else nRegistro = 1
            Else : nRegistro = 1
            End If
            sqlReader.Close()
        End Using
        Dim sSQL As String = "INSERT INTO CG_REGISTROS_PLANTILLA (REGISTRO_CUIT, EJERCICIO, REGISTRO, REGISTRO_PLANTILLA, FECHA, DESCRIPCION, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @EJERCICIO, @REGISTRO, @REGISTRO_PLANTILLA, @FECHA, @DESCRIPCION, @F_ALTA, @USUARIO)"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", nRegistro)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_PLANTILLA", registro_plantilla)
            sqlCommand.Parameters.AddWithValue("@FECHA", fecha)
            sqlCommand.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            sqlCommand.Parameters.AddWithValue("@F_ALTA", Date.Now)
            sqlCommand.Parameters.AddWithValue("@USUARIO", USUARIO)
            sqlCommand.ExecuteNonQuery()
        End Using
        ' Only non-zero amounts become line rows, so a field loaded as 0 leaves no line. ORDEN is
        ' part of the line table's key, so two fields with the same ORDEN make the second insert
        ' fail.
        For Each drCampo As DataRow In dtCampos.Rows
            If CDec(drCampo("IMPORTE_CARGADO")) <> 0 Then
                oCG_REGISTROS_PLANTILLA_CAMPOS.INSERT(trs, nRegistro, drCampo("NOMBRE").ToString(), CDec(drCampo("IMPORTE_CARGADO")), CShort(drCampo("ORDEN")))
            End If
        Next
        Return nRegistro

    End Function

    ''' <summary>
    ''' Rewrites the date and description only; REGISTRO_PLANTILLA and REGISTRO_ASIENTO keep their
    ''' current values.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal fecha As Date, ByVal descripcion As String, ByVal dtCampos As DataTable)
        Dim sSQL As String = "UPDATE CG_REGISTROS_PLANTILLA SET FECHA = @FECHA, DESCRIPCION = @DESCRIPCION, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
            sqlCommand.Parameters.AddWithValue("@FECHA", fecha)
            sqlCommand.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            sqlCommand.Parameters.AddWithValue("@F_MODI", Date.Now)
            sqlCommand.Parameters.AddWithValue("@USUARIO", USUARIO)
            sqlCommand.ExecuteNonQuery()
        End Using
        ' Lines are replaced, not merged. All existing lines are deleted first and the non-zero
        ' ones from dtCampos are written again, so a field set to 0 disappears. The delete must
        ' come first, or reinserting an unchanged ORDEN would hit the line table's key.
        oCG_REGISTROS_PLANTILLA_CAMPOS.DELETE(trs, registro)
        For Each drCampo As DataRow In dtCampos.Rows
            If Not CDec(drCampo("IMPORTE_CARGADO")) = 0 Then
                oCG_REGISTROS_PLANTILLA_CAMPOS.INSERT(trs, registro, drCampo("NOMBRE").ToString(), CDec(drCampo("IMPORTE_CARGADO")), CShort(drCampo("ORDEN")))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets or clears the link to a journal entry. Integer.MinValue is written as NULL, which
    ''' matches what SELECT_REGISTRO_ASIENTO returns when there is no link.
    ''' </summary>
    Public Shared Sub UPDATE_REGISTRO_ASIENTO(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal registro_asiento As Integer)
        Dim sSQL As String = "UPDATE CG_REGISTROS_PLANTILLA SET REGISTRO_ASIENTO = @REGISTRO_ASIENTO, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
            If registro_asiento <> Integer.MinValue Then
                sqlCommand.Parameters.AddWithValue("@REGISTRO_ASIENTO", registro_asiento)
            Else
                sqlCommand.Parameters.AddWithValue("@REGISTRO_ASIENTO", DBNull.Value)
            End If
            sqlCommand.Parameters.AddWithValue("@F_MODI", Date.Now)
            sqlCommand.Parameters.AddWithValue("@USUARIO", USUARIO)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the header first and its lines second, both on the same transaction, so a rollback
    ''' restores both.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal registro As Integer)
        Dim sSQL As String = "DELETE FROM CG_REGISTROS_PLANTILLA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
            sqlCommand.ExecuteNonQuery()
        End Using
        oCG_REGISTROS_PLANTILLA_CAMPOS.DELETE(trs, registro)
    End Sub

    ''' <summary>
    ''' Runs on its own connection, outside any caller transaction. With no matching row,
    ''' ExecuteScalar returns Nothing and CDate gives the default Date. A NULL FECHA makes CDate
    ''' throw.
    ''' </summary>
    Public Shared Function SELECT_FECHA(ByVal registro As Integer) As Date
        Dim fecha As Date
        Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()
            Using sqlCommand As New SqlCommand("SELECT FECHA FROM CG_REGISTROS_PLANTILLA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", sqlConnection)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
                fecha = CDate(sqlCommand.ExecuteScalar)
            End Using
        End Using
        Return (fecha)
    End Function

    ''' <summary>
    ''' With no matching row this returns Nothing; a NULL DESCRIPCION makes CStr throw.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(ByVal registro As Integer) As String
        Dim descripcion As String
        Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()
            Using sqlCommand As New SqlCommand("SELECT DESCRIPCION FROM CG_REGISTROS_PLANTILLA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", sqlConnection)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
                descripcion = CStr(sqlCommand.ExecuteScalar)
            End Using
        End Using
        Return (descripcion)
    End Function

    ''' <summary>
    ''' With no matching row, Nothing converts to 0, which cannot be told apart from a stored 0.
    ''' </summary>
    Public Shared Function SELECT_REGISTRO_PLANTILLA(ByVal registro As Integer) As Integer
        Dim registro_plantilla As Integer
        Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()
            Using sqlCommand As New SqlCommand("SELECT REGISTRO_PLANTILLA FROM CG_REGISTROS_PLANTILLA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", sqlConnection)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
                registro_plantilla = CInt(sqlCommand.ExecuteScalar)
            End Using
        End Using
        Return (registro_plantilla)
    End Function

    ''' <summary>
    ''' Looks up, from a journal entry, the header that is linked to it. Returns Integer.MinValue
    ''' when no header matches or REGISTRO is NULL. If several headers share the entry, the first
    ''' row read is used.
    ''' </summary>
    Public Shared Function SELECT_REGISTRO(ByVal registro_asiento As Integer) As Integer
        Dim registro As Integer
        Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()
            Using sqlCommand As New SqlCommand("SELECT REGISTRO FROM CG_REGISTROS_PLANTILLA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO_ASIENTO = @REGISTRO_ASIENTO", sqlConnection)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_ASIENTO", registro_asiento)
                Dim sqlReader As SqlDataReader = sqlCommand.ExecuteReader()
                If sqlReader.Read() Then
                    If sqlReader(0) Is DBNull.Value = False Then registro = CInt(sqlReader(0)) Else registro = Integer.MinValue
                Else : registro = Integer.MinValue
                End If
                sqlReader.Close()
            End Using
        End Using
        Return (registro)
    End Function

    ''' <summary>
    ''' Returns Integer.MinValue when the header is missing or not yet linked, as it is right after
    ''' INSERT. Callers can test for that sentinel instead of handling a cast error.
    ''' </summary>
    Public Shared Function SELECT_REGISTRO_ASIENTO(ByVal registro As Integer) As Integer
        Dim iREGISTRO_ASIENTO As Integer
        Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()
            Using sqlCommand As New SqlCommand("SELECT REGISTRO_ASIENTO FROM CG_REGISTROS_PLANTILLA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", sqlConnection)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
                Dim sqlReader As SqlDataReader = sqlCommand.ExecuteReader()
                If sqlReader.Read() Then
                    If sqlReader(0) Is DBNull.Value = False Then iREGISTRO_ASIENTO = CInt(sqlReader(0)) Else iREGISTRO_ASIENTO = Integer.MinValue
                Else : iREGISTRO_ASIENTO = Integer.MinValue
                End If
                sqlReader.Close()
            End Using
        End Using
        Return (iREGISTRO_ASIENTO)

    End Function

End Class
