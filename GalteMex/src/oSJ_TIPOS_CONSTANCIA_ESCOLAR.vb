''' <summary>
''' Creates and fills the lookup table of school-certificate types. CREATE issues the DDL and then
''' calls INICIALIZA, which clears the table and inserts three rows through INSERT. Every command
''' runs inside the caller's transaction.
''' </summary>
Public Class oSJ_TIPOS_CONSTANCIA_ESCOLAR
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' TIPO is TINYINT, so SJ_TiposConstanciaEscolar values must fall in 0 to 255.
        Dim cmd As String = "CREATE TABLE SJ_TIPOS_CONSTANCIA_ESCOLAR (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(40), CONSTRAINT PK_SJ_TIPOS_CONSTANCIA_ESCOLAR PRIMARY KEY CLUSTERED (TIPO))"
        Using c As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mSJ_TIPOS.SJ_TiposConstanciaEscolar, ByVal descripcion As String)
        Using c As New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_CONSTANCIA_ESCOLAR (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            c.Parameters.AddWithValue("@TIPO", tipo)
            c.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            c.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' The table is emptied first, so a repeat call leaves exactly the three rows below and
        ' raises no key violation.
        Using c As New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_CONSTANCIA_ESCOLAR", trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        ' The Falta member is stored with the description "NO PRESENTA", so the text shown does
        ' not repeat the member's name.
        INSERT(trs, mSJ_TIPOS.SJ_TiposConstanciaEscolar.Falta, "NO PRESENTA")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConstanciaEscolar.Inscripcion, "CONSTANCIA DE INSCRIPCION")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConstanciaEscolar.Finalizacion, "CONSTANCIA DE FINALIZACION")
    End Sub
End Class
