' Creates a lookup table keyed by enum value and seeds it with four rows, all on the caller's
' transaction. CREATE calls INICIALIZA, which deletes before inserting, so running INICIALIZA
' again resets the table to the same four rows.
Imports System.Data.SqlClient

Public Class oSJ_TIPOS_PARENTESCO

    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        Dim sql As String = "CREATE TABLE SJ_TIPOS_PARENTESCO " &
            "(TIPO TINYINT NOT NULL, " &
            "DESCRIPCION NVARCHAR(40), " &
            "CONSTRAINT PK_SJ_TIPOS_PARENTESCO PRIMARY KEY CLUSTERED (TIPO))"
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' TIPO is TINYINT, so every enum member passed here must fit 0 to 255, and a value already
    ''' present breaks the primary key.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mSJ_TIPOS.TiposSJParentescoENUM, ByVal descripcion As String)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_PARENTESCO " &
               "(TIPO, DESCRIPCION) " &
               "VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub


    Public Shared Sub INICIALIZA(trs As SqlClient.SqlTransaction)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_PARENTESCO", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using


        ' Falta is stored as NO INFORMADO, alongside the three rows for HIJO, CONYUGE and FAMILIAR
        ' A CARGO.
        INSERT(trs, mSJ_TIPOS.TiposSJParentescoENUM.Falta, "NO INFORMADO")
        INSERT(trs, mSJ_TIPOS.TiposSJParentescoENUM.Hijo, "HIJO")
        INSERT(trs, mSJ_TIPOS.TiposSJParentescoENUM.Conyuge, "CONYUGE")
        INSERT(trs, mSJ_TIPOS.TiposSJParentescoENUM.Familiar_a_cargo, "FAMILIAR A CARGO")

    End Sub

End Class
