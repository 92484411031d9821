''' <summary>
''' Creates and maintains SJ_TABLA_LEGAJOS_CECE, one row per LEGAJO holding HORAS_JORNADA, CATEGORIA
''' and four APORTE flags. Every statement fills or filters REGISTRO_CUIT from the shared
''' REGISTRO_CUIT value, so each REGISTRO_CUIT sees only its own rows and one LEGAJO can appear
''' under several of them. CREATE, INSERT, UPDATE and DELETE run on the caller's transaction. EXISTE
''' opens its own connection and does not take part in that transaction.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_CECE


   Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

      ' The primary key (REGISTRO_CUIT, LEGAJO) makes a second INSERT of the same pair fail with a
      ' key violation, and as a key column REGISTRO_CUIT becomes NOT NULL. HORAS_JORNADA is REAL,
      ' so a Decimal such as 7.5 is stored exactly but 7.3 only approximately.
      Dim Query As String = "CREATE TABLE SJ_TABLA_LEGAJOS_CECE (REGISTRO_CUIT INT, LEGAJO BIGINT NOT NULL, HORAS_JORNADA REAL, CATEGORIA INTEGER, APORTE1 BIT, APORTE2 BIT, APORTE3 BIT, APORTE4 BIT, CONSTRAINT PK_TABLA_LEGAJOS_CECE PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO))"
      Using Command As New SqlClient.SqlCommand(Query, trs.Connection, trs)

         Command.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Adds one row for the current REGISTRO_CUIT; check EXISTE first, or expect a duplicate-key
   ''' error when the LEGAJO is already present.
   ''' </summary>
   Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, legajo As Integer, horas_jornada As Decimal, categoria As Integer, aporte1 As Boolean, aporte2 As Boolean, aporte3 As Boolean, aporte4 As Boolean)

      Dim Query As String =
         "
         INSERT INTO SJ_TABLA_LEGAJOS_CECE
         (
         REGISTRO_CUIT, 
         LEGAJO, 
         HORAS_JORNADA, 
         CATEGORIA,
         APORTE1,
         APORTE2,
         APORTE3,
         APORTE4
         )
         VALUES
         (
         @REGISTRO_CUIT, 
         @LEGAJO, 
         @HORAS_JORNADA, 
         @CATEGORIA,
         @APORTE1,
         @APORTE2,
         @APORTE3,
         @APORTE4
         )
         "
      Using Command As New SqlClient.SqlCommand(Query, trs.Connection, trs)

         Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         Command.Parameters.AddWithValue("@LEGAJO", legajo)
         Command.Parameters.AddWithValue("@HORAS_JORNADA", horas_jornada)
         Command.Parameters.AddWithValue("@CATEGORIA", categoria)
         Command.Parameters.AddWithValue("@APORTE1", aporte1)
         Command.Parameters.AddWithValue("@APORTE2", aporte2)
         Command.Parameters.AddWithValue("@APORTE3", aporte3)
         Command.Parameters.AddWithValue("@APORTE4", aporte4)
         Command.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Overwrites every non-key column of the matching row; when no row matches it changes nothing
   ''' and raises no error.
   ''' </summary>
   Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, legajo As Integer, horas_jorndada As Decimal, categoria As Integer, aporte1 As Boolean, aporte2 As Boolean, aporte3 As Boolean, aporte4 As Boolean)

      Dim Query As String =
         "
         UPDATE SJ_TABLA_LEGAJOS_CECE
         SET
         HORAS_JORNADA = @HORAS_JORNADA, 
         CATEGORIA = @CATEGORIA,
         APORTE1 = @APORTE1,
         APORTE2 = @APORTE2,
         APORTE3 = @APORTE3,
         APORTE4 = @APORTE4
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND
         LEGAJO = @LEGAJO
         "
      Using Command As New SqlClient.SqlCommand(Query, trs.Connection, trs)

         ' Both key parts go in the WHERE clause, so only the row of the current REGISTRO_CUIT is
         ' changed.
         Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         Command.Parameters.AddWithValue("@LEGAJO", legajo)
         Command.Parameters.AddWithValue("@HORAS_JORNADA", horas_jorndada)
         Command.Parameters.AddWithValue("@CATEGORIA", categoria)
         Command.Parameters.AddWithValue("@APORTE1", aporte1)
         Command.Parameters.AddWithValue("@APORTE2", aporte2)
         Command.Parameters.AddWithValue("@APORTE3", aporte3)
         Command.Parameters.AddWithValue("@APORTE4", aporte4)
         Command.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Deleting a LEGAJO that is not present affects zero rows without error.
   ''' </summary>
   Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, legajo As Int64)

      Using Command As New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", trs.Connection, trs)

         Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         Command.Parameters.AddWithValue("@LEGAJO", legajo)
         Command.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Answers whether the pair exists, which lets a caller choose between INSERT and UPDATE.
   ''' </summary>
   Public Shared Function EXISTE(ByVal Legajo As Int64) As Boolean

      Using oConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         oConnection.Open()

         Using Command As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", oConnection)

            Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            Command.Parameters.AddWithValue("@LEGAJO", Legajo)

            ' Because of the primary key, the count is 0 or 1, so the result is True only for an
            ' existing row.
            Return CInt(Command.ExecuteScalar) > 0

         End Using

      End Using

   End Function


End Class
