''' <summary>
''' Creates and fills the lookup table of pay-condition types. CREATE builds the table and calls
''' INICIALIZA, which deletes all rows and inserts three fixed rows through INSERT. All commands run
''' on the caller's transaction.
''' </summary>
Public Class oSJ_TIPOS_CONDICION
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' TIPO is SMALLINT, so each SJ_TiposCondicionENUM value must lie between -32768 and 32767.
        Dim cmd As String = "CREATE TABLE SJ_TIPOS_CONDICION (TIPO SMALLINT NOT NULL, DESCRIPCION NVARCHAR(40), CONSTRAINT PK_SJ_TIPOS_CONDICION PRIMARY KEY CLUSTERED (TIPO))"
        Using c As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mSJ_TIPOS.SJ_TiposCondicionENUM, ByVal descripcion As String)
        Using c As New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_CONDICION (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            c.Parameters.AddWithValue("@TIPO", tipo)
            c.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            c.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' The DELETE lets the seed be rerun on an existing table without duplicate keys.
        Using c As New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_CONDICION", trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INSERT(trs, mSJ_TIPOS.SJ_TiposCondicionENUM.Mensualizado, "MENSUALIZADO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposCondicionENUM.Jornalizado, "JORNALIZADO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposCondicionENUM.Destajo, "DESTAJO")
    End Sub
End Class
