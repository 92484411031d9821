''' <summary>
''' Creates and fills the lookup table of marital-status types. CREATE builds the table and then
''' calls INICIALIZA, which empties it and inserts four fixed rows through INSERT. Every command
''' runs on the caller's transaction.
''' </summary>
Public Class oSJ_TIPOS_ESTADO_CIVIL
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' TIPO is TINYINT, so SJ_TiposEstadoCivilENUM values must fall in 0 to 255. DESCRIPCION
        ' holds up to 30 characters.
        Dim cmd As String = "CREATE TABLE SJ_TIPOS_ESTADO_CIVIL (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(30), CONSTRAINT PK_SJ_TIPOS_ESTADO_CIVIL PRIMARY KEY CLUSTERED (TIPO))"
        Using c As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mSJ_TIPOS.SJ_TiposEstadoCivilENUM, ByVal descripcion As String)
        Using c As New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_ESTADO_CIVIL (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            c.Parameters.AddWithValue("@TIPO", tipo)
            c.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            c.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' Emptying the table before seeding lets INICIALIZA run again on a table that already
        ' exists without breaking the primary key.
        Using c As New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_ESTADO_CIVIL", trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INSERT(trs, mSJ_TIPOS.SJ_TiposEstadoCivilENUM.Soltero, "SOLTERO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposEstadoCivilENUM.Casado, "CASADO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposEstadoCivilENUM.Viudo, "VIUDO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposEstadoCivilENUM.Divorciado, "DIVORCIADO")
    End Sub
End Class
