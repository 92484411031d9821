''' <summary>
''' Holds the TABLA_RG_5008 table of DEDUCCION_ESPECIAL amounts keyed by year and SUELDO_BRUTO, and
''' looks up the deduction for a given salary. CREATE, DELETE and INSERT work on the caller's
''' transaction, while SELECT_DEDUCCION_ESPECIAL opens its own connection.
''' </summary>
Public Class oTABLA_RG_5008

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' SUELDO_BRUTO is in the primary key, so each year holds one deduction per SUELDO_BRUTO,
        ' and inserting an existing pair fails.
        Dim sSql As String = "CREATE TABLE TABLA_RG_5008 (ANIO SMALLINT NOT NULL, SUELDO_BRUTO MONEY, DEDUCCION_ESPECIAL MONEY, CONSTRAINT PK_TABLA_RG_5008 PRIMARY KEY CLUSTERED (ANIO, SUELDO_BRUTO))"
        Using cmd As New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using


    End Sub

    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Short, ByVal sueldo_bruto As Decimal)
        Using cmd As New SqlClient.SqlCommand("DELETE FROM TABLA_RG_5008 WHERE ANIO = @ANIO AND SUELDO_BRUTO = @SUELDO_BRUTO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Short, ByVal sueldo_bruto As Decimal, ByVal deduccion As Decimal)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO TABLA_RG_5008 (ANIO, SUELDO_BRUTO, DEDUCCION_ESPECIAL) " &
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
            ' Matches rows whose SUELDO_BRUTO lies in the window (sueldo_bruto - 100,
            ' sueldo_bruto]. For sueldo_bruto 1,234.56, a row at 1,200 matches but a row at
            ' 1,134.56 does not. ISNULL turns a null deduction into 0.
            Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(DEDUCCION_ESPECIAL, 0) FROM TABLA_RG_5008 WHERE ANIO = @ANIO AND SUELDO_BRUTO <= @SUELDO_BRUTO AND SUELDO_BRUTO > @SUELDO_BRUTO - 100", cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
                ' With no matching row, ExecuteScalar returns Nothing, which converts to 0. With
                ' several matching rows, the value from the first row returned is used.
                returnValue = cmd.ExecuteScalar

            End Using

        End Using

        Return returnValue
    End Function

End Class
