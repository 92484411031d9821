''' <summary>
''' Holds a third DEDUCCION_ESPECIAL lookup table, keyed by ANIO and SUELDO_BRUTO, created and
''' filled in the caller's transaction and read on a separate connection. The read takes the row
''' whose SUELDO_BRUTO is no higher than the salary and less than 100 below it. Its content is
''' independent of the other RG tables.
''' </summary>
Public Class oSJ_TABLA_RG_5076_2022_11

   Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

      ' The clustered key (ANIO, SUELDO_BRUTO) keeps one DEDUCCION_ESPECIAL per year and salary
      ' step.
      Dim Query As String = "CREATE TABLE SJ_TABLA_RG_5076_2022_11 (ANIO SMALLINT NOT NULL, SUELDO_BRUTO MONEY, DEDUCCION_ESPECIAL MONEY, CONSTRAINT PK_SJ_TABLA_RG_5076_2022_11 PRIMARY KEY CLUSTERED (ANIO, SUELDO_BRUTO))"
      Using Command As New SqlClient.SqlCommand(Query, trs.Connection, trs)

         Command.ExecuteNonQuery()

      End Using

   End Sub

   Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, anio As Int16, sueldo_bruto As Decimal)

      Using Command As New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_RG_5076_2022_11 WHERE ANIO = @ANIO AND SUELDO_BRUTO = @SUELDO_BRUTO", trs.Connection, trs)

         Command.Parameters.AddWithValue("@ANIO", anio)
         Command.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
         Command.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' A row whose pair already exists raises a primary-key violation inside the caller's
   ''' transaction.
   ''' </summary>
   Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, anio As Int16, sueldo_bruto As Decimal, deduccion As Decimal)

      Using Command As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_RG_5076_2022_11 (ANIO, SUELDO_BRUTO, DEDUCCION_ESPECIAL) VALUES (@ANIO, @SUELDO_BRUTO, @DEDUCCION_ESPECIAL)", trs.Connection, trs)

         Command.Parameters.AddWithValue("@ANIO", anio)
         Command.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
         Command.Parameters.AddWithValue("@DEDUCCION_ESPECIAL", deduccion)
         Command.ExecuteNonQuery()

      End Using

   End Sub

   Public Shared Function SELECT_DEDUCCION_ESPECIAL(anio As Int16, sueldo_bruto As Decimal) As Decimal

      Using oConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         oConnection.Open()

         ' For 98765 the window is (98665, 98765], so a row at 98700 matches and one at 98665 does
         ' not.
         Using Command As New SqlClient.SqlCommand("SELECT ISNULL(DEDUCCION_ESPECIAL, 0) FROM SJ_TABLA_RG_5076_2022_11 WHERE ANIO = @ANIO AND SUELDO_BRUTO <= @SUELDO_BRUTO AND SUELDO_BRUTO > @SUELDO_BRUTO - 100", oConnection)

            Command.Parameters.AddWithValue("@ANIO", anio)
            Command.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)

            ' An empty result becomes 0 via CDec(Nothing); a stored NULL becomes 0 via ISNULL.
            Return CDec(Command.ExecuteScalar)

         End Using

      End Using

   End Function

End Class
