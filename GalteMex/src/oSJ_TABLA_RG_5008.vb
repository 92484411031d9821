''' <summary>
''' Keeps a per-year table of gross salary thresholds, each with a DEDUCCION_ESPECIAL amount, and
''' looks up the deduction that applies to a given salary. CREATE, DELETE and INSERT run in the
''' caller's transaction. There is no update, so changing a row means DELETE followed by INSERT with
''' the same ANIO and SUELDO_BRUTO.
''' </summary>
Public Class oSJ_TABLA_RG_5008

    Public Shared Sub [CREATE](trs As SqlClient.SqlTransaction)

        Dim sSQL As String

        sSQL = "CREATE TABLE SJ_TABLA_RG_5008 " _
                + "(ANIO SMALLINT NOT NULL, " _
                + "SUELDO_BRUTO MONEY, " _
                + "DEDUCCION_ESPECIAL MONEY, " _
                + "CONSTRAINT PK_SJ_TABLA_RG_5008 PRIMARY KEY CLUSTERED (ANIO, SUELDO_BRUTO))"

        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub


    Public Shared Sub DELETE(trs As SqlClient.SqlTransaction,
                             anio As Short,
                             sueldo_bruto As Decimal)

        Using cmd As New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_RG_5008 WHERE ANIO = @ANIO AND SUELDO_BRUTO = @SUELDO_BRUTO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction,
                             anio As Short,
                             sueldo_bruto As Decimal,
                             deduccion As Decimal)

        Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_RG_5008 (ANIO, SUELDO_BRUTO, DEDUCCION_ESPECIAL) VALUES (@ANIO, @SUELDO_BRUTO, @DEDUCCION_ESPECIAL)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL", deduccion)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Function SELECT_DEDUCCION_ESPECIAL(anio As Short,
                                                     sueldo_bruto As Decimal) As Decimal
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' Matches the row whose SUELDO_BRUTO lies in the 100-wide window ending at the given
            ' salary, upper end included: for 1250.50 the window is above 1150.50 up to 1250.50,
            ' so a row stored at 1200 is picked. With no match ExecuteScalar returns Nothing and
            ' CDec turns it into 0; ISNULL does the same for a stored NULL deduction. If several
            ' rows fall in the window, the first one returned is used.
            Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(DEDUCCION_ESPECIAL, 0) FROM SJ_TABLA_RG_5008 WHERE ANIO = @ANIO AND SUELDO_BRUTO <= @SUELDO_BRUTO AND SUELDO_BRUTO > @SUELDO_BRUTO - 100", cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
                SELECT_DEDUCCION_ESPECIAL = CDec(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

End Class
