' Creates the level lookup table and fills it with one row per enum member, inside the caller's
' transaction. INICIALIZA empties the table before inserting, so it can be run again to reset the
' six rows.
Imports System.Data.SqlClient

Public Class oSJ_TIPOS_NIVEL_ESCOLAR


    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim sql As String = "CREATE TABLE SJ_TIPOS_NIVEL_ESCOLAR " &
            "(TIPO TINYINT NOT NULL, " &
            "DESCRIPCION NVARCHAR(40), " &
            "CONSTRAINT PK_SJ_TIPOS_NIVEL_ESCOLAR PRIMARY KEY CLUSTERED (TIPO))"
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' The enum value goes straight into the TINYINT column, so each member's number must lie
    ''' between 0 and 255 and be distinct.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mSJ_TIPOS.TiposSJNivelEscolarENUM, ByVal descripcion As String)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_NIVEL_ESCOLAR " &
               "(TIPO, DESCRIPCION) " &
               "VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub


    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_NIVEL_ESCOLAR", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using


        ' The Falta member is stored with the text NO INFORMADO, which gives the not-informed case
        ' its own row.
        INSERT(trs, mSJ_TIPOS.TiposSJNivelEscolarENUM.Falta, "NO INFORMADO")
        INSERT(trs, mSJ_TIPOS.TiposSJNivelEscolarENUM.Prescolar, "PRESCOLAR")
        INSERT(trs, mSJ_TIPOS.TiposSJNivelEscolarENUM.Primaria, "PRIMARIA")
        INSERT(trs, mSJ_TIPOS.TiposSJNivelEscolarENUM.Secundaria, "SECUNDARIA")
        INSERT(trs, mSJ_TIPOS.TiposSJNivelEscolarENUM.Terciario, "TERCIARIO")
        INSERT(trs, mSJ_TIPOS.TiposSJNivelEscolarENUM.Universidad, "UNIVERSIDAD")

    End Sub

End Class
