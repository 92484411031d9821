''' <summary>
''' Holds the TABLA_RG_5076 table of DEDUCCION_ESPECIAL amounts per year and SUELDO_BRUTO, and finds
''' the deduction that applies to a salary. CREATE, DELETE and INSERT run on the caller's
''' transaction, and SELECT_DEDUCCION_ESPECIAL reads on its own connection.
''' </summary>
Public Class oTABLA_RG_5076

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' Because (ANIO, SUELDO_BRUTO) is the primary key, SUELDO_BRUTO cannot be null and a year
        ' cannot repeat a SUELDO_BRUTO value.
        Dim sSql As String = "CREATE TABLE TABLA_RG_5076 (ANIO SMALLINT NOT NULL, SUELDO_BRUTO MONEY, DEDUCCION_ESPECIAL MONEY, CONSTRAINT PK_TABLA_RG_5076 PRIMARY KEY CLUSTERED (ANIO, SUELDO_BRUTO))"
        Using cmd As New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using


    End Sub

    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Short, ByVal sueldo_bruto As Decimal)
        Using cmd As New SqlClient.SqlCommand("DELETE FROM TABLA_RG_5076 WHERE ANIO = @ANIO AND SUELDO_BRUTO = @SUELDO_BRUTO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Short, ByVal sueldo_bruto As Decimal, ByVal deduccion As Decimal)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO TABLA_RG_5076 (ANIO, SUELDO_BRUTO, DEDUCCION_ESPECIAL) " &
                                              "VALUES (@ANIO, @SUELDO_BRUTO, @DEDUCCION_ESPECIAL)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL", deduccion)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Function SELECT_DEDUCCION_ESPECIAL(ByVal anio As Short, ByVal sueldo_bruto As Decimal) As Decimal
        Dim returnValue As Decimal

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' Picks rows with SUELDO_BRUTO greater than sueldo_bruto - 100 and at most
            ' sueldo_bruto. For 50,000, a row at 49,950 qualifies, while a row at 49,900 does not
            ' because 49,900 is not greater than 49,900. ISNULL maps a null deduction to 0.
            Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(DEDUCCION_ESPECIAL, 0) FROM TABLA_RG_5076 WHERE ANIO = @ANIO AND SUELDO_BRUTO <= @SUELDO_BRUTO AND SUELDO_BRUTO > @SUELDO_BRUTO - 100", cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
                ' If nothing qualifies, ExecuteScalar's Nothing converts to 0. If several rows
                ' qualify, only the first row returned is read.
                returnValue = cmd.ExecuteScalar

            End Using

        End Using

        Return returnValue
    End Function

End Class
