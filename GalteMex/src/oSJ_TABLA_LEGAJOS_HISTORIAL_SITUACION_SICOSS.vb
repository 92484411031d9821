''' <summary>
''' Keeps a dated history of SICOSS situation codes per legajo in
''' SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS. CREATE, INSERT and DELETE all run inside a
''' transaction passed by the caller, so a delete followed by an insert can be committed or rolled
''' back as one unit. EXISTE opens its own connection and runs outside that transaction. In practice
''' rows are addressed by REGISTRO_CUIT, legajo and FECHA, though the table declares no primary key.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS

    ''' <summary>
    ''' Unlike the methods below, this query has no REGISTRO_CUIT filter, so it returns the rows of
    ''' every registro.
    ''' </summary>
    Public Shared SQL As String = "SELECT * FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS"

    ''' <summary>
    ''' Creates the table and an index on (REGISTRO_CUIT, LEGAJO) within trs; both disappear if trs
    ''' is rolled back.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

        Dim SQL_CREAR_TABLA_TEMPORAL As String = "CREATE TABLE SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS " & _
                                                  "(REGISTRO_CUIT INTEGER, " & _
                                                   "LEGAJO BIGINT, " & _
                                                   "FECHA DATETIME, " & _
                                                   "CODIGO INT, " & _
                                                    " DETALLE NVARCHAR(50), " & _
                                                   "F_ALTA DATETIME, " & _
                                                   "F_MODI DATETIME, " & _
                                                   "USUARIO NVARCHAR(30))"

        Using CREAR_TABLA_TEMPORAL = New SqlClient.SqlCommand(SQL_CREAR_TABLA_TEMPORAL, trs.Connection, trs)
            CREAR_TABLA_TEMPORAL.ExecuteNonQuery()
        End Using

        Using cmd_index = New SqlClient.SqlCommand("CREATE INDEX IX_SJ_TABLA_LEGAJOS_SITUACION_SICOSS_LEGAJO ON SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS (REGISTRO_CUIT, LEGAJO)", trs.Connection, trs)
            cmd_index.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Appends a row for the given fecha without checking for an existing one, so two calls for the
    ''' same legajo and fecha leave two rows. Calling EXISTE or DELETE first avoids that. situacion
    ''' is stored in CODIGO, and F_MODI stays NULL.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction, ByVal legajo As Long, ByVal fecha As Date, ByVal situacion As Integer, ByVal detalle As String)

        Using cmd_insert_situacion = New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS (REGISTRO_CUIT, LEGAJO, FECHA, CODIGO, DETALLE, F_ALTA, USUARIO) " & _
                                                              "VALUES (@REGISTRO_CUIT, @LEGAJO, @FECHA, @CODIGO, @DETALLE, @F_ALTA, @USUARIO)", trs.Connection, trs)

            cmd_insert_situacion.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd_insert_situacion.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd_insert_situacion.Parameters.AddWithValue("@FECHA", fecha)
            cmd_insert_situacion.Parameters.AddWithValue("@CODIGO", situacion)
            cmd_insert_situacion.Parameters.AddWithValue("@DETALLE", detalle)
            cmd_insert_situacion.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd_insert_situacion.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd_insert_situacion.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Deletes every row of the legajo whose FECHA equals fecha exactly, time part included, as
    ''' part of trs.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, ByVal legajo As Long, ByVal fecha As Date)

        Using cmd_delete = New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS " & _
                                                    "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                                    "LEGAJO = @LEGAJO AND FECHA = @FECHA", trs.Connection, trs)
            cmd_delete.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd_delete.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd_delete.Parameters.AddWithValue("@FECHA", fecha)
            cmd_delete.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when at least one row matches legajo and fecha. COUNT(*) without grouping
    ''' always yields one integer row, so the scalar is never Nothing here.
    ''' </summary>
    Public Shared Function EXISTE(ByVal legajo As Int64, ByVal fecha As Date) As Boolean


        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd_exist = New SqlClient.SqlCommand("SELECT COUNT(*) " & _
                                                       "FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS " & _
                                                       "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                                       "AND LEGAJO = @LEGAJO " & _
                                                       "AND FECHA = @FECHA", cnn)
                cmd_exist.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_exist.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_exist.Parameters.AddWithValue("@FECHA", fecha)
                Return CInt(cmd_exist.ExecuteScalar()) > 0
            End Using
        End Using

    End Function
End Class
