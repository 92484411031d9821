''' <summary>
''' Creates SJ_TIPOS_FORMATO_LIBRO_SUELDOS and fills it with two fixed format types, all on the
''' caller's transaction. CREATE calls INICIALIZA as soon as the table exists. INICIALIZA can also
''' run on its own to reset the rows.
''' </summary>
Public Class oSJ_TIPOS_FORMATO_LIBRO_SUELDOS

#Region "Rutinas"
    Public Shared Sub CREATE(trs As System.Data.SqlClient.SqlTransaction)

        Dim SQL As String
        SQL = "CREATE TABLE SJ_TIPOS_FORMATO_LIBRO_SUELDOS (TIPO SMALLINT NOT NULL, DESCRIPCION NVARCHAR(160), CONSTRAINT PK_SJ_TIPOS_FORMATO_LIBRO_SUELDOS PRIMARY KEY CLUSTERED (TIPO))"
        Using CMD As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    Public Shared Sub INSERT(trs As System.Data.SqlClient.SqlTransaction, tipo As Int16, descripcion As String)

        Using CMD As New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_FORMATO_LIBRO_SUELDOS (TIPO, DESCRIPCION) " & _
                                              "VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@TIPO", tipo)
            CMD.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Deleting everything first lets this run again without duplicate TIPO errors. Afterwards the
    ''' table holds just 1 VERTICAL and 2 HORIZONTAL.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As System.Data.SqlClient.SqlTransaction)

        Using CMD As New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_FORMATO_LIBRO_SUELDOS", trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using

        INSERT(trs, 1, "VERTICAL")
        INSERT(trs, 2, "HORIZONTAL")
    End Sub
#End Region

End Class
