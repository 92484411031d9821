''' <summary>
''' Keeps a lookup table of DEDUCCION_ESPECIAL amounts keyed by ANIO and SUELDO_BRUTO, and reads the
''' amount for a given salary. CREATE, INSERT and DELETE run inside the caller's transaction;
''' SELECT_DEDUCCION_ESPECIAL opens its own connection. A lookup finds a row only when its
''' SUELDO_BRUTO lies less than 100 below the salary given.
''' </summary>
Public Class oSJ_TABLA_RG_5076_2022_01

   Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

      ' The primary key (ANIO, SUELDO_BRUTO) forbids two amounts for the same year and salary and
      ' makes SUELDO_BRUTO NOT NULL.
      Dim Query As String = "CREATE TABLE SJ_TABLA_RG_5076_2022_01 (ANIO SMALLINT NOT NULL, SUELDO_BRUTO MONEY, DEDUCCION_ESPECIAL MONEY, CONSTRAINT PK_SJ_TABLA_RG_5076_01_2022 PRIMARY KEY CLUSTERED (ANIO, SUELDO_BRUTO))"
      Using Command As New SqlClient.SqlCommand(Query, trs.Connection, trs)

         Command.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Matches SUELDO_BRUTO exactly, so pass the value as stored, not a salary that only falls
   ''' inside its band.
   ''' </summary>
   Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, anio As Int16, sueldo_bruto As Decimal)

      Using Command As New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_RG_5076_2022_01 WHERE ANIO = @ANIO AND SUELDO_BRUTO = @SUELDO_BRUTO", trs.Connection, trs)

         Command.Parameters.AddWithValue("@ANIO", anio)
         Command.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
         Command.ExecuteNonQuery()

      End Using

   End Sub

   Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, anio As Int16, sueldo_bruto As Decimal, deduccion As Decimal)

      Using Command As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_RG_5076_2022_01 (ANIO, SUELDO_BRUTO, DEDUCCION_ESPECIAL) VALUES (@ANIO, @SUELDO_BRUTO, @DEDUCCION_ESPECIAL)", trs.Connection, trs)

         Command.Parameters.AddWithValue("@ANIO", anio)
         Command.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
         Command.Parameters.AddWithValue("@DEDUCCION_ESPECIAL", deduccion)
         Command.ExecuteNonQuery()

      End Using

   End Sub

   Public Shared Function SELECT_DEDUCCION_ESPECIAL(anio As Int16, sueldo_bruto As Decimal) As Decimal

      Using oConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         oConnection.Open()

         ' Matches SUELDO_BRUTO in (sueldo_bruto − 100, sueldo_bruto]; for 150050 a row at 150000
         ' matches, while one at 149950 does not.
         Using Command As New SqlClient.SqlCommand("SELECT ISNULL(DEDUCCION_ESPECIAL, 0) FROM SJ_TABLA_RG_5076_2022_01 WHERE ANIO = @ANIO AND SUELDO_BRUTO <= @SUELDO_BRUTO AND SUELDO_BRUTO > @SUELDO_BRUTO - 100", oConnection)

            Command.Parameters.AddWithValue("@ANIO", anio)
            Command.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)

            ' With no matching row ExecuteScalar returns Nothing and CDec turns it into 0, so an
            ' uncovered salary yields a zero deduction.
            Return CDec(Command.ExecuteScalar)

         End Using

      End Using

   End Function

End Class
