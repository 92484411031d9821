''' <summary>
''' Creates and fills the lookup table of identity-document types. CREATE runs the DDL and calls
''' INICIALIZA, which deletes all rows and inserts six rows through INSERT. Every command is bound
''' to the caller's transaction and its connection.
''' </summary>
Public Class oSJ_TIPOS_DOCUMENTO

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' DESCRIPCION allows 160 characters, while the longest seeded value, "SIN IDENTIFICAR",
        ' has 15. TIPO is TINYINT, so enum values must lie in 0 to 255.
        Dim cmd As String = "CREATE TABLE SJ_TIPOS_DOCUMENTO (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(160), CONSTRAINT PK_SJ_TIPOS_DOCUMENTO PRIMARY KEY CLUSTERED (TIPO))"
        Using c As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mSJ_TIPOS.SJ_TiposDocumentoENUN, ByVal descripcion As String)
        Using c As New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_DOCUMENTO (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            c.Parameters.AddWithValue("@TIPO", tipo)
            c.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            c.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' Clearing first makes a repeat call restore exactly these six rows without duplicate-key
        ' errors.
        Using c As New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_DOCUMENTO", trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INSERT(trs, mSJ_TIPOS.SJ_TiposDocumentoENUN.DNI, "DNI")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDocumentoENUN.LE, "LE")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDocumentoENUN.LC, "LC")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDocumentoENUN.CI, "CI")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDocumentoENUN.PASAPORTE, "PASAPORTE")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDocumentoENUN.SIN_IDENTIFICAR, "SIN IDENTIFICAR")
    End Sub
End Class
