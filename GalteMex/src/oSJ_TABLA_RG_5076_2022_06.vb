''' <summary>
''' Keeps a second lookup table of DEDUCCION_ESPECIAL amounts by ANIO and SUELDO_BRUTO, with the
''' same layout and methods as the other RG tables but a separate table name. Writes join the
''' caller's transaction; the lookup opens its own connection. A salary finds the row whose
''' SUELDO_BRUTO is at most that salary and more than 100 below it.
''' </summary>
Public Class oSJ_TABLA_RG_5076_2022_06

   Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

      ' ANIO and SUELDO_BRUTO form the primary key, so inserting the same pair twice fails and
      ' SUELDO_BRUTO cannot be NULL.
      Dim Query As String = "CREATE TABLE SJ_TABLA_RG_5076_2022_06 (ANIO SMALLINT NOT NULL, SUELDO_BRUTO MONEY, DEDUCCION_ESPECIAL MONEY, CONSTRAINT PK_SJ_TABLA_RG_5076_2022_06 PRIMARY KEY CLUSTERED (ANIO, SUELDO_BRUTO))"
      Using Command As New SqlClient.SqlCommand(Query, trs.Connection, trs)

         Command.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Deletes only the row whose SUELDO_BRUTO equals the argument exactly; a salary within a band
   ''' deletes nothing.
   ''' </summary>
   Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, anio As Int16, sueldo_bruto As Decimal)

      Using Command As New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_RG_5076_2022_06 WHERE ANIO = @ANIO AND SUELDO_BRUTO = @SUELDO_BRUTO", trs.Connection, trs)

         Command.Parameters.AddWithValue("@ANIO", anio)
         Command.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
         Command.ExecuteNonQuery()

      End Using

   End Sub

   Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, anio As Int16, sueldo_bruto As Decimal, deduccion As Decimal)

      Using Command As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_RG_5076_2022_06 (ANIO, SUELDO_BRUTO, DEDUCCION_ESPECIAL) VALUES (@ANIO, @SUELDO_BRUTO, @DEDUCCION_ESPECIAL)", trs.Connection, trs)

         Command.Parameters.AddWithValue("@ANIO", anio)
         Command.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
         Command.Parameters.AddWithValue("@DEDUCCION_ESPECIAL", deduccion)
         Command.ExecuteNonQuery()

      End Using

   End Sub

   Public Shared Function SELECT_DEDUCCION_ESPECIAL(anio As Int16, sueldo_bruto As Decimal) As Decimal

      Using oConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         oConnection.Open()

         ' The band is 100 wide: for 200020 a row at 200000 matches, and a row at 199900 does not,
         ' since 199900 is not above 199920.
         Using Command As New SqlClient.SqlCommand("SELECT ISNULL(DEDUCCION_ESPECIAL, 0) FROM SJ_TABLA_RG_5076_2022_06 WHERE ANIO = @ANIO AND SUELDO_BRUTO <= @SUELDO_BRUTO AND SUELDO_BRUTO > @SUELDO_BRUTO - 100", oConnection)

            Command.Parameters.AddWithValue("@ANIO", anio)
            Command.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)

            ' No row gives Nothing, which CDec converts to 0; a NULL DEDUCCION_ESPECIAL also gives
            ' 0 through ISNULL.
            Return CDec(Command.ExecuteScalar)

         End Using

      End Using

   End Function

End Class
