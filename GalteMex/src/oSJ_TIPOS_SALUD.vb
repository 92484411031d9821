Imports System.Data.SqlClient

''' <summary>
''' Health-status lookup keyed by enum value.
''' </summary>
Public Class oSJ_TIPOS_SALUD

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' TIPO is a NOT NULL TINYINT key, so each stored enum value must fall in 0 to 255.
        ' DESCRIPCION allows 15 characters, and the longest seed, INCAPACITADO at 12, fits.
        Dim sql As String = "CREATE TABLE SJ_TIPOS_SALUD " &
            "(TIPO TINYINT NOT NULL, " &
            "DESCRIPCION NVARCHAR(15), " &
            "CONSTRAINT PK_SJ_TIPOS_SALUD PRIMARY KEY CLUSTERED (TIPO))"
        ' This runs inside the caller's transaction, so creation and seeding commit or roll back
        ' together.
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mSJ_TIPOS.SJ_TiposSaludENUM, ByVal descripcion As String)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_SALUD " &
               "(TIPO, DESCRIPCION) " &
               "VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)

            ' The key written is the enum member passed in, so each seeded TIPO row corresponds to
            ' one SJ_TiposSaludENUM member.
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Wipes and reseeds the table, including a Falta row for the unknown case.
    ''' </summary>
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' Deleting all rows first keeps the three enum-keyed inserts from colliding on the primary
        ' key when the table already holds them.
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_SALUD", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INSERT(trs, mSJ_TIPOS.SJ_TiposSaludENUM.Falta, "NO INFORMADO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposSaludENUM.Normal, "NORMAL")
        INSERT(trs, mSJ_TIPOS.SJ_TiposSaludENUM.Incapacitado, "INCAPACITADO")

    End Sub

End Class
