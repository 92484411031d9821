''' <summary>
''' Creates and maintains SJ_TABLA_LEGAJOS_FAECYS, one row per LEGAJO with CATEGORIA, MEDIA_JORNADA,
''' LICENCIA, AFILIADO and SUCURSAL. All statements scope rows by the shared REGISTRO_CUIT value, so
''' identical LEGAJO numbers under different REGISTRO_CUIT values do not collide. Write operations
''' use the caller's transaction. EXISTE uses a separate connection of its own.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_FAECYS

   Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

      ' The clustered primary key (REGISTRO_CUIT, LEGAJO) rejects duplicate pairs and makes
      ' REGISTRO_CUIT NOT NULL; the other columns accept NULL.
      Dim Query As String = "CREATE TABLE SJ_TABLA_LEGAJOS_FAECYS (REGISTRO_CUIT INT, LEGAJO BIGINT NOT NULL, CATEGORIA INTEGER, MEDIA_JORNADA BIT, LICENCIA BIT, AFILIADO BIT, SUCURSAL INT, CONSTRAINT PK_SJ_TABLA_LEGAJOS_FAECYS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO))"
      Using Command As New SqlClient.SqlCommand(Query, trs.Connection, trs)

         Command.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Inserts a new row and fails on the primary key when the LEGAJO already exists for the current
   ''' REGISTRO_CUIT.
   ''' </summary>
   Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, legajo As Int32, categoria As Int32, media_jornada As Boolean, licencia As Boolean, afiliado As Boolean, sucursal As Int32)

      Dim Query As String =
         "
         INSERT INTO SJ_TABLA_LEGAJOS_FAECYS
         (
         REGISTRO_CUIT, 
         LEGAJO, 
         CATEGORIA,
         MEDIA_JORNADA,
         LICENCIA,
         AFILIADO,
         SUCURSAL 
         )
         VALUES
         (
         @REGISTRO_CUIT, 
         @LEGAJO, 
         @CATEGORIA,
         @MEDIA_JORNADA,
         @LICENCIA,
         @AFILIADO,
         @SUCURSAL
         )
         "
      Using Command As New SqlClient.SqlCommand(Query, trs.Connection, trs)

         ' REGISTRO_CUIT comes from the shared value, not from the arguments.
         Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         Command.Parameters.AddWithValue("@LEGAJO", legajo)
         Command.Parameters.AddWithValue("@CATEGORIA", categoria)
         Command.Parameters.AddWithValue("@MEDIA_JORNADA", media_jornada)
         Command.Parameters.AddWithValue("@LICENCIA", licencia)
         Command.Parameters.AddWithValue("@AFILIADO", afiliado)
         Command.Parameters.AddWithValue("@SUCURSAL", sucursal)
         Command.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Replaces all five data columns at once; a LEGAJO that is absent leaves the table unchanged
   ''' and no error is raised.
   ''' </summary>
   Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, legajo As Int32, categoria As Int32, media_jornada As Boolean, licencia As Boolean, afiliado As Boolean, sucursal As Int32)

      Dim Query As String =
         "
         UPDATE SJ_TABLA_LEGAJOS_FAECYS
         SET
         CATEGORIA = @CATEGORIA,
         MEDIA_JORNADA = @MEDIA_JORNADA,
         LICENCIA = @LICENCIA,
         AFILIADO = @AFILIADO,
         SUCURSAL = @SUCURSAL
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND
         LEGAJO = @LEGAJO
         "
      Using Command As New SqlClient.SqlCommand(Query, trs.Connection, trs)

         Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         Command.Parameters.AddWithValue("@LEGAJO", legajo)
         Command.Parameters.AddWithValue("@CATEGORIA", categoria)
         Command.Parameters.AddWithValue("@MEDIA_JORNADA", media_jornada)
         Command.Parameters.AddWithValue("@LICENCIA", licencia)
         Command.Parameters.AddWithValue("@AFILIADO", afiliado)
         Command.Parameters.AddWithValue("@SUCURSAL", sucursal)
         Command.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Removes at most one row, because the WHERE clause covers the whole primary key; a missing row
   ''' is not an error.
   ''' </summary>
   Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, legajo As Int64)

      Using Command As New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", trs.Connection, trs)

         Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         Command.Parameters.AddWithValue("@LEGAJO", legajo)
         Command.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Counts rows for the current REGISTRO_CUIT and LEGAJO; the result is 0 or 1 under the primary
   ''' key, giving False or True.
   ''' </summary>
   Public Shared Function EXISTE(ByVal Legajo As Int64) As Boolean

      ' A fresh connection is opened and closed on each call, outside the caller's transaction.
      Using oConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         oConnection.Open()

         Using Command As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", oConnection)

            Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            Command.Parameters.AddWithValue("@LEGAJO", Legajo)

            Return CInt(Command.ExecuteScalar) > 0

         End Using

      End Using

   End Function

End Class
